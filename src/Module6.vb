''' <summary>
''' Selects a four-way valve and a matching coil from catalogue data and shows both in Form5 grids.
''' FILL4WAYSVALVE unpacks the flat dataproducts table into output and computes each valve's
''' pressure drop and temperature loss from Fluid_Points. It then keeps the rows of the selected
''' version in output2 and its parallel arrays, flags operating limits, fills DataGridView1 and
''' marks a proposed row. FINDCOIL_SHF reuses output and output2 to list coils for the chosen
''' current, voltage and connection in DataGridView2, filtering on the Version field that
''' FILL4WAYSVALVE sets, so the valve search must run first.
''' </summary>
Module Module6
    Const MAX_OUTPUT_SHF_VALVE As Integer = 100       '//maximum number of viable choices

    Private Version As String
    ''' <summary>
    ''' Holds the catalogue rows that passed the version filter, packed from index 0. DP2, DP3, DT2
    ''' and KV2 share its row index. Each dimension has 101 slots, because VB array upper bounds are
    ''' inclusive.
    ''' </summary>
    Dim output2(MAX_OUTPUT_SHF_VALVE, MAX_OUTPUT_SHF_VALVE) As String    '//array of viable choice
    ''' <summary>
    ''' alfa1 and alfa2 hold temperatures in °C before and after the valve drop. OPD and Pmax are
    ''' the pressures that the limit check compares with catalogue values.
    ''' </summary>
    Dim z, alfa1, alfa2, OPD, Pmax As Double
    Dim DPs2(MAX_OUTPUT_SHF_VALVE), DPs3(MAX_OUTPUT_SHF_VALVE), DTs(MAX_OUTPUT_SHF_VALVE) As String  '//array of converted results
    Dim DPa(MAX_OUTPUT_SHF_VALVE), DPb(MAX_OUTPUT_SHF_VALVE), DP2(MAX_OUTPUT_SHF_VALVE), DP3(MAX_OUTPUT_SHF_VALVE) As Double  '//array of numeric results
    Dim DT(MAX_OUTPUT_SHF_VALVE), DT2(MAX_OUTPUT_SHF_VALVE), KV2(MAX_OUTPUT_SHF_VALVE) As Double    '//array of numeric results
    Dim check_error(MAX_OUTPUT_SHF_VALVE) As String
    Dim warning As Boolean
    ''' <summary>
    ''' Grid column count: 8, or 9 when any row fails a limit check.
    ''' </summary>
    Dim NC As Integer
    Dim text_aux(20) As String

    Public Sub FILL4WAYSVALVE()

        ' dataproducts is stored column after column, so entry (i, j) is at i + j*righe. For
        ' example, with righe = 40, row 2 of column 3 is element 122.
        For j = 0 To cmax - 1
            For i = 0 To righe - 1
                output(i, j) = dataproducts(i + j * righe)
                ' Clears the results of an earlier search or coil search, so nothing past the
                ' matching valves can be proposed.
                KV2(i) = 0
                DP2(i) = 0
                output2(i, j) = ""
            Next i
        Next j

        Dim ind1 As Integer = 0 'LINEAR TYPE
        Dim inda As Integer = 3 'SHF TRIMMED

        For i = 0 To righe - 1
            ' Kv comes from catalogue column 3. DPa uses Fluid_Points(0,2) and DPb uses
            ' Fluid_Points(3,2), both with the same capacity and the fluid values in rows 0 and 9
            ' of column 3.
            KV(i) = DECIMAL_CONVERSION2(output(i, 3))

            DPa(i) = DP_VALVE(capacity, Fluid_Points(0, 3), Fluid_Points(9, 3), KV(i), Fluid_Points(ind1, 2))
            DPb(i) = DP_VALVE(capacity, Fluid_Points(0, 3), Fluid_Points(9, 3), KV(i), Fluid_Points(inda, 2))

            ' If the drop reaches or passes the pressure in Fluid_Points(0,1), no outlet
            ' temperature can be computed. DT then gets the 1000 sentinel, which is shown later as
            ' languages(54).
            If (Fluid_Points(ind1, 1) - DPa(i)) > 0 Then
                ' DT_VALVE results are scaled by 100 and shifted by -273.15 to give °C, so DT is
                ' the temperature loss across the valve.
                alfa1 = -273.15 + 100 * DT_VALVE(Fluid_Points(ind1, 1))
                alfa2 = -273.15 + 100 * DT_VALVE(Fluid_Points(ind1, 1) - DPa(i))
                DT(i) = alfa1 - alfa2
            Else
                DT(i) = 1000
            End If

        Next i

        ' KVS is the Kv needed to give DP_suggested at the same capacity and fluid state. It is
        ' passed to FINDTHEBEST together with the filtered Kv list.
        KVS = KV_FORMULA(capacity, Fluid_Points(0, 3), Fluid_Points(9, 3), DP_suggested, Fluid_Points(ind1, 2))

        Form5.GroupBox5.Visible = True

        Version = ""

        ' Version must equal catalogue column 10. For any other selection it stays "", and only
        ' rows with an empty column 10 pass.
        If Form5.ComboBox5.SelectedItem = languages(59) Then Version = "-"
        If Form5.ComboBox5.SelectedItem = languages(60) Then Version = "HP"
        If Form5.ComboBox5.SelectedItem = "RANCO" Then Version = "RANCO"

        Dim ind As Integer = 0
        For i = 0 To righe - 1
            If Version = output(i, 10) Then
                DP2(ind) = DPa(i)
                DP3(ind) = DPb(i)
                DT2(ind) = DT(i)
                KV2(ind) = KV(i)
                For j = 0 To cmax - 1
                    output2(ind, j) = output(i, j)
                Next j
                ind += 1
            End If
        Next i

        ' ind - 1 is the last filled index, or -1 when nothing matched.
        FINDTHEBEST(ind - 1, KVS, KV2)

        '       error check
        OPD = Fluid_Points(3, 1) - Fluid_Points(2, 1)
        Pmax = Fluid_Points(3, 1)
        warning = False
        NC = 8
        For i = 0 To ind - 1
            check_error(i) = "-"

            If OPD < (10 * DECIMAL_CONVERSION2(output2(i, 8))) Then check_error(i) = "OPD < Min. OPD"
            If OPD > (10 * DECIMAL_CONVERSION2(output2(i, 7))) Then check_error(i) = "OPD > Max. OPD"

            If Pmax > (10 * DECIMAL_CONVERSION2(output2(i, 6))) Then check_error(i) = "P cond. > MOP"

            If check_error(i) <> "-" Then
                warning = True
                NC = 9
            End If

        Next i

        ' If units matches neither entry, text_aux keeps the headers from the previous call.
        If units = languages(136) Then '      metric units
            text_aux(0) = "Kv (m3/h)"
            text_aux(1) = "DP (bar)"
            text_aux(2) = "DT (°C)"
        End If
        If units = languages(137) Then '      imperial units
            text_aux(0) = "Cv (gpm)"
            text_aux(1) = "DP (psi)"
            text_aux(2) = "DT (°F)"
        End If

        Form5.DataGridView2.Visible = False
        Form5.Label20.Visible = False
        Form5.Label21.Visible = False

        Form5.Button3.Text = languages(53)

        'PRINT THE BEST CHOICE'
        Form5.DataGridView1.ColumnCount = NC
        Form5.DataGridView1.Columns(0).HeaderText = languages(75)
        Form5.DataGridView1.Columns(1).HeaderText = languages(76)
        Form5.DataGridView1.Columns(2).HeaderText = languages(149)
        Form5.DataGridView1.Columns(3).HeaderText = languages(150)
        Form5.DataGridView1.Columns(4).HeaderText = text_aux(0)
        Form5.DataGridView1.Columns(5).HeaderText = text_aux(1)
        Form5.DataGridView1.Columns(6).HeaderText = text_aux(2)
        Form5.DataGridView1.Columns(7).HeaderText = languages(153)
        Form5.DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Form5.DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        ' Column 8 exists only when NC is 9, so its header is set under the same warning flag.
        If warning = True Then
            Form5.DataGridView1.Columns(8).HeaderText = languages(119)
            Form5.DataGridView1.Columns(8).Width = 140

        End If

        For i = 0 To ind - 1

            DTs(i) = FormatNumber(METRICTOINCH(DT2(i), 3), 3)
            DPs2(i) = FormatNumber(METRICTOINCH(DP2(i), 4), 3)
            DPs3(i) = FormatNumber(METRICTOINCH(DP3(i), 4), 3)

            ' Rows carrying the 1000 sentinel show languages(54) for both DT and DP, because the
            ' sentinel means the drop left no positive pressure.
            If DT2(i) = 1000 Then DTs(i) = languages(54)
            If DTs(i) = languages(54) Then DPs2(i) = DTs(i)

            If warning = False Then
                Form5.DataGridView1.Rows.Add(output2(i, 0), output2(i, 1), output2(i, 4), output2(i, 5), METRICTOINCH(KV2(i), 5), DPs2(i), DTs(i), output2(i, 9))
            End If

            If warning = True Then
                Form5.DataGridView1.Rows.Add(output2(i, 0), output2(i, 1), output2(i, 4), output2(i, 5), METRICTOINCH(KV2(i), 5), DPs2(i), DTs(i), output2(i, 9), check_error(i))
            End If
            Form5.DataGridView1.Rows(i).ReadOnly = True
        Next i

        Form5.DataGridView1.ClearSelection()

        ' Moves indice past rows whose drop exceeds 120 % of DP_suggested. With DP_suggested 0.15
        ' it stops at the first row at or below 0.18. Past the last match, DP2 is 0 from the
        ' clearing loop, so the loop stops there and the empty name below leads to the no-valve
        ' message.
        While METRICTOINCH(DP2(indice), 4) > (1.2 * METRICTOINCH(DP_suggested, 4))
            indice = indice + 1
        End While

        If output2(indice, 0) = "" Then
            Form5.Label16.Text = languages(51)
            Form5.Button3.Visible = False
        Else
            ' A row that fails a limit is named in the label with its message but is not selected,
            ' and Button3 is hidden.
            If check_error(indice) <> "-" Then
                Form5.Label16.Text = languages(51) + ": " + check_error(indice)
                Form5.Button3.Visible = False
            Else
                Form5.Label16.Text = output2(indice, 0)
                Form5.DataGridView1.Rows(indice).Selected = True
            End If
        End If

    End Sub

    Public Sub FINDCOIL_SHF()

        ' READCOIL_SHF runs before the unpacking, so here dataproducts and righe are expected to
        ' hold the coil table.
        READCOIL_SHF()

        For j = 0 To cmax - 1
            For i = 0 To righe - 1
                output(i, j) = dataproducts(i + j * righe)
            Next i
        Next j

        Dim ind As Integer = 0

        For i = 0 To righe - 1
            ' Coil connection names in the second language block are mapped back to the first, so
            ' they compare equal to the ComboBox4 item.
            If output(i, 2) = languages(63 + lang_righe) Then output(i, 2) = languages(63)
            If output(i, 2) = languages(64 + lang_righe) Then output(i, 2) = languages(64)
            If output(i, 2) = languages(65 + lang_righe) Then output(i, 2) = languages(65)
            ' A coil passes when column 4, column 5 and column 2 match ComboBox2, ComboBox3 and
            ' ComboBox4, and column 12 equals Version. output2 is not cleared here; rows past ind
            ' keep older values but are never shown.
            If Form5.ComboBox2.SelectedItem = output(i, 4) And Form5.ComboBox3.SelectedItem = output(i, 5) And Form5.ComboBox4.SelectedItem = output(i, 2) And Version = output(i, 12) Then
                For j = 0 To cmax - 1
                    output2(ind, j) = output(i, j)
                Next j
                ind = ind + 1
            End If
        Next i

        Dim title As String = languages(76)
        If Version = "RANCO" Then title = languages(158)

        ' AC coils show two values, columns 6 and 7, headed 50 Hz and 60 Hz. DC coils show only
        ' column 8, so their grid has seven columns.
        If Form5.ComboBox2.SelectedItem = "AC" Then
            Form5.DataGridView2.ColumnCount = 8
            Form5.DataGridView2.Columns(0).HeaderText = languages(138)
            Form5.DataGridView2.Columns(1).HeaderText = title
            Form5.DataGridView2.Columns(2).HeaderText = languages(139) + " (V)"
            Form5.DataGridView2.Columns(3).HeaderText = languages(118)
            Form5.DataGridView2.Columns(4).HeaderText = languages(62)
            Form5.DataGridView2.Columns(5).HeaderText = languages(151)
            Form5.DataGridView2.Columns(6).HeaderText = languages(141) + " - 50 Hz"
            Form5.DataGridView2.Columns(7).HeaderText = languages(141) + " - 60 Hz"
            Form5.DataGridView2.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            For i = 0 To ind - 1
                ' Column 5, the voltage, is shown before column 4 to match the header order.
                Form5.DataGridView2.Rows.Add(output2(i, 0), output2(i, 1), output2(i, 5), output2(i, 4), output2(i, 2), output2(i, 3), output2(i, 6), output2(i, 7))
                Form5.DataGridView2.Rows(i).ReadOnly = True
            Next i
        End If

        If Form5.ComboBox2.SelectedItem = "DC" Then
            Form5.DataGridView2.ColumnCount = 7
            Form5.DataGridView2.Columns(0).HeaderText = languages(138)
            Form5.DataGridView2.Columns(1).HeaderText = title
            Form5.DataGridView2.Columns(2).HeaderText = languages(139) + " (V)"
            Form5.DataGridView2.Columns(3).HeaderText = languages(118)
            Form5.DataGridView2.Columns(4).HeaderText = languages(62)
            Form5.DataGridView2.Columns(5).HeaderText = languages(151)
            Form5.DataGridView2.Columns(6).HeaderText = languages(141)
            Form5.DataGridView2.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            For i = 0 To ind - 1
                Form5.DataGridView2.Rows.Add(output2(i, 0), output2(i, 1), output2(i, 5), output2(i, 4), output2(i, 2), output2(i, 3), output2(i, 8))
                Form5.DataGridView2.Rows(i).ReadOnly = True
            Next i
        End If

        Form5.DataGridView2.ClearSelection()
        ' The first listed coil is preselected.
        Form5.DataGridView2.Rows(0).Selected = True

    End Sub

End Module
