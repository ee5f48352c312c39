' Selects valves from the product table and fills the selection form's grids. FILLMDF and FILLFDF
' copy the flat dataproducts list into output and compute each row's Kv, pressure drop and
' temperature drop for the chosen water temperature. They then keep the rows matching ComboBox4,
' flag pressure-limit errors and mark a suggested row. FINDCOILMDF and FINDCOILFDF filter the rows
' of output by ComboBox2 and ComboBox3 into output2 and show the first match in DataGridView2. The
' module-level arrays carry state between these calls. FINDCOILFDF reads NormalPosition and
' Suggested_Model, which only FILLFDF sets, so FILLFDF must run first for its NC/NO filter to
' apply.
Option Strict Off
Option Explicit On
Module Module5
    Dim Kv_Text As String
    Dim Suggested_Model As String
    Dim NormalPosition As String
    ''' <summary>
    ''' z is the row of Fluid_Points picked by the temperature check boxes; it keeps its last value
    ''' when none of them is checked.
    ''' </summary>
    Dim z, alfa1, alfa2 As Double
    Dim NC As Integer
    Dim valid_lines As Integer
    Dim warning As Boolean
    ''' <summary>
    ''' output2 holds the filtered rows packed to the front, then is reused by the coil searches;
    ''' output3 holds the rows shown in DataGridView1, and an empty column 0 marks the end of that
    ''' list.
    ''' </summary>
    Dim output2(100, 100) As String
    Dim output3(100, 100) As String
    Dim DT_output(100) As String
    Dim DP_output(100) As String
    Dim KV_output(100) As String
    Dim text_aux(10) As String
    Dim check_error(100) As String
    Dim alert(100) As String
    Dim output_data_aux(20) As String
    ''' <summary>
    ''' DP, DT and KV hold one value per table row, the "2" arrays the filtered rows, the "3" arrays
    ''' the rows listed in the grid.
    ''' </summary>
    Dim DP(100) As Double
    Dim DP2(100) As Double
    Dim DP3(100) As Double
    Dim DT(100) As Double
    Dim DT2(100) As Double
    Dim DT3(100) As Double
    Dim KV2(100) As Double
    Dim KV3(100) As Double

    ''' <summary>
    ''' Shows the valves whose column 8 matches ComboBox4, flags limit errors and picks a suggested
    ''' row.
    ''' </summary>
    Public Sub FILLMDF()

        Dim c, d, e, f As Integer

        'copy of table
        For d = 0 To cmax - 1
            For c = 0 To righe - 1
                ' dataproducts is read column by column: with righe = 10, row 2 of column 4 is
                ' element 2 + 4 * 10 = 42.
                output(c, d) = dataproducts(c + d * righe)
            Next c
        Next d

        ' The tests run in order, so when several boxes are checked the later one wins: 60°C over
        ' 20°C over 15°C.
        If Selection.CheckBox1.Checked = True Then
            z = 6 'for water temp @ 15°C
        End If
        If Selection.CheckBox3.Checked = True Then
            z = 0 'for water temp @ 20°C
        End If
        If Selection.CheckBox4.Checked = True Then
            z = 3 'for water temp @ 60°C
        End If

        For c = 0 To righe - 1
            ' Column 4 gives the rated Kv, from which DP_VALVE derives this valve's pressure drop
            ' at the set capacity and the fluid data of row z.
            KV(c) = DECIMAL_CONVERSION2(output(c, 4))
            DP(c) = DP_VALVE(capacity, Fluid_Points(0, 3), Fluid_Points(9, 3), KV(c), Fluid_Points(z, 2))

            ' A temperature drop is computed only while the pressure at z minus DP stays positive;
            ' otherwise 1000 is stored as a marker, later shown as languages(54).
            If Fluid_Points(z, 1) - DP(c) > 0 Then
                ' Each DT_VALVE result is scaled by 100 and shifted by 273.15; for results 3.10
                ' and 3.05 this gives 36.85 and 31.85, so DT = 5.
                alfa1 = -273.15 + 100 * DT_VALVE(Fluid_Points(z, 1))
                alfa2 = -273.15 + 100 * DT_VALVE(Fluid_Points(z, 1) - DP(c))
                DT(c) = alfa1 - alfa2
            Else
                DT(c) = 1000
            End If
        Next c

        e = 0
        ' The loop runs to righe + 1, two rows past the copied ones, so the clearing below also
        ' reaches the entry just after a list of up to righe rows.
        For c = 0 To righe + 1
            ' Values stored under the offset entries 56 to 58 plus lang_righe are mapped back to
            ' entries 56 to 58, so the ComboBox4 comparison sees one form.
            If output(c, 8) = languages(56 + lang_righe) Then
                output(c, 8) = languages(56)
            End If
            If output(c, 8) = languages(57 + lang_righe) Then
                output(c, 8) = languages(57)
            End If
            If output(c, 8) = languages(58 + lang_righe) Then
                output(c, 8) = languages(58)
            End If
            ' Rows of an earlier run are cleared, so the search below stops at the listed rows.
            KV3(c) = 0
            DP3(c) = 0
            output3(c, 0) = ""
            ' Matching rows are packed to the front of the "2" arrays; e counts them.
            If Selection.ComboBox4.SelectedItem = output(c, 8) Then
                DP2(e) = DP(c)
                DT2(e) = DT(c)
                KV2(e) = KV(c)
                For d = 0 To cmax - 1
                    output2(e, d) = output(c, d)
                Next d
                e = e + 1
            End If
        Next c

        'create connection string for header
        Text_aux(3) = ""
        ' Entries 56 and 58 both label the connection in inches, entry 57 in millimetres.
        If Selection.ComboBox4.SelectedItem = languages(56) Then
            Text_aux(3) = languages(152) + " (inch)"
        End If
        If Selection.ComboBox4.SelectedItem = languages(57) Then
            Text_aux(3) = languages(152) + " (mm)"
        End If
        If Selection.ComboBox4.SelectedItem = languages(58) Then
            Text_aux(3) = languages(152) + " (inch)"
        End If

        Dim OPD, Pcond As Double
        ' OPD is the difference between rows 3 and 2 of Fluid_Points column 1; Pcond is row 3
        ' alone.
        OPD = Fluid_Points(3, 1) - Fluid_Points(2, 1)
        Pcond = Fluid_Points(3, 1)
        warning = False
        NC = 8
        Valid_Lines = 0
        For d = 0 To e - 1

            ' Later checks overwrite earlier ones, so a row failing both the minimum OPD and the
            ' MOP test shows "P cond. > MOP". The limits in columns 7, 6 and 5 are scaled by 10:
            ' "0.5" becomes 5.
            Check_Error(d) = "-"

            If OPD < 10 * DECIMAL_CONVERSION2(output2(d, 7)) Then
                Check_Error(d) = "OPD < Min. OPD"
            End If
            If OPD > 10 * DECIMAL_CONVERSION2(output2(d, 6)) Then
                Check_Error(d) = "OPD > Max. OPD"
            End If
            If Pcond > 10 * DECIMAL_CONVERSION2(output2(d, 5)) Then
                Check_Error(d) = "P cond. > MOP"
            End If

            ' One failing row sets warning for the whole list, so the last grid column shows
            ' Check_Error for every row instead of alert.
            If Not Check_Error(d) = "-" Then
                warning = True
            End If

            ' Valid_Lines grows on every pass, so it equals d here and the "3" arrays mirror the
            ' "2" arrays index for index.
            DP3(Valid_Lines) = DP2(d)
            DT3(Valid_Lines) = DT2(d)
            KV3(Valid_Lines) = KV2(d)

            For c = 0 To cmax - 1
                output3(d, c) = output2(d, c)
            Next c

            ' The pressure drop across the valve is tested against the same scaled minimum OPD as
            ' above.
            If DP2(d) >= 10 * DECIMAL_CONVERSION2(output2(d, 7)) Then
                alert(d) = ""
            Else
                alert(d) = "DP < Min. OPD"
            End If

            Valid_Lines = Valid_Lines + 1

        Next d

        ' KVS is the Kv needed for DP_suggested; FINDTHEBEST gets the last valid index and the
        ' listed Kv values.
        KVS = KV_FORMULA(capacity, Fluid_Points(0, 3), Fluid_Points(9, 3), DP_suggested, Fluid_Points(z, 2))
        FINDTHEBEST(Valid_Lines - 1, KVS, KV3)

        Selection.GroupBox5.Visible = True

        ' If units matches neither entry 136 nor 137, the three headers keep their earlier text.
        If units = languages(136) Then
            Text_aux(0) = "Kv (m3/h)"
            Text_aux(1) = "DP (bar)"
            Text_aux(2) = "DT (°C)"
        End If

        If units = languages(137) Then
            Text_aux(0) = "Cv (gpm)"
            Text_aux(1) = "DP (psi)"
            Text_aux(2) = "DT (°F)"
        End If


        Selection.DataGridView2.Visible = False
        Selection.Label20.Visible = False
        Selection.Label21.Visible = False

        Selection.Button3.Text = languages(53)
        Selection.DataGridView1.ColumnCount = NC
        Selection.DataGridView1.Columns(0).HeaderText = languages(75)
        Selection.DataGridView1.Columns(1).HeaderText = languages(76)
        Selection.DataGridView1.Columns(2).HeaderText = Text_aux(3)
        Selection.DataGridView1.Columns(3).HeaderText = languages(78)
        Selection.DataGridView1.Columns(4).HeaderText = Text_aux(0)
        Selection.DataGridView1.Columns(5).HeaderText = Text_aux(1)
        Selection.DataGridView1.Columns(6).HeaderText = Text_aux(2)
        Selection.DataGridView1.Columns(7).HeaderText = languages(119)


        Selection.DataGridView1.Columns(0).Width = 100
        Selection.DataGridView1.Columns(2).Width = 90
        Selection.DataGridView1.Columns(3).Width = 120
        Selection.DataGridView1.Columns(4).Width = 90

        For f = 0 To Valid_Lines - 1


            If output2(f, 3) = languages(144 + lang_righe) Then
                output3(f, 3) = languages(144)
            End If
            If output2(f, 3) = languages(145 + lang_righe) Then
                output3(f, 3) = languages(145)
            End If
            If output2(f, 3) = languages(146 + lang_righe) Then
                output3(f, 3) = languages(146)
            End If

            ' The second argument of METRICTOINCH matches the headers: 3 for DT, 4 for DP, 5 for
            ' Kv; Kv is not rounded to two decimals.
            DT_output(f) = FormatNumber(METRICTOINCH(DT3(f), 3), 2)
            DP_output(f) = FormatNumber(METRICTOINCH(DP3(f), 4), 2)
            KV_output(f) = METRICTOINCH(KV3(f), 5)

            ' The test uses the raw 1000 marker, and the DP cell then takes the same text because
            ' no valid drop exists for that row.
            If DT3(f) = 1000 Then
                DT_output(f) = languages(54)
            End If

            If DT_output(f) = languages(54) Then
                DP_output(f) = DT_output(f)
            End If

            If warning = False Then
                Selection.DataGridView1.Rows.Add(output3(f, 0), output3(f, 1), output3(f, 2), output3(f, 3), KV_output(f), DP_output(f), DT_output(f), alert(f))
            End If

            If warning = True Then
                Selection.DataGridView1.Rows.Add(output3(f, 0), output3(f, 1), output3(f, 2), output3(f, 3), KV_output(f), DP_output(f), DT_output(f), Check_Error(f))
            End If

            ' Row f of the grid is assumed to be the row just added for entry f.
            Selection.DataGridView1.Rows(f).ReadOnly = True
        Next f

        Selection.DataGridView1.ClearSelection()

        ' Starting from Indice, rows whose pressure drop exceeds 1.5 times DP_suggested are
        ' skipped: with DP_suggested = 0.2 the limit is 0.3, so 0.45 is passed and 0.28 stops the
        ' walk. The zero DP3 just after the list also stops it.
        Do While DP3(Indice) > 1.5 * DP_suggested
            Indice = Indice + 1
        Loop

        ' An empty name means the walk ran past the last listed row, so no model is suggested.
        If output3(Indice, 0) = "" Then
            Selection.Label16.Text = languages(51)
            Selection.Button3.Visible = False
        Else
            ' A suggested row with a limit error shows languages(51) with the error and hides
            ' Button3; otherwise its model name is shown and its row selected.
            If Not Check_Error(Indice) = "-" Then
                Selection.Label16.Text = languages(51) + ": " + Check_Error(Indice)
                Selection.Button3.Visible = False
            Else
                Selection.Label16.Text = output3(Indice, 0)
                Selection.DataGridView1.Rows(Indice).Selected = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Works like FILLMDF, but filters rows on the normal position in column 10 and stores the
    ''' suggested model.
    ''' </summary>
    Public Sub FILLFDF()

        Dim c, d, e, f As Integer


        'copy of table
        For d = 0 To cmax - 1
            For c = 0 To righe - 1
                output(c, d) = dataproducts(c + d * righe)
                ' output2 is emptied for the copied rows, so rows from an earlier run don't remain
                ' after the filter.
                output2(c, d) = ""
            Next c
        Next d

        If Selection.CheckBox1.Checked = True Then
            z = 6 ' for water temp @ 15°C
        End If
        If Selection.CheckBox3.Checked = True Then
            z = 0 ' for water temp @ 20°C
        End If
        If Selection.CheckBox4.Checked = True Then
            z = 3 ' for water temp @ 60°C
        End If

        For c = 0 To righe - 1
            KV(c) = DECIMAL_CONVERSION2(output(c, 4))
            DP(c) = DP_VALVE(capacity, Fluid_Points(0, 3), Fluid_Points(9, 3), KV(c), Fluid_Points(z, 2))


            If Fluid_Points(z, 1) - DP(c) > 0 Then
                alfa1 = -273.15 + 100 * DT_VALVE(Fluid_Points(z, 1))


                alfa2 = -273.15 + 100 * DT_VALVE(Fluid_Points(z, 1) - DP(c))
                DT(c) = alfa1 - alfa2
            Else

                DT(c) = 1000
            End If
        Next c

        NormalPosition = ""

        ' ComboBox4 is turned into "NC" or "NO" for comparison with column 10; if it matches
        ' neither entry, NormalPosition stays "" and matches rows with an empty column 10.
        If Selection.ComboBox4.SelectedItem = languages(73) Then
            NormalPosition = "NC"
        End If

        If Selection.ComboBox4.SelectedItem = languages(74) Then
            NormalPosition = "NO"
        End If

        e = 0
        For c = 0 To righe + 1
            ' KV2 and DP2 are cleared here too, unlike in FILLMDF.
            KV2(c) = 0
            KV3(c) = 0
            DP2(c) = 0
            DP3(c) = 0
            output3(c, 0) = ""


            If NormalPosition = output(c, 10) Then
                DP2(e) = DP(c)
                DT2(e) = DT(c)
                KV2(e) = KV(c)
                For d = 0 To cmax - 1
                    output2(e, d) = output(c, d)

                Next d
                e = e + 1
            End If
        Next c

        Dim OPD, Pcond As Double
        OPD = Fluid_Points(3, 1) - Fluid_Points(2, 1)
        Pcond = Fluid_Points(3, 1)
        warning = False
        NC = 8
        Valid_Lines = 0

        For d = 0 To e - 1

            Check_Error(d) = "-"

            If OPD < 10 * DECIMAL_CONVERSION2(output2(d, 7)) Then
                Check_Error(d) = "OPD < Min. OPD"
            End If
            If OPD > 10 * DECIMAL_CONVERSION2(output2(d, 6)) Then
                Check_Error(d) = "OPD > Max. OPD"
            End If
            If Pcond > 10 * DECIMAL_CONVERSION2(output2(d, 5)) Then
                Check_Error(d) = "P cond. > MOP"
            End If

            If Not Check_Error(d) = "-" Then

                warning = True

            End If

            DP3(Valid_Lines) = DP2(d)
            DT3(Valid_Lines) = DT2(d)
            KV3(Valid_Lines) = KV2(d)

            For c = 0 To cmax - 1
                output3(d, c) = output2(d, c)
            Next c

            If DP2(d) >= 10 * DECIMAL_CONVERSION2(output2(d, 7)) Then
                alert(d) = ""
            Else
                alert(d) = "DP < Min. OPD"
            End If

            Valid_Lines = Valid_Lines + 1

        Next d

        KVS = KV_FORMULA(capacity, Fluid_Points(0, 3), Fluid_Points(9, 3), DP_suggested, Fluid_Points(z, 2))
        FINDTHEBEST(Valid_Lines - 1, KVS, KV3)

        Selection.GroupBox5.Visible = True

        If units = languages(136) Then
            Text_aux(0) = "Kv (m3/h)"
            Text_aux(1) = "DP (bar)"
            Text_aux(2) = "DT (°C)"
        End If

        If units = languages(137) Then
            Text_aux(0) = "Cv (gpm)"
            Text_aux(1) = "DP (psi)"
            Text_aux(2) = "DT (°F)"
        End If

        Selection.DataGridView2.Visible = False
        Selection.Label20.Visible = False
        Selection.Label21.Visible = False

        Selection.Button3.Text = languages(53)
        Selection.DataGridView1.ColumnCount = NC
        Selection.DataGridView1.Columns(0).HeaderText = languages(75)
        Selection.DataGridView1.Columns(1).HeaderText = languages(76)
        ' The connection header is always in inches here.
        Selection.DataGridView1.Columns(2).HeaderText = languages(152) + " (inch)"
        Selection.DataGridView1.Columns(3).HeaderText = languages(78)
        Selection.DataGridView1.Columns(4).HeaderText = Text_aux(0)
        Selection.DataGridView1.Columns(5).HeaderText = Text_aux(1)
        Selection.DataGridView1.Columns(6).HeaderText = Text_aux(2)
        Selection.DataGridView1.Columns(7).HeaderText = languages(119)


        Selection.DataGridView1.Columns(0).Width = 100

        Selection.DataGridView1.Columns(3).Width = 120


        For f = 0 To Valid_Lines - 1


            If output3(f, 3) = languages(144 + lang_righe) Then
                output3(f, 3) = languages(144)
            End If
            If output3(f, 3) = languages(145 + lang_righe) Then
                output3(f, 3) = languages(145)
            End If
            If output3(f, 3) = languages(146 + lang_righe) Then
                output3(f, 3) = languages(146)
            End If

            DT_output(f) = FormatNumber(METRICTOINCH(DT3(f), 3), 2)
            DP_output(f) = FormatNumber(METRICTOINCH(DP3(f), 4), 2)
            KV_output(f) = METRICTOINCH(KV3(f), 5)


            If DT3(f) = 1000 Then
                DT_output(f) = languages(54)
            End If

            If DT_output(f) = languages(54) Then
                DP_output(f) = DT_output(f)
            End If

            If warning = False Then
                Selection.DataGridView1.Rows.Add(output3(f, 0), output3(f, 1), output3(f, 2), output3(f, 3), KV_output(f), DP_output(f), DT_output(f), alert(f))
            End If

            If warning = True Then
                Selection.DataGridView1.Rows.Add(output3(f, 0), output3(f, 1), output3(f, 2), output3(f, 3), KV_output(f), DP_output(f), DT_output(f), Check_Error(f))
            End If

            Selection.DataGridView1.Rows(f).ReadOnly = True

        Next f

        Selection.DataGridView1.ClearSelection()

        Do While DP3(Indice) > 1.5 * DP_suggested
            Indice = Indice + 1
        Loop

        If output3(Indice, 0) = "" Then
            Selection.Label16.Text = languages(51)
            Selection.Button3.Visible = False
        Else
            If Not Check_Error(Indice) = "-" Then
                Selection.Label16.Text = languages(51) + ": " + Check_Error(Indice)
                Selection.Button3.Visible = False
            Else
                ' Suggested_Model is set only on this path; FINDCOILFDF uses it to find the coils
                ' of an NO valve.
                Suggested_model = output3(Indice, 0)
                Selection.Label16.Text = output3(Indice, 0)
                Selection.DataGridView1.Rows(Indice).Selected = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Lists coils whose columns 12 and 13 match ComboBox2 and ComboBox3. d is never assigned, so
    ''' it stays 0 and only the first match is added to the grid.
    ''' </summary>
    Public Sub FINDCOILMDF()
        Dim a, b, c, d As Integer

        'copy of table just related connections

        c = 0
        ' The valve rows of FILLMDF are cleared, so none of them is shown when no coil matches.
        Array.Clear(output2, 0, output2.Length)

        For b = 0 To righe + 1
            If Selection.ComboBox2.SelectedItem = output(b, 12) And Selection.ComboBox3.SelectedItem = output(b, 13) Then
                For a = 0 To cmax - 1
                    output2(c, a) = output(b, a)
                Next a
                c = c + 1
            End If


        Next b

        ' AC coils show the columns 14 and 15 for 50 and 60 Hz, DC coils column 16 only; any other
        ' ComboBox3 value adds no row.
        If Selection.ComboBox3.SelectedItem = "AC" Then
            Selection.DataGridView2.ColumnCount = 6
            Selection.DataGridView2.Columns(0).HeaderText = languages(138)
            Selection.DataGridView2.Columns(1).HeaderText = languages(76)
            Selection.DataGridView2.Columns(2).HeaderText = languages(139) + " (V)"
            Selection.DataGridView2.Columns(3).HeaderText = languages(118)
            Selection.DataGridView2.Columns(4).HeaderText = languages(141) + " - 50 Hz"
            Selection.DataGridView2.Columns(5).HeaderText = languages(141) + " - 60 Hz"

            Selection.DataGridView2.Columns(0).Width = 140

            Selection.DataGridView2.Rows.Add(output2(d, 10), output2(d, 11), output2(d, 12), output2(d, 13), output2(d, 14), output2(d, 15))

            Selection.DataGridView2.Rows(d).ReadOnly = True
        End If

        If Selection.ComboBox3.SelectedItem = "DC" Then
            Selection.DataGridView2.ColumnCount = 5
            Selection.DataGridView2.Columns(0).HeaderText = languages(138)
            Selection.DataGridView2.Columns(1).HeaderText = languages(76)
            Selection.DataGridView2.Columns(2).HeaderText = languages(139) + " (V)"
            Selection.DataGridView2.Columns(3).HeaderText = languages(118)
            Selection.DataGridView2.Columns(4).HeaderText = languages(141)


            Selection.DataGridView2.Columns(0).Width = 140

            Selection.DataGridView2.Rows.Add(output2(d, 10), output2(d, 11), output2(d, 12), output2(d, 13), output2(d, 16))
            Selection.DataGridView2.Rows(d).ReadOnly = True

        End If

        Selection.Label20.Visible = True
        Selection.Label21.Visible = True

        ' Label20 takes the first match's column 10, which is empty when nothing matched because
        ' output2 was cleared.
        Selection.Label20.Text = output2(d, 10)
        Selection.DataGridView2.ClearSelection()
        Selection.DataGridView2.Rows(0).Selected = True


    End Sub
    ''' <summary>
    ''' Coil search for the other valve type: columns sit one place further right than in
    ''' FINDCOILMDF, and column 18 must match the normal position.
    ''' </summary>
    Public Sub FINDCOILFDF()
        Dim a, b, c, d As Integer
        'copy of table just related connections

        c = 0

        Dim NOh As String
        NOh = ""
        ' NC valves need "-" in column 18, NO valves the suggested model name; with neither, NOh
        ' stays "" and matches rows with an empty column 18.
        If NormalPosition = "NC" Then
            NOh = "-"
        End If
        If NormalPosition = "NO" Then
            NOh = Suggested_Model
        End If

        ' The valve rows of FILLFDF are cleared, so none of them is shown when no coil matches.
        Array.Clear(output2, 0, output2.Length)
        For b = 0 To righe + 1

            If Selection.ComboBox2.SelectedItem = output(b, 13) And Selection.ComboBox3.SelectedItem = output(b, 14) And NOh = output(b, 18) Then
                For a = 0 To cmax - 1
                    output2(c, a) = output(b, a)
                Next a
                c = c + 1
            End If
        Next b

        ' The test needs the exact text, so when Label16 carries an error suffix after
        ' languages(51) the method goes on and fills the grid.
        If Selection.Label16.Text = languages(51) Then
            Selection.Label20.Text = languages(51)
            Selection.Label20.Visible = True
            Selection.Label21.Visible = True
            Exit Sub
        End If


        If Selection.ComboBox3.SelectedItem = "AC" Then
            Selection.DataGridView2.ColumnCount = 6
            Selection.DataGridView2.Columns(0).HeaderText = languages(138)
            Selection.DataGridView2.Columns(1).HeaderText = languages(76)
            Selection.DataGridView2.Columns(2).HeaderText = languages(139) + " (V)"
            Selection.DataGridView2.Columns(3).HeaderText = languages(118)
            Selection.DataGridView2.Columns(4).HeaderText = languages(141) + " - 50 Hz"
            Selection.DataGridView2.Columns(5).HeaderText = languages(141) + " - 60 Hz"

            Selection.DataGridView2.Columns(0).Width = 140

            ' AC rows take columns 11 to 16, and DC rows use column 17 for the single power value.
            Selection.DataGridView2.Rows.Add(output2(d, 11), output2(d, 12), output2(d, 13), output2(d, 14), output2(d, 15), output2(d, 16))

            Selection.DataGridView2.Rows(d).ReadOnly = True

        End If

        If Selection.ComboBox3.SelectedItem = "DC" Then
            Selection.DataGridView2.ColumnCount = 5
            Selection.DataGridView2.Columns(0).HeaderText = languages(138)
            Selection.DataGridView2.Columns(1).HeaderText = languages(76)
            Selection.DataGridView2.Columns(2).HeaderText = languages(139) + " (V)"
            Selection.DataGridView2.Columns(3).HeaderText = languages(118)
            Selection.DataGridView2.Columns(4).HeaderText = languages(141)


            Selection.DataGridView2.Columns(0).Width = 140

            Selection.DataGridView2.Rows.Add(output2(d, 11), output2(d, 12), output2(d, 13), output2(d, 14), output2(d, 17))
            Selection.DataGridView2.Rows(d).ReadOnly = True

        End If

        Selection.Label20.Visible = True
        Selection.Label21.Visible = True

        ' Label20 shows the first match's column 11, or stays empty when no coil matched.
        Selection.Label20.Text = output2(d, 11)
        Selection.DataGridView2.ClearSelection()
        Selection.DataGridView2.Rows(0).Selected = True

    End Sub


End Module
