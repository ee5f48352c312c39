''' <summary>
''' Builds the check-valve selection table on the Selection form from the flat product catalogue.
''' Each catalogue row gets a Kv, a pressure drop from DP_VALVE and a temperature loss from DT_VALVE
''' at the operating point picked by the mode checkboxes. Rows whose column 8 matches ComboBox3 and
''' whose column 2 or 3 matches ComboBox4 are packed into ASPETTO, with their figures in parallel
''' arrays at the same index. KV_FORMULA and FINDTHEBEST run next, and the global indice read
''' afterwards picks the suggested row. Failed pressure checks add a notes column and can replace
''' the suggestion with a message.
''' </summary>
Module Module7

    Public Sub FILLCHECKVALVE()

        Dim DT As Double
        Dim DT2 As Double
        Dim i As Integer
        Dim cont2 As Integer
        Dim ASPETTO(100, 100) As String
        Dim DT_output(100) As String
        Dim ARRAY_DP(100) As Double
        Dim ARRAY_DT(100) As Double
        Dim ARRAY_DT2(100) As Double
        Dim riga As Double
        Dim Title_KV As String
        Dim check_error(100) As String
        Dim found_flag As Integer
        Dim ARRAY_KVS(100) As Double
        Dim Title2(10) As String
        Dim DP_output(100) As String
        Dim MinOPD_output(100) As String
        Dim ARRAY_DP2(100) As Double
        Dim OPD, Pcond As Double
        Dim warning As Boolean
        Dim NC As Integer

        ' dataproducts is stored column by column, so entry i + w * righe is row i of column w:
        ' with righe = 20, index 45 is row 5 of column 2.
        For w = 0 To cmax - 1
            For i = 0 To righe - 1
                output(i, w) = dataproducts(i + w * righe)
            Next i
        Next w

        ' Later checks override earlier ones, so CheckBox4 wins when several are ticked; with none
        ' ticked riga stays 0. riga picks the Fluid_Points row that supplies the inlet pressure
        ' and the last DP_VALVE argument.
        If Selection.CheckBox1.Checked = True Then riga = 6 ' inverter
        If Selection.CheckBox3.Checked = True Then riga = 0 '12.1 C mode
        If Selection.CheckBox4.Checked = True Then riga = 3 '50% mode


        For i = 0 To righe - 1

            ' Column 7 holds the catalogue Kv as text; the converted number feeds the pressure
            ' drop here and ARRAY_KVS later.
            KV(i) = DECIMAL_CONVERSION2(output(i, 7))

            ARRAY_DP(i) = DP_VALVE(capacity, Fluid_Points(0, 3), Fluid_Points(9, 3), KV(i), Fluid_Points(riga, 2))

            ' When the drop reaches or exceeds the inlet pressure Fluid_Points(riga, 1), 1000
            ' marks the row as not feasible; the display loop later shows languages(54) for it.
            If (Fluid_Points(riga, 1) - ARRAY_DP(i)) > 0 Then
                DT = -273.15 + 100 * (DT_VALVE(Fluid_Points(riga, 1)))
                DT2 = -273.15 + 100 * DT_VALVE(Fluid_Points(riga, 1) - ARRAY_DP(i))
                ARRAY_DT(i) = (DT) - (DT2)
            Else
                ARRAY_DT(i) = 1000
            End If
        Next i

        ' Records whether column 2 or 3 matched last. Column found_flag + 3 then supplies the size
        ' for every row.
        found_flag = 0

        cont2 = 0

        For i = 0 To righe - 1
            ' Cells in the active language (index + lang_righe) are mapped back to the
            ' base-language entry so they compare equal to the combo box selections and to
            ' languages(57) and languages(58) below.
            If output(i, 2) = languages(58 + lang_righe) Then output(i, 2) = languages(58)
            If output(i, 3) = languages(57 + lang_righe) Then output(i, 3) = languages(57)
            If output(i, 8) = languages(115 + lang_righe) Then output(i, 8) = languages(115)
            If output(i, 8) = languages(116 + lang_righe) Then output(i, 8) = languages(116)

            If (Selection.ComboBox3.SelectedItem = output(i, 8)) And (Selection.ComboBox4.SelectedItem = output(i, 2)) Then
                found_flag = 2
                ' The pressure drop goes into ARRAY_DP2 and the temperature loss into ARRAY_DT2,
                ' both at the packed index cont2.
                ARRAY_DP2(cont2) = ARRAY_DP(i)
                ARRAY_DT2(cont2) = ARRAY_DT(i)
                ARRAY_KVS(cont2) = KV(i)
                For w = 0 To cmax - 1
                    ASPETTO(cont2, w) = output(i, w)
                Next w
                cont2 += 1
            End If

            If (Selection.ComboBox3.SelectedItem = output(i, 8)) And (Selection.ComboBox4.SelectedItem = output(i, 3)) Then
                found_flag = 3
                ARRAY_DP2(cont2) = ARRAY_DP(i)
                ARRAY_DT2(cont2) = ARRAY_DT(i)
                ARRAY_KVS(cont2) = KV(i)
                For w = 0 To cmax - 1
                    ASPETTO(cont2, w) = output(i, w)
                Next w
                cont2 += 1
            End If

        Next i

        ' KVS uses the same fluid points as DP_VALVE, with DP_suggested in the place of the Kv;
        ' FINDTHEBEST receives it with the last packed index, cont2 - 1, and the packed Kv list.
        KVS = KV_FORMULA(capacity, Fluid_Points(0, 3), Fluid_Points(9, 3), DP_suggested, Fluid_Points(riga, 2))

        FINDTHEBEST(cont2 - 1, KVS, ARRAY_KVS)

        Selection.GroupBox5.Visible = True
        Selection.Label16.Text = output(indice, 0)

        ' Both values are compared below with catalogue limits multiplied by 10.
        OPD = Fluid_Points(3, 1) - Fluid_Points(2, 1)
        Pcond = Fluid_Points(3, 1)
        warning = False

        NC = 9

        For i = 0 To cont2 - 1
            check_error(i) = "-"
            ' Each check overwrites the previous message, so a row breaking several limits shows
            ' only the last: MOP beats Max. OPD, which beats Min. OPD. Any message turns on the
            ' warning column and raises the column count to 10.
            If OPD < 10 * DECIMAL_CONVERSION2(ASPETTO(i, 11)) Then check_error(i) = "OPD < Min. OPD"
            If OPD > 10 * DECIMAL_CONVERSION2(ASPETTO(i, 12)) Then check_error(i) = "OPD > Max. OPD"
            If Pcond > 10 * DECIMAL_CONVERSION2(ASPETTO(i, 10)) Then check_error(i) = "P cond. > MOP"
            If check_error(i) <> "-" Then
                warning = True
                NC = 10
            End If
        Next i

        Title_KV = ""
        ' languages(136) gives metric headers and languages(137) imperial ones; any other value
        ' leaves the header texts unset.
        If units = languages(136) Then
            Title_KV = "Kv (m3/h)"
            Title2(1) = "DP (bar)"
            Title2(2) = "DT (°C)"
            Title2(3) = "Min OPD (bar)"
        End If
        If units = languages(137) Then
            Title_KV = "Cv (gpm)"
            Title2(1) = "DP (psi)"
            Title2(2) = "DT (°F)"
            Title2(3) = "Min OPD (psi)"
        End If
        Title2(4) = ""
        If Selection.ComboBox4.SelectedItem = languages(57) Then Title2(4) = languages(152) + " (mm)"
        If Selection.ComboBox4.SelectedItem = languages(58) Then Title2(4) = languages(152) + " (inch)"

        Selection.DataGridView1.ColumnCount = NC

        With Selection.DataGridView1
            .Columns(0).HeaderText = languages(75) 'componente
            .Columns(1).HeaderText = languages(76) 'aspetto
            .Columns(2).HeaderText = Title2(4) 'diametro
            .Columns(3).HeaderText = languages(93)  'SSHC
            .Columns(4).HeaderText = Title_KV 'KV
            .Columns(5).HeaderText = Title2(1) 'DP
            .Columns(6).HeaderText = Title2(2) 'DT
            .Columns(7).HeaderText = Title2(3) 'Min OPD
            .Columns(8).HeaderText = languages(153) 'selezionato
            If warning = True Then
                .Columns(9).HeaderText = languages(119) 'NOTE
                .Columns(9).Width = 140
            End If
            .Columns(0).Width = 150
        End With

        For i = 0 To cont2 - 1
            If ASPETTO(i, 4) = languages(94 + lang_righe) Then ASPETTO(i, 4) = languages(94)
            If ASPETTO(i, 4) = languages(95 + lang_righe) Then ASPETTO(i, 4) = languages(95)


            ' METRICTOINCH gets a code per quantity, 3 for the temperature loss, 4 for pressure
            ' and 5 for Kv, and results are formatted to two decimals. Min OPD is the column 11
            ' text multiplied by 10 before conversion.
            DT_output(i) = FormatNumber(METRICTOINCH(ARRAY_DT2(i), 3), 2)
            DP_output(i) = FormatNumber(METRICTOINCH(ARRAY_DP2(i), 4), 2)
            MinOPD_output(i) = FormatNumber(METRICTOINCH(10 * (ASPETTO(i, 11)), 4), 2)

            ' A 1000 loss becomes languages(54), and the drop cell then shows the same text.
            If ARRAY_DT2(i) = 1000 Then DT_output(i) = languages(54) ' VALUE NOT FEASIBLE =  -
            If DT_output(i) = languages(54) Then DP_output(i) = DT_output(i)
            If warning = False Then

                ' found_flag + 3 shows column 5 when the last match came from column 2 and column
                ' 6 when it came from column 3, for every row alike.
                Selection.DataGridView1.Rows.Add(ASPETTO(i, 0), ASPETTO(i, 1), ASPETTO(i, found_flag + 3), ASPETTO(i, 4), _
                                                 METRICTOINCH(ARRAY_KVS(i), 5), DP_output(i), DT_output(i), _
                                                 MinOPD_output(i), ASPETTO(i, 9))

            End If
            If warning = True Then


                Selection.DataGridView1.Rows.Add(ASPETTO(i, 0), ASPETTO(i, 1), ASPETTO(i, found_flag + 3), ASPETTO(i, 4), _
                                                 METRICTOINCH(ARRAY_KVS(i), 5), DP_output(i), DT_output(i), _
                                                 MinOPD_output(i), ASPETTO(i, 9), check_error(i))
            End If
            Selection.DataGridView1.Rows(i).ReadOnly = True
        Next

        Selection.Label16.Text = ASPETTO(indice, 0)
        Selection.DataGridView1.ClearSelection()

        ' From indice, the suggestion moves down to the first packed entry whose drop is at most
        ' 1.2 times DP_suggested: with DP_suggested = 0.5, entries above 0.6 are skipped. Unfilled
        ' slots hold 0, so with a non-negative DP_suggested the loop stops at cont2 at the latest.
        Do While ARRAY_DP2(indice) > (1.2 * DP_suggested)
            indice += 1
        Loop

        ' An unset name, which equals "" in Visual Basic, means indice went past the packed rows,
        ' so no valve is suggested and Button3 is hidden; a row that failed a pressure check shows
        ' its message instead of being selected.
        If ASPETTO(indice, 0) = "" Then
            Selection.Label16.Text = languages(51)
            Selection.Button3.Visible = False

        Else
            If check_error(indice) <> "-" Then
                Selection.Label16.Text = languages(51) + ": " + check_error(indice)
                Selection.Button3.Visible = False
            Else
                Selection.Label16.Text = ASPETTO(indice, 0)
                Selection.DataGridView1.Rows(indice).Selected = True
            End If
        End If
    End Sub
End Module
