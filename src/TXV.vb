''' <summary>
''' Sizes a valve of the RFKA or RFGB family for the user's operating point and shows the result on
''' Form4. SELECTPRODUCTTYPE sets family, picture and connection choices, and INPUT_TEMPERATURERANGE
''' fills ComboBox2 from the temperature typed in TextBox1. READ_TEMPERATURERANGE turns the
''' ComboBox2 text into RFKA_range and Tcond_max. Both FILLTXV procedures call it first, because
''' every table lookup after it matches rows on RFKA_range(0). Each FILLTXV procedure scales a
''' capacity table by subcooling and pressure drop factors, picks a size, filters the product list
''' and fills DataGridView1 and DataGridView2. Both write their choice to the shared indice.
''' </summary>
Module TXV


    ''' <summary>
    ''' Upper condensing temperature of the chosen range, set only by READ_TEMPERATURERANGE: 55 for
    ''' the -40 ranges and 50 for the -60 range.
    ''' </summary>
    Dim Tcond_max As Double
    ''' <summary>
    ''' Lower and upper bound of the chosen temperature range, kept as text. READ_TEMPERATURERANGE
    ''' sets elements 0 and 1. They are compared with the range column of each table and with
    ''' product columns 11 and 12, so the table text must match these strings exactly, for example
    ''' "-40" and "10".
    ''' </summary>
    Dim RFKA_range(2) As String

    ''' <summary>
    ''' Sizes an RFKA valve. It builds a subcooling factor and a pressure drop factor, interpolates
    ''' every orifice size's capacity at the user's Tevap and Tcond, and picks the first size that
    ''' covers the required capacity. Both grids are then filled.
    ''' </summary>
    Public Sub FILLTXV_RFKA()

        Dim i, j, k As Integer
        Dim count As Integer
        Dim Tevap, Tcond, Tcond1000 As Double
        Dim CAP_max, TCO_kw_user, SC_user As Double
        Dim product_fluid As String
        Dim n_step As Integer
        Dim Tres As Integer
        Dim x As Integer

        ' All tables are held as text as read. Each number is parsed with DECIMAL_CONVERSION2 or
        ' DECIMAL_CONVERSION at the point of use.
        Dim Capacity1000(1000, 1000) As String
        Dim Subcooling(100, 100) As String
        Dim Pressure_drop(100, 100) As String
        Dim output_extended(500, 500) As String
        Dim Index(10, 10) As String
        Dim output_list(10) As Double
        Dim CAP(10) As Double
        Dim F_SUB(3) As Double
        Dim DP(7) As Double
        ' TC_out3_sub holds per-size capacities in the Tcond block at or below the user's Tcond.
        ' TC_out3_SH holds the same sizes one block higher. TC_out3 column 0 holds the result
        ' after interpolating between the two.
        Dim TC_out3_sub(10, 10) As Double
        Dim TC_out3_SH(10, 10) As Double
        Dim TC_out3(10, 1) As Double
        Dim linee(10) As Integer
        Dim colonna(10) As Integer
        Dim Index_col(10) As Integer
        Dim Tcond_on_block As Boolean
        ' Holds the two block Tcond keys used for the Tcond interpolation. Being Integer, the keys
        ' are converted to whole numbers when assigned.
        Dim Sub_inf(10) As Integer

        'plug reset
        Form4.Button3.Visible = True
        ' Button3 is shown up front. The branches below that find no size or no product hide it
        ' again before leaving.
        Form4.Button3.Text = REF_POINTS.languages(38)
        ' Must run before any lookup, since RFKA_range(0) selects the subcooling column, the
        ' pressure drop rows and the capacity block.
        READ_TEMPERATURERANGE()
        ' R410A skips all table work. GroupBox5 is shown with languages(51) in Label16 and the
        ' grids are left as they are.
        If REF_POINTS.fluid = "R410A" Then
            Form4.GroupBox5.Visible = True
            Form4.Label16.Text = REF_POINTS.languages(51)
            Exit Sub
        End If
        ' dataproducts is a flat, column-major array: element i + k * righe is row i, column k.
        ' Example with righe = 4: dataproducts(6) lands in output(2, 1).
        For k = 0 To cmax - 1
            For i = 0 To righe - 1
                output(i, k) = dataproducts(i + k * righe)
            Next
        Next
        'output RFKA_CAPACITY
        READ_RFKADATA("RFKA_CAPACITY")
        ' linee and colonna record the size of each table. Slot 0 is capacity, 1 is subcooling and
        ' 2 is pressure drop.
        linee(0) = RFKA_maxlines
        ' The size is captured right after each READ_RFKADATA call. Each later loop then uses its
        ' own table's bounds, not whatever RFKA_maxlines holds at that moment.
        colonna(0) = RFKA_maxcolumns
        For k = 0 To RFKA_maxcolumns - 1
            For i = 0 To RFKA_maxlines - 1
                ' Same column-major unpacking as for the product list, using the dimensions just
                ' read.
                Capacity1000(i, k) = dataRFKA(i + k * RFKA_maxlines)
            Next
        Next
        'output RFKA_F_SUB
        READ_RFKADATA("RFKA_F_SUB")
        linee(1) = RFKA_maxlines
        colonna(1) = RFKA_maxcolumns
        For k = 0 To RFKA_maxcolumns - 1
            For i = 0 To RFKA_maxlines - 1
                Subcooling(i, k) = dataRFKA(i + k * RFKA_maxlines)
            Next
        Next
        'output RFKA_F_DP
        READ_RFKADATA("RFKA_F_DP")
        linee(2) = RFKA_maxlines
        colonna(2) = RFKA_maxcolumns
        For k = 0 To RFKA_maxcolumns - 1
            For i = 0 To RFKA_maxlines - 1
                Pressure_drop(i, k) = dataRFKA(i + k * RFKA_maxlines)
            Next
        Next


        ' Fixed Indata slots: 0 evaporating temperature, 1 condensing temperature, 3 subcooling,
        ' 10 the key for the pressure drop table rows.
        Tevap = Indata(0)
        Tcond = Indata(1)
        SC_user = Indata(3)
        TCO_kw_user = Indata(10)
        ' Number of orifice sizes per condensing temperature block in the capacity table: 8 here
        ' and 5 for RFGB. Rows are read in blocks of this length.
        n_step = 8
        ' Each bracket search tests header <= Tevap < next header. Holding Tevap just under 20
        ' keeps it inside the last bracket when 20 is the top header.
        If Tevap > 20 Then Tevap = 19.999

        ' Picks the subcooling table column for the fluid and range pair. R507 shares R404A's
        ' columns 5 and 6. Any other pair leaves Index_col(0) at 0, which is the subcooling key
        ' column itself.
        If REF_POINTS.fluid = "R22" And RFKA_range(0) = "-40" Then
            Index_col(0) = 1
        End If
        If REF_POINTS.fluid = "R22" And RFKA_range(0) = "-60" Then
            Index_col(0) = 2
        End If
        If REF_POINTS.fluid = "R407C" And RFKA_range(0) = "-40" Then
            Index_col(0) = 3
        End If
        If REF_POINTS.fluid = "R134a" And RFKA_range(0) = "-40" Then
            Index_col(0) = 4
        End If
        If REF_POINTS.fluid = "R404A" And RFKA_range(0) = "-40" Then
            Index_col(0) = 5
        End If
        If REF_POINTS.fluid = "R404A" And RFKA_range(0) = "-60" Then
            Index_col(0) = 6
        End If
        If REF_POINTS.fluid = "R507" And RFKA_range(0) = "-40" Then
            Index_col(0) = 5
        End If
        If REF_POINTS.fluid = "R507" And RFKA_range(0) = "-60" Then
            Index_col(0) = 6
        End If
        'estimate the subcooling factor
        For i = 0 To linee(1) - 1
            'find the corresponding refrigerant
            If (SC_user >= DECIMAL_CONVERSION2(Subcooling(i, 0)) And SC_user < DECIMAL_CONVERSION2(Subcooling(i + 1, 0))) Then
                ' Linear interpolation between two table rows. Example: keys 4 and 6 with factors
                ' 1.00 and 0.90 give, for SC_user = 5, F_SUB(2) = 1.00 + (0.90 - 1.00) * (1 / 2) =
                ' 0.95. If SC_user lies outside the key column's span, F_SUB(2) stays 0.
                F_SUB(0) = DECIMAL_CONVERSION2(Subcooling(i, Index_col(0)))
                F_SUB(1) = DECIMAL_CONVERSION2(Subcooling(i + 1, Index_col(0)))
                F_SUB(2) = F_SUB(0) + ((F_SUB(1) - F_SUB(0)) * ((SC_user - DECIMAL_CONVERSION2(Subcooling(i, 0))) / (DECIMAL_CONVERSION2(Subcooling(i + 1, 0)) - DECIMAL_CONVERSION2(Subcooling(i, 0)))))
                ' Sets the loop counter to its end value, so the scan stops after the first
                ' matching bracket.
                i = linee(1) - 1
            End If
        Next

        'fill the pressure drop factor
        ' Row 0 of the pressure drop table holds Tevap headers from column 3 onward. Column 0 is
        ' the fluid, column 1 the range and column 2 the capacity key. This overwrites Index_col,
        ' so the subcooling factor above has to be computed first.
        For k = 3 To colonna(2) - 1
            ' Keeps the last bracket whose headers enclose Tevap. If none encloses it,
            ' Index_col(0) still holds the subcooling column chosen above.
            If (Tevap >= CDbl(Pressure_drop(0, k)) And Tevap < CDbl(Pressure_drop(0, k + 1))) Then
                Index_col(0) = k
                Index_col(1) = k + 1
            End If
        Next
        For i = 0 To linee(2) - 1
            ' Here the fluid is compared as given, unlike the product filter below, so R507 needs
            ' rows of its own in this table. Row i + 1 must be the next key of the same fluid and
            ' range block, since its values are paired with row i.
            If (Pressure_drop(i, 0) = REF_POINTS.fluid And Pressure_drop(i, 1) = RFKA_range(0)) Then
                If TCO_kw_user >= DECIMAL_CONVERSION2(Pressure_drop(i, 2)) And TCO_kw_user < DECIMAL_CONVERSION2(Pressure_drop(i + 1, 2)) Then
                    DP(0) = DECIMAL_CONVERSION2(Pressure_drop(i, Index_col(0)))
                    DP(1) = DECIMAL_CONVERSION2(Pressure_drop(i, Index_col(1)))
                    ' Bilinear interpolation. DP(2) is row i and DP(5) is row i + 1, each
                    ' interpolated on Tevap. DP(6) interpolates between them on TCO_kw_user.
                    ' Example: keys 10 and 20 with Tevap values 0.90 and 0.80 give 0.85 for
                    ' TCO_kw_user = 15. Setting i to the end stops at the first hit.
                    DP(2) = DP(0) + ((DP(1) - DP(0)) * ((Tevap - DECIMAL_CONVERSION2(Pressure_drop(0, Index_col(0)))) / _
                          (DECIMAL_CONVERSION2(Pressure_drop(0, Index_col(1))) - DECIMAL_CONVERSION2(Pressure_drop(0, Index_col(0))))))

                    DP(3) = DECIMAL_CONVERSION2(Pressure_drop(i + 1, Index_col(0)))
                    DP(4) = DECIMAL_CONVERSION2(Pressure_drop(i + 1, Index_col(1)))
                    DP(5) = DP(3) + ((DP(4) - DP(3)) * ((Tevap - DECIMAL_CONVERSION2(Pressure_drop(0, Index_col(0)))) / _
                          (DECIMAL_CONVERSION2(Pressure_drop(0, Index_col(1))) - DECIMAL_CONVERSION2(Pressure_drop(0, Index_col(0))))))
                    DP(6) = DP(2) + ((DP(5) - DP(2)) * ((TCO_kw_user - DECIMAL_CONVERSION2(Pressure_drop(i, 2))) / _
                          (DECIMAL_CONVERSION2(Pressure_drop(i + 1, 2)) - DECIMAL_CONVERSION2(Pressure_drop(i, 2)))))
                    i = linee(2) - 1
                End If
            End If
        Next
        '
        CAP_max = capacity / (F_SUB(2) * DP(6))
        'evaluate the Tevap index
        ' CAP_max, computed just above, is the table capacity a size must exceed once both factors
        ' are applied. Example: capacity 10 with factors 0.95 and 0.88 gives 10 / 0.836 = 11.96.
        ' In the capacity table, row 0 holds Tevap headers from column 6 onward.
        For k = 6 To colonna(0) - 1
            ' Capacity table layout: columns 0 to 2 describe the size, column 3 is the fluid, 4
            ' the range and 5 the block's condensing temperature. This reuses Index_col, so the
            ' pressure drop factor must already be final.
            If (Tevap >= CDbl(Capacity1000(0, k)) And Tevap < CDbl(Capacity1000(0, k + 1))) Then
                'collect the index and eveluate the corresponding evap index
                Index_col(0) = k  'col
                Index_col(1) = k + 1  ' col+
            End If
        Next

        'TCondition
        Tcond1000 = Tcond
        ' Tcond at or above the range's top is pulled just under it, so the strict "< next block"
        ' test can still match the highest block. Example: range -40 gives Tcond_max 55, and Tcond
        ' 60 becomes 54.9999.
        If Tcond >= Tcond_max Then Tcond1000 = Tcond_max - 0.0001
        ' Offset from a row to the same size in the next condensing block. Each block holds n_step
        ' consecutive rows, one per size.
        Tres = n_step
        For i = 0 To linee(0) - 1
            If (Capacity1000(i, 3) = REF_POINTS.fluid And Capacity1000(i, 4) = RFKA_range(0)) Then
                ' An exact hit on a block key sets the flag. The sizes then take the lower block's
                ' Tevap values directly and the next block is never read. The flag stays True for
                ' the rest of the call.
                If Tcond1000 = DECIMAL_CONVERSION2(Capacity1000(i, 5)) Then
                    Tcond_on_block = True
                End If
                If Tcond1000 >= Tcond_max Then
                    Tres = 0
                End If

                ' Scanning from the top, the first row that satisfies this is the start of the
                ' block. Example with n_step 8: rows 10 to 17 keyed 40 and rows 18 to 25 keyed 45.
                ' Tcond 42 first matches at i = 10, and that row's partner is i + 8 = 18.
                If (Tcond1000 >= DECIMAL_CONVERSION2(Capacity1000(i, 5)) And Tcond1000 < DECIMAL_CONVERSION2(Capacity1000((i + Tres), 5))) Then
                    Sub_inf(0) = Capacity1000(i, 5)
                    Sub_inf(1) = Capacity1000((i + Tres), 5)
                    For j = 0 To n_step - 1
                        ' Index row j keeps the size's three descriptive columns for both grids.
                        ' Row indice of it becomes the chosen size.
                        Index(j, 0) = Capacity1000(i + j, 0)
                        Index(j, 1) = Capacity1000(i + j, 1)
                        Index(j, 2) = Capacity1000(i + j, 2)
                        'find the capacity for the tevap
                        TC_out3_sub(j, 0) = DECIMAL_CONVERSION(Capacity1000(i + j, Index_col(0)))
                        TC_out3_sub(j, 1) = DECIMAL_CONVERSION(Capacity1000(i + j, Index_col(1)))
                        ' Interpolation on Tevap within the lower block. Example: headers -10 and
                        ' 0 with capacities 5 and 7 give 6 at Tevap = -5.
                        TC_out3_sub(j, 2) = TC_out3_sub(j, 0) + (DECIMAL_CONVERSION(TC_out3_sub(j, 1)) - DECIMAL_CONVERSION(TC_out3_sub(j, 0))) * ((Tevap - DECIMAL_CONVERSION(Capacity1000(0, Index_col(0)))) / _
                            (DECIMAL_CONVERSION(Capacity1000(0, Index_col(1))) - DECIMAL_CONVERSION(Capacity1000(0, Index_col(0)))))

                        TC_out3(j, 0) = TC_out3_sub(j, 2)
                        'measured tcond
                        If Tcond_on_block = False Then
                            ' The same size n_step rows further down is its value in the next
                            ' block, interpolated on Tevap the same way. TC_out3 then blends the
                            ' two on Tcond. Example: 6 at 40 and 5 at 45 give 6 + (5 - 6) * (2 /
                            ' 5) = 5.6 for Tcond 42.
                            TC_out3_SH(j, 0) = DECIMAL_CONVERSION(Capacity1000(i + j + n_step, Index_col(0)))
                            TC_out3_SH(j, 1) = DECIMAL_CONVERSION(Capacity1000(i + j + n_step, Index_col(1)))
                            TC_out3_SH(j, 2) = TC_out3_SH(j, 0) + (TC_out3_SH(j, 1) - TC_out3_SH(j, 0)) * ((Tevap - DECIMAL_CONVERSION(Capacity1000(0, Index_col(0)))) / _
                                (DECIMAL_CONVERSION(Capacity1000(0, Index_col(1))) - DECIMAL_CONVERSION(Capacity1000(0, Index_col(0)))))
                            'find out the TC_out3 for the only measured Tcond
                            TC_out3(j, 0) = TC_out3_sub(j, 2) + (TC_out3_SH(j, 2) - TC_out3_sub(j, 2)) * ((Tcond1000 - Sub_inf(0)) / (Sub_inf(1) - Sub_inf(0)))
                        End If

                    Next
                    ' Chooses indice, the first size whose table capacity exceeds CAP_max.
                    ' Example: capacities 4, 6, 9 with CAP_max 5 fall between j = 0 and j = 1,
                    ' giving indice 1. indice is not declared in this procedure, so its value
                    ' outlives the call and the grid fills below read it.
                    For j = 0 To n_step - 1
                        ' A requirement below the smallest size selects the first size.
                        If CAP_max < TC_out3(0, 0) Then indice = 0
                        ' A requirement above the largest size leaves before either grid is
                        ' filled. With a positive capacity and a factor still 0, CAP_max is
                        ' infinite by Double division and lands here as well.
                        If CAP_max > TC_out3(n_step - 1, 0) Then
                            Form4.Label16.Text = REF_POINTS.languages(51)
                            Form4.GroupBox5.Visible = True
                            Form4.Button3.Visible = False
                            Exit Sub
                        End If
                        If (CAP_max > TC_out3(j, 0) And CAP_max < TC_out3(j + 1, 0)) Then
                            indice = j + 1

                        End If
                        ' Reapplies both factors to give each size's capacity at the user's
                        ' conditions. output_list is the required capacity as a percentage of it.
                        ' Example: capacity 10 and CAP 12.5 give 80.
                        CAP(j) = TC_out3(j, 0) * (DP(6) * F_SUB(2))
                        output_list(j) = capacity / CAP(j) * 100
                        ' Ends the outer row scan once this block has been processed.
                        i = linee(0) - 1
                    Next


                End If
            End If
        Next


        Dim min_unit As String = ""
        Dim cap_unit As String = ""
        Dim cop_unit As String = ""
        'Variables for unit

        If units = languages(136) Then
            min_unit = languages(123) + " (kW)"
            cap_unit = languages(20) + " (kW)"
            cop_unit = languages(101) + " (°C)"
            x = 9
        End If
        If units = languages(137) Then
            min_unit = languages(123) + " (" + units_US + ")"
            cap_unit = languages(20) + " (" + units_US + ")"
            cop_unit = languages(101) + " (°F)"
            x = 13
        End If

        '-------------------------------------------------------------------------------------------------------------
        'fill the DatagridView2
        '-------------------------------------------------------------------------------------------------------------
        Form4.DataGridView2.ColumnCount = 5
        ' DataGridView2 lists every size of the matched block with its corrected capacity and
        ' percentage. Rows are appended; its rows and columns are cleared in SELECTPRODUCTTYPE.
        Form4.DataGridView2.Columns(0).HeaderText = languages(122)
        Form4.DataGridView2.Columns(1).HeaderText = min_unit
        Form4.DataGridView2.Columns(2).HeaderText = languages(99)
        Form4.DataGridView2.Columns(3).HeaderText = languages(124)
        Form4.DataGridView2.Columns(4).HeaderText = languages(125)
        Form4.DataGridView2.Columns(3).Width = 150
        Form4.DataGridView2.Columns(4).Width = 150
        Form4.DataGridView2.ClearSelection()

        For j = 0 To n_step - 1

            ' ROUND_KW rounds first, then METRICTOINCH receives the rounded text.
            Form4.DataGridView2.Rows.Add(Index(j, 0), _
                                         METRICTOINCH(ROUND_KW(CAP(j)), 0), _
                                         FormatNumber(output_list(j), 1), _
                                         Index(j, 1), _
                                         Index(j, 2))
            Form4.DataGridView2.Rows.Item(j).ReadOnly = True
        Next

        'fill output_extended
        count = 0
        ' Before comparing, texts stored in the selected language (languages(n + lang_righe)) are
        ' mapped back to their base entries (languages(n)). The match against the combo box items
        ' then works in any language.
        For i = 0 To righe - 1
            'standardize the text for OFOD connection
            If output(i, 2) = languages(104 + lang_righe) Then output(i, 2) = languages(104)
            If output(i, 2) = languages(105 + lang_righe) Then output(i, 2) = languages(105)
            If output(i, 4) = languages(106 + lang_righe) Then output(i, 4) = languages(106)
            If output(i, 6) = languages(106 + lang_righe) Then output(i, 6) = languages(106)
            If output(i, 6) = languages(57 + lang_righe) Then output(i, 6) = languages(57)
            If output(i, 6) = languages(58 + lang_righe) Then output(i, 6) = languages(58)
            product_fluid = REF_POINTS.fluid
            ' Products for R507 are listed under R404A.
            If REF_POINTS.fluid = "R507" Then product_fluid = "R404A"
            'select the variables 1: Technology 2: min_range 3: max_range
            If Form4.ComboBox3.SelectedItem = output(i, 6) And Form4.ComboBox4.SelectedItem = output(i, 2) And output(i, 1) = product_fluid And output(i, 11) = RFKA_range(0) And output(i, 12) = RFKA_range(1) Then
                For k = 0 To cmax - 1
                    output_extended(count, k) = output(i, k)
                Next
                count = count + 1
            End If
        Next
        Form4.GroupBox5.Visible = True

        ' An unfilled cell of the String array is Nothing, which equals "" in a Visual Basic
        ' string comparison. This branch therefore fires when no product matched. DataGridView2
        ' keeps the sizes already added.
        If output_extended(0, 1) = "" Then
            Form4.Label16.Text = REF_POINTS.languages(51)
            Form4.Button3.Visible = False
            Exit Sub
        End If
        ' The label joins the first product's code and the chosen size with "_". RFGB joins them
        ' with "-".
        Form4.Label16.Text = output_extended(0, 0) + "_" + Index(indice, 0)
        Dim range_unit As String = ""
        Dim od_unit As String = ""
        Dim ED_unit As String = ""


        ' The suffix follows ComboBox3: languages(57) gives mm, and languages(106) and
        ' languages(58) give inch. Any other item leaves the headers empty.
        If Form4.ComboBox3.SelectedItem = languages(106) Then range_unit = languages(109) + " (inch)"
        If Form4.ComboBox3.SelectedItem = languages(57) Then range_unit = languages(109) + " (mm)"
        If Form4.ComboBox3.SelectedItem = languages(58) Then range_unit = languages(109) + " (inch)"

        If Form4.ComboBox3.SelectedItem = languages(106) Then od_unit = languages(111) + " (inch)"
        If Form4.ComboBox3.SelectedItem = languages(57) Then od_unit = languages(111) + " (mm)"
        If Form4.ComboBox3.SelectedItem = languages(58) Then od_unit = languages(111) + " (inch)"

        If Form4.ComboBox3.SelectedItem = languages(106) Then ED_unit = languages(113) + " (inch)"
        If Form4.ComboBox3.SelectedItem = languages(57) Then ED_unit = languages(113) + " (mm)"
        If Form4.ComboBox3.SelectedItem = languages(58) Then ED_unit = languages(113) + " (inch)"


        ' ComboBox4 picks the layout: languages(104) gives 10 columns and languages(105) gives 12,
        ' adding the ED columns. Every product row repeats the chosen size, its corrected capacity
        ' and its percentage.
        If Form4.ComboBox4.SelectedItem = languages(104) Then
            Form4.DataGridView1.ColumnCount = 10
            Form4.DataGridView1.Columns(0).HeaderText = languages(75)
            Form4.DataGridView1.Columns(1).HeaderText = languages(76)
            Form4.DataGridView1.Columns(2).HeaderText = languages(122)
            Form4.DataGridView1.Columns(3).HeaderText = cap_unit
            Form4.DataGridView1.Columns(4).HeaderText = languages(99)
            Form4.DataGridView1.Columns(5).HeaderText = cop_unit
            Form4.DataGridView1.Columns(6).HeaderText = languages(108)
            Form4.DataGridView1.Columns(7).HeaderText = range_unit
            Form4.DataGridView1.Columns(8).HeaderText = languages(110)
            Form4.DataGridView1.Columns(9).HeaderText = od_unit
            Form4.DataGridView1.Columns(0).Width = 100
            Form4.DataGridView1.Columns(1).Width = 80
            Form4.DataGridView1.Columns(2).Width = 80
            Form4.DataGridView1.Columns(5).Width = 100
            Form4.DataGridView1.Columns(6).Width = 100
            Form4.DataGridView1.ClearSelection()
            For j = 0 To count - 1

                ' Columns 8 and 9 get the same language normalisation as the filter above before
                ' display.
                If output_extended(j, 8) = languages(154 + lang_righe) Then output_extended(j, 8) = languages(154)
                If output_extended(j, 9) = languages(67 + lang_righe) Then output_extended(j, 9) = languages(67)
                If output_extended(j, 9) = languages(68 + lang_righe) Then output_extended(j, 9) = languages(68)
                Form4.DataGridView1.Rows.Add(output_extended(j, 0), _
                                            output_extended(j, 8), _
                                            Index(indice, 0), _
                                            METRICTOINCH(ROUND_KW(CAP(indice)), 0), _
                                            FormatNumber(output_list(indice), 1), _
                                            output_extended(j, x), _
                                            output_extended(j, 4), _
                                            output_extended(j, 5), _
                                            output_extended(j, 6), _
                                            output_extended(j, 7))
                Form4.DataGridView1.Rows.Item(j).ReadOnly = True

            Next
        End If
        If Form4.ComboBox4.SelectedItem = languages(105) Then
            Form4.DataGridView1.ColumnCount = 12
            Form4.DataGridView1.Columns(0).HeaderText = languages(75)
            Form4.DataGridView1.Columns(1).HeaderText = languages(76)
            Form4.DataGridView1.Columns(2).HeaderText = languages(122)
            Form4.DataGridView1.Columns(3).HeaderText = cap_unit
            Form4.DataGridView1.Columns(4).HeaderText = languages(99)
            Form4.DataGridView1.Columns(5).HeaderText = cop_unit
            Form4.DataGridView1.Columns(6).HeaderText = languages(108)
            Form4.DataGridView1.Columns(7).HeaderText = range_unit
            Form4.DataGridView1.Columns(8).HeaderText = languages(110)
            Form4.DataGridView1.Columns(9).HeaderText = od_unit
            Form4.DataGridView1.Columns(10).HeaderText = languages(112)

            Form4.DataGridView1.Columns(11).HeaderText = ED_unit

            Form4.DataGridView1.Columns(0).Width = 100
            Form4.DataGridView1.Columns(1).Width = 80
            Form4.DataGridView1.Columns(2).Width = 80
            Form4.DataGridView1.Columns(5).Width = 100
            Form4.DataGridView1.Columns(6).Width = 100
            Form4.DataGridView1.ClearSelection()
            For j = 0 To count - 1

                ' Column 10 shows product column 6 a second time and column 11 shows product
                ' column 3. Columns 8 and 9 are shown as filtered, without the normalisation of
                ' the other layout.
                Form4.DataGridView1.Rows.Add(output_extended(j, 0), _
                                            output_extended(j, 8), _
                                            Index(indice, 0), _
                                            METRICTOINCH(ROUND_KW(CAP(indice)), 0), _
                                            FormatNumber(output_list(indice), 1), _
                                            output_extended(j, x), _
                                            output_extended(j, 4), _
                                            output_extended(j, 5), _
                                            output_extended(j, 6), _
                                            output_extended(j, 7), _
                                            output_extended(j, 6), _
                                            output_extended(j, 3)) 'ED
                Form4.DataGridView1.Rows.Item(j).ReadOnly = True

            Next
        End If
        ' Highlights the chosen size in the size list, which the loop above filled with n_step
        ' rows.
        Form4.DataGridView2.Rows.Item(indice).Selected = True

    End Sub


    ''' <summary>
    ''' Returns text for any value from 0 to 9.999 with two decimals and one decimal above that.
    ''' Example: 7.456 gives "7.46" and 12.34 gives "12.3". The parameter is untyped, so it is taken
    ''' as Object and compared late-bound.
    ''' </summary>
    Public Function ROUND_KW(ByVal capacity)
        ROUND_KW = capacity
        If capacity <= 9.999 Then ROUND_KW = FormatNumber(capacity, 2)
        If capacity > 9.999 Then ROUND_KW = FormatNumber(capacity, 1)
    End Function


    ''' <summary>
    ''' Only acts when family is "RFKA". TextBox1 is parsed with CDbl, which throws on text that is
    ''' not a number.
    ''' </summary>
    Public Sub INPUT_TEMPERATURERANGE()
        'fill the range of the compressor
        If family = "RFKA" Then
            ' From -40 to -5 the three nested tests all end in the same state: ComboBox2 holds and
            ' selects only "-40 / +10". Example: -20 passes the -5 and -15 tests and gets that
            ' single item.
            If CDbl(Form4.TextBox1.Text) >= -40 Then
                If CDbl(Form4.TextBox1.Text) <= -5 Then
                    Form4.ComboBox2.Items.Clear()
                    Form4.ComboBox2.Items.Add("-40 / +10")
                    Form4.ComboBox2.SelectedItem = "-40 / +10"
                End If
                If CDbl(Form4.TextBox1.Text) <= -15 Then
                    Form4.ComboBox2.Items.Clear()
                    Form4.ComboBox2.Items.Add("-40 / +10")
                    Form4.ComboBox2.SelectedItem = "-40 / +10"
                End If
                If CDbl(Form4.TextBox1.Text) <= -25 Then
                    Form4.ComboBox2.Items.Clear()
                    Form4.ComboBox2.Items.Add("-40 / +10")
                    Form4.ComboBox2.SelectedItem = "-40 / +10"
                End If
            End If
            ' From -60 up to but not including -40, the list is emptied and nothing is added.
            ' Above -5, ComboBox2 is left unchanged.
            If CDbl(Form4.TextBox1.Text) >= -60 And CDbl(Form4.TextBox1.Text) < -40 Then
                If CDbl(Form4.TextBox1.Text) <= -25 Then
                    Form4.ComboBox2.Items.Clear()
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Turns the ComboBox2 text into RFKA_range and Tcond_max, which the FILLTXV procedures read.
    ''' </summary>
    Public Sub READ_TEMPERATURERANGE()
        Dim string_temp As String

        string_temp = Form4.ComboBox2.SelectedItem

        ' Under languages(137) the labels are in °F and are mapped to their °C equivalents before
        ' matching. Example: -76 °F is -60 °C and -13 °F is -25 °C, so "-76 / -13" becomes "-60 /
        ' -25".
        If units = languages(137) Then
            If string_temp = "-40 / +50" Then
                string_temp = "-40 / +10"
            End If
            If string_temp = "-40 / +23" Then
                string_temp = "-40 / -5"
            End If
            If string_temp = "-40 / +5" Then
                string_temp = "-40 / -15"
            End If
            If string_temp = "-76 / -13" Then
                string_temp = "-60 / -25"
            End If
        End If

        ' Text that matches none of the four ranges leaves RFKA_range and Tcond_max as the
        ' previous call set them, since both are module fields.
        If string_temp = "-40 / +10" Then
            RFKA_range(0) = "-40"
            RFKA_range(1) = "10"
            Tcond_max = 55

        End If

        If string_temp = "-40 / -5" Then
            RFKA_range(0) = "-40"
            RFKA_range(1) = "-5"
            Tcond_max = 55
        End If
        If string_temp = "-40 / -15" Then
            RFKA_range(0) = "-40"
            RFKA_range(1) = "-15"
            Tcond_max = 55
        End If

        If string_temp = "-60 / -25" Then
            RFKA_range(0) = "-60"
            RFKA_range(1) = "-25"
            Tcond_max = 50
        End If

    End Sub

    ''' <summary>
    ''' Resets both grids, Label16 and Button3, then sets family and the connection choices in
    ''' ComboBox3 from ComboBox5. Any other ComboBox5 value leaves family unchanged.
    ''' </summary>
    Public Sub SELECTPRODUCTTYPE()
        Form4.DataGridView1.Rows.Clear()
        Form4.DataGridView1.Columns.Clear()
        Form4.DataGridView2.Visible = False
        Form4.DataGridView2.Rows.Clear()
        Form4.DataGridView2.Columns.Clear()
        Form4.Label16.Text = ""
        Form4.Button3.Visible = False

        ' RFKA offers three connection items and preselects languages(106). Those are the three
        ' items the unit labels in FILLTXV_RFKA test for.
        If Form4.ComboBox5.SelectedItem = "RFKA" Then
            family = "RFKA"
            Form4.PictureBox1.Image = My.Resources.RFKA
            Form4.PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
            Form4.ComboBox3.Items.Clear()
            Form4.ComboBox3.Items.Add(languages(106))
            Form4.ComboBox3.Items.Add(languages(57))
            Form4.ComboBox3.Items.Add(languages(58))
            Form4.ComboBox3.SelectedItem = languages(106)

        End If
        ' RFGB offers only languages(57) and languages(58), with languages(58) preselected.
        If Form4.ComboBox5.SelectedItem = "RFGB" Then
            family = "RFGB"
            Form4.PictureBox1.Image = My.Resources.RFGB
            Form4.PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage

            Form4.ComboBox3.Items.Clear()
            Form4.ComboBox3.Items.Add(languages(57))
            Form4.ComboBox3.Items.Add(languages(58))
            Form4.ComboBox3.SelectedItem = languages(58)
        End If
    End Sub


    ''' <summary>
    ''' Follows the same steps as FILLTXV_RFKA with three changes: the RFGB_CAPACITY table, blocks
    ''' of 5 sizes, and size column headers taken from languages(165). It also fills DataGridView1
    ''' before DataGridView2, and shows the product code joined to the size with "-" in both grids.
    ''' </summary>
    Public Sub FILLTXV_RFGB()

        Dim i, j, k As Integer
        Dim count As Integer
        Dim Tevap, Tcond, Tcond1000 As Double
        Dim CAP_max, TCO_kw_user, SC_user As Double
        Dim product_fluid As String
        Dim n_step As Integer
        Dim Tres As Integer
        Dim x As Integer

        Dim Capacity1000(1000, 1000) As String
        Dim Subcooling(100, 100) As String
        Dim Pressure_drop(100, 100) As String
        Dim output_extended(500, 500) As String
        Dim Index(10, 10) As String
        ' Scratch text. Column(0) holds product code plus chosen size for DataGridView1. Column(1)
        ' holds the last listed product's code, reused by DataGridView2. Column(2) holds that code
        ' plus each size.
        Dim Column(10) As String
        Dim output_list(10) As Double
        Dim CAP(10) As Double
        Dim F_SUB(3) As Double
        Dim DP(7) As Double
        Dim TC_out3_sub(10, 10) As Double
        Dim TC_out3_SH(10, 10) As Double
        Dim TC_out3(10, 1) As Double
        Dim linee(10) As Integer
        Dim colonna(10) As Integer
        Dim Index_col(10) As Integer
        Dim Tcond_on_block As Boolean
        Dim Sub_inf(10) As Integer


        'plug reset
        Form4.Button3.Visible = True

        ' Sets RFKA_range and Tcond_max, which every lookup below matches on.
        READ_TEMPERATURERANGE()
        If REF_POINTS.fluid = "R410A" Then
            Form4.GroupBox5.Visible = True
            Form4.Label16.Text = REF_POINTS.languages(51)
            Exit Sub
        End If
        For k = 0 To cmax - 1
            For i = 0 To righe - 1
                output(i, k) = dataproducts(i + k * righe)
            Next
        Next
        ' RFGB has its own capacity table but reuses the RFKA subcooling and pressure drop factor
        ' tables.
        READ_RFKADATA("RFGB_CAPACITY")
        linee(0) = RFKA_maxlines
        colonna(0) = RFKA_maxcolumns
        For k = 0 To RFKA_maxcolumns - 1
            For i = 0 To RFKA_maxlines - 1
                Capacity1000(i, k) = dataRFKA(i + k * RFKA_maxlines)
            Next
        Next
        READ_RFKADATA("RFKA_F_SUB")
        linee(1) = RFKA_maxlines
        colonna(1) = RFKA_maxcolumns
        For k = 0 To RFKA_maxcolumns - 1
            For i = 0 To RFKA_maxlines - 1
                Subcooling(i, k) = dataRFKA(i + k * RFKA_maxlines)
            Next
        Next
        'output RFKA_F_DP
        READ_RFKADATA("RFKA_F_DP")
        linee(2) = RFKA_maxlines
        colonna(2) = RFKA_maxcolumns
        For k = 0 To RFKA_maxcolumns - 1
            For i = 0 To RFKA_maxlines - 1
                Pressure_drop(i, k) = dataRFKA(i + k * RFKA_maxlines)
            Next
        Next


        Tevap = Indata(0)
        Tcond = Indata(1)
        SC_user = Indata(3)
        TCO_kw_user = Indata(10)
        ' RFGB capacity blocks hold 5 sizes per condensing temperature. Tres and the next-block
        ' offset follow from this.
        n_step = 5
        If Tevap > 20 Then Tevap = 19.999

        If REF_POINTS.fluid = "R22" And RFKA_range(0) = "-40" Then
            Index_col(0) = 1
        End If
        If REF_POINTS.fluid = "R22" And RFKA_range(0) = "-60" Then
            Index_col(0) = 2
        End If
        If REF_POINTS.fluid = "R407C" And RFKA_range(0) = "-40" Then
            Index_col(0) = 3
        End If
        If REF_POINTS.fluid = "R134a" And RFKA_range(0) = "-40" Then
            Index_col(0) = 4
        End If
        If REF_POINTS.fluid = "R404A" And RFKA_range(0) = "-40" Then
            Index_col(0) = 5
        End If
        If REF_POINTS.fluid = "R404A" And RFKA_range(0) = "-60" Then
            Index_col(0) = 6
        End If
        If REF_POINTS.fluid = "R507" And RFKA_range(0) = "-40" Then
            Index_col(0) = 5
        End If
        If REF_POINTS.fluid = "R507" And RFKA_range(0) = "-60" Then
            Index_col(0) = 6
        End If
        'estimate the subcooling factor
        For i = 0 To linee(1) - 1
            'find the corresponding refrigerant
            If (SC_user >= DECIMAL_CONVERSION2(Subcooling(i, 0)) And SC_user < DECIMAL_CONVERSION2(Subcooling(i + 1, 0))) Then
                F_SUB(0) = DECIMAL_CONVERSION2(Subcooling(i, Index_col(0)))
                F_SUB(1) = DECIMAL_CONVERSION2(Subcooling(i + 1, Index_col(0)))
                F_SUB(2) = F_SUB(0) + ((F_SUB(1) - F_SUB(0)) * ((SC_user - DECIMAL_CONVERSION2(Subcooling(i, 0))) / (DECIMAL_CONVERSION2(Subcooling(i + 1, 0)) - DECIMAL_CONVERSION2(Subcooling(i, 0)))))
                i = linee(1) - 1
            End If
        Next

        'fill the pressure drop factor
        For k = 3 To colonna(2) - 1
            If (Tevap >= CDbl(Pressure_drop(0, k)) And Tevap < CDbl(Pressure_drop(0, k + 1))) Then
                Index_col(0) = k
                Index_col(1) = k + 1
            End If
        Next
        For i = 0 To linee(2) - 1
            If (Pressure_drop(i, 0) = REF_POINTS.fluid And Pressure_drop(i, 1) = RFKA_range(0)) Then
                If TCO_kw_user >= DECIMAL_CONVERSION2(Pressure_drop(i, 2)) And TCO_kw_user < DECIMAL_CONVERSION2(Pressure_drop(i + 1, 2)) Then
                    DP(0) = DECIMAL_CONVERSION2(Pressure_drop(i, Index_col(0)))
                    DP(1) = DECIMAL_CONVERSION2(Pressure_drop(i, Index_col(1)))
                    DP(2) = DP(0) + ((DP(1) - DP(0)) * ((Tevap - DECIMAL_CONVERSION2(Pressure_drop(0, Index_col(0)))) / _
                          (DECIMAL_CONVERSION2(Pressure_drop(0, Index_col(1))) - DECIMAL_CONVERSION2(Pressure_drop(0, Index_col(0))))))

                    DP(3) = DECIMAL_CONVERSION2(Pressure_drop(i + 1, Index_col(0)))
                    DP(4) = DECIMAL_CONVERSION2(Pressure_drop(i + 1, Index_col(1)))
                    DP(5) = DP(3) + ((DP(4) - DP(3)) * ((Tevap - DECIMAL_CONVERSION2(Pressure_drop(0, Index_col(0)))) / _
                          (DECIMAL_CONVERSION2(Pressure_drop(0, Index_col(1))) - DECIMAL_CONVERSION2(Pressure_drop(0, Index_col(0))))))
                    DP(6) = DP(2) + ((DP(5) - DP(2)) * ((TCO_kw_user - DECIMAL_CONVERSION2(Pressure_drop(i, 2))) / _
                          (DECIMAL_CONVERSION2(Pressure_drop(i + 1, 2)) - DECIMAL_CONVERSION2(Pressure_drop(i, 2)))))
                    i = linee(2) - 1
                End If
            End If
        Next
        '
        CAP_max = capacity / (F_SUB(2) * DP(6))
        'evaluate the Tevap index
        For k = 6 To colonna(0) - 1
            If (Tevap >= CDbl(Capacity1000(0, k)) And Tevap < CDbl(Capacity1000(0, k + 1))) Then
                'collect the index and eveluate the corresponding evap index
                Index_col(0) = k  'col
                Index_col(1) = k + 1  ' col+
            End If
        Next

        'TCondition
        Tcond1000 = Tcond
        If Tcond >= Tcond_max Then Tcond1000 = Tcond_max - 0.0001
        Tres = n_step
        For i = 0 To linee(0) - 1
            If (Capacity1000(i, 3) = REF_POINTS.fluid And Capacity1000(i, 4) = RFKA_range(0)) Then
                If Tcond1000 = DECIMAL_CONVERSION2(Capacity1000(i, 5)) Then
                    Tcond_on_block = True
                End If
                If Tcond1000 >= Tcond_max Then
                    Tres = 0
                End If

                ' With 5-row blocks, the first matching row is the block start and its partner
                ' lies 5 rows further down.
                If (Tcond1000 >= DECIMAL_CONVERSION2(Capacity1000(i, 5)) And Tcond1000 < DECIMAL_CONVERSION2(Capacity1000((i + Tres), 5))) Then
                    Sub_inf(0) = Capacity1000(i, 5)
                    Sub_inf(1) = Capacity1000((i + Tres), 5)
                    For j = 0 To n_step - 1
                        Index(j, 0) = Capacity1000(i + j, 0)
                        Index(j, 1) = Capacity1000(i + j, 1)
                        Index(j, 2) = Capacity1000(i + j, 2)
                        'find the capacity for the tevap
                        TC_out3_sub(j, 0) = DECIMAL_CONVERSION(Capacity1000(i + j, Index_col(0)))
                        TC_out3_sub(j, 1) = DECIMAL_CONVERSION(Capacity1000(i + j, Index_col(1)))
                        TC_out3_sub(j, 2) = TC_out3_sub(j, 0) + (DECIMAL_CONVERSION(TC_out3_sub(j, 1)) - DECIMAL_CONVERSION(TC_out3_sub(j, 0))) * ((Tevap - DECIMAL_CONVERSION(Capacity1000(0, Index_col(0)))) / _
                            (DECIMAL_CONVERSION(Capacity1000(0, Index_col(1))) - DECIMAL_CONVERSION(Capacity1000(0, Index_col(0)))))

                        TC_out3(j, 0) = TC_out3_sub(j, 2)
                        'measured tcond
                        If Tcond_on_block = False Then
                            TC_out3_SH(j, 0) = DECIMAL_CONVERSION(Capacity1000(i + j + n_step, Index_col(0)))
                            TC_out3_SH(j, 1) = DECIMAL_CONVERSION(Capacity1000(i + j + n_step, Index_col(1)))
                            TC_out3_SH(j, 2) = TC_out3_SH(j, 0) + (TC_out3_SH(j, 1) - TC_out3_SH(j, 0)) * ((Tevap - DECIMAL_CONVERSION(Capacity1000(0, Index_col(0)))) / _
                                (DECIMAL_CONVERSION(Capacity1000(0, Index_col(1))) - DECIMAL_CONVERSION(Capacity1000(0, Index_col(0)))))
                            'find out the TC_out3 for the only measured Tcond
                            TC_out3(j, 0) = TC_out3_sub(j, 2) + (TC_out3_SH(j, 2) - TC_out3_sub(j, 2)) * ((Tcond1000 - Sub_inf(0)) / (Sub_inf(1) - Sub_inf(0)))
                        End If

                    Next
                    ' Same choice of indice as in FILLTXV_RFKA. Leaving here skips both grids and
                    ' the product filter.
                    For j = 0 To n_step - 1
                        If CAP_max < TC_out3(0, 0) Then indice = 0
                        If CAP_max > TC_out3(n_step - 1, 0) Then
                            Form4.Label16.Text = REF_POINTS.languages(51)
                            Form4.GroupBox5.Visible = True
                            Form4.Button3.Visible = False
                            Exit Sub
                        End If
                        If (CAP_max > TC_out3(j, 0) And CAP_max < TC_out3(j + 1, 0)) Then
                            indice = j + 1

                        End If
                        CAP(j) = TC_out3(j, 0) * (DP(6) * F_SUB(2))
                        output_list(j) = capacity / CAP(j) * 100
                        i = linee(0) - 1
                    Next


                End If
            End If
        Next


        Dim min_unit As String = ""
        Dim cap_unit As String = ""
        Dim cop_unit As String = ""
        'Variables for unit

        If units = languages(136) Then
            min_unit = languages(123) + " (kW)"
            cap_unit = languages(20) + " (kW)"
            cop_unit = languages(101) + " (°C)"
            x = 9
        End If
        If units = languages(137) Then
            min_unit = languages(123) + " (" + units_US + ")"
            cap_unit = languages(20) + " (" + units_US + ")"
            cop_unit = languages(101) + " (°F)"
            x = 13
        End If

        'fill output_extended
        count = 0
        For i = 0 To righe - 1
            'standardize the text for OFOD connection
            If output(i, 2) = languages(104 + lang_righe) Then output(i, 2) = languages(104)
            If output(i, 2) = languages(105 + lang_righe) Then output(i, 2) = languages(105)
            If output(i, 4) = languages(106 + lang_righe) Then output(i, 4) = languages(106)
            If output(i, 6) = languages(106 + lang_righe) Then output(i, 6) = languages(106)
            If output(i, 6) = languages(57 + lang_righe) Then output(i, 6) = languages(57)
            If output(i, 6) = languages(58 + lang_righe) Then output(i, 6) = languages(58)
            product_fluid = REF_POINTS.fluid
            ' R507 products are looked up under R404A, as in FILLTXV_RFKA.
            If REF_POINTS.fluid = "R507" Then product_fluid = "R404A"
            'select the variables 1: Technology 2: min_range 3: max_range
            If Form4.ComboBox3.SelectedItem = output(i, 6) And Form4.ComboBox4.SelectedItem = output(i, 2) And output(i, 1) = product_fluid And output(i, 11) = RFKA_range(0) And output(i, 12) = RFKA_range(1) Then
                For k = 0 To cmax - 1
                    output_extended(count, k) = output(i, k)
                Next
                count = count + 1
            End If
        Next
        Form4.GroupBox5.Visible = True

        ' No product row matched. The label and the hidden Button3 are the only output, and
        ' DataGridView2 is never filled.
        If output_extended(0, 1) = "" Then
            Form4.Label16.Text = REF_POINTS.languages(51)
            Form4.Button3.Visible = False
            Exit Sub
        End If
        Form4.Label16.Text = output_extended(0, 0) + "-" + Index(indice, 0)

        Dim range_unit As String = ""
        Dim od_unit As String = ""
        Dim ED_unit As String = ""


        If Form4.ComboBox3.SelectedItem = languages(106) Then range_unit = languages(109) + " (inch)"
        If Form4.ComboBox3.SelectedItem = languages(57) Then range_unit = languages(109) + " (mm)"
        If Form4.ComboBox3.SelectedItem = languages(58) Then range_unit = languages(109) + " (inch)"

        If Form4.ComboBox3.SelectedItem = languages(106) Then od_unit = languages(111) + " (inch)"
        If Form4.ComboBox3.SelectedItem = languages(57) Then od_unit = languages(111) + " (mm)"
        If Form4.ComboBox3.SelectedItem = languages(58) Then od_unit = languages(111) + " (inch)"

        If Form4.ComboBox3.SelectedItem = languages(106) Then ED_unit = languages(113) + " (inch)"
        If Form4.ComboBox3.SelectedItem = languages(57) Then ED_unit = languages(113) + " (mm)"
        If Form4.ComboBox3.SelectedItem = languages(58) Then ED_unit = languages(113) + " (inch)"


        If Form4.ComboBox4.SelectedItem = languages(104) Then
            Form4.DataGridView1.ColumnCount = 10
            Form4.DataGridView1.Columns(0).HeaderText = languages(75)
            Form4.DataGridView1.Columns(1).HeaderText = languages(76)
            Form4.DataGridView1.Columns(2).HeaderText = languages(165)
            Form4.DataGridView1.Columns(3).HeaderText = cap_unit
            Form4.DataGridView1.Columns(4).HeaderText = languages(99)
            Form4.DataGridView1.Columns(5).HeaderText = cop_unit
            Form4.DataGridView1.Columns(6).HeaderText = languages(108)
            Form4.DataGridView1.Columns(7).HeaderText = range_unit
            Form4.DataGridView1.Columns(8).HeaderText = languages(110)
            Form4.DataGridView1.Columns(9).HeaderText = od_unit
            Form4.DataGridView1.Columns(0).Width = 100
            Form4.DataGridView1.Columns(1).Width = 80
            Form4.DataGridView1.Columns(2).Width = 80
            Form4.DataGridView1.Columns(5).Width = 100
            Form4.DataGridView1.Columns(6).Width = 100
            Form4.DataGridView1.ClearSelection()
            For j = 0 To count - 1

                If output_extended(j, 8) = languages(154 + lang_righe) Then output_extended(j, 8) = languages(154)
                If output_extended(j, 9) = languages(67 + lang_righe) Then output_extended(j, 9) = languages(67)
                If output_extended(j, 9) = languages(68 + lang_righe) Then output_extended(j, 9) = languages(68)

                ' Column(1) is overwritten on every row, so after the loop it holds the last
                ' listed product's code.
                Column(0) = output_extended(j, 0) + "-" + Index(indice, 0)
                Column(1) = output_extended(j, 0)
                Form4.DataGridView1.Rows.Add(Column(0), _
                                             output_extended(j, 8), _
                                             Index(indice, 0), _
                                             METRICTOINCH(ROUND_KW(CAP(indice)), 0), _
                                             FormatNumber(output_list(indice), 1), _
                                             output_extended(j, x), _
                                             output_extended(j, 4), _
                                             output_extended(j, 5), _
                                             output_extended(j, 6), _
                                             output_extended(j, 7))
                Form4.DataGridView1.Rows.Item(j).ReadOnly = True

            Next
        End If
        If Form4.ComboBox4.SelectedItem = languages(105) Then
            Form4.DataGridView1.ColumnCount = 12
            Form4.DataGridView1.Columns(0).HeaderText = languages(75)
            Form4.DataGridView1.Columns(1).HeaderText = languages(76)
            Form4.DataGridView1.Columns(2).HeaderText = languages(165)
            Form4.DataGridView1.Columns(3).HeaderText = cap_unit
            Form4.DataGridView1.Columns(4).HeaderText = languages(99)
            Form4.DataGridView1.Columns(5).HeaderText = cop_unit
            Form4.DataGridView1.Columns(6).HeaderText = languages(108)
            Form4.DataGridView1.Columns(7).HeaderText = range_unit
            Form4.DataGridView1.Columns(8).HeaderText = languages(110)
            Form4.DataGridView1.Columns(9).HeaderText = od_unit
            Form4.DataGridView1.Columns(10).HeaderText = languages(112)
            Form4.DataGridView1.Columns(11).HeaderText = ED_unit
            Form4.DataGridView1.Columns(0).Width = 100
            Form4.DataGridView1.Columns(1).Width = 80
            Form4.DataGridView1.Columns(2).Width = 80
            Form4.DataGridView1.Columns(5).Width = 100
            Form4.DataGridView1.Columns(6).Width = 100
            Form4.DataGridView1.ClearSelection()
            For j = 0 To count - 1
                If output_extended(j, 8) = languages(154 + lang_righe) Then output_extended(j, 8) = languages(154)
                If output_extended(j, 9) = languages(67 + lang_righe) Then output_extended(j, 9) = languages(67)
                If output_extended(j, 9) = languages(68 + lang_righe) Then output_extended(j, 9) = languages(68)
                Column(0) = output_extended(j, 0) + "-" + Index(indice, 0)
                Column(1) = output_extended(j, 0)

                ' Same column order as the 12-column RFKA layout, but column 0 carries the product
                ' code joined to the chosen size.
                Form4.DataGridView1.Rows.Add(Column(0), _
                                             output_extended(j, 8), _
                                             Index(indice, 0), _
                                             METRICTOINCH(ROUND_KW(CAP(indice)), 0), _
                                             FormatNumber(output_list(indice), 1), _
                                             output_extended(j, x), _
                                             output_extended(j, 4), _
                                             output_extended(j, 5), _
                                             output_extended(j, 6), _
                                             output_extended(j, 7), _
                                             output_extended(j, 6), _
                                             output_extended(j, 3)) 'ED
                Form4.DataGridView1.Rows.Item(j).ReadOnly = True

            Next
        End If
        '-------------------------------------------------------------------------------------------------------------
        'fill the DatagridView2
        '-------------------------------------------------------------------------------------------------------------
        Form4.DataGridView2.ColumnCount = 5
        ' DataGridView2 is filled after DataGridView1 here, so Column(1) already holds a product
        ' code when the size rows are built.
        Form4.DataGridView2.Columns(0).HeaderText = languages(165)
        Form4.DataGridView2.Columns(1).HeaderText = min_unit
        Form4.DataGridView2.Columns(2).HeaderText = languages(99)
        Form4.DataGridView2.Columns(3).HeaderText = languages(75)
        Form4.DataGridView2.Columns(4).HeaderText = languages(76)
        Form4.DataGridView2.Columns(3).Width = 150
        Form4.DataGridView2.Columns(4).Width = 150
        Form4.DataGridView2.ClearSelection()


        For j = 0 To n_step - 1
            ' Each size row shows the last listed product's code joined to that size with "-".
            Column(2) = Column(1) + "-" + Index(j, 0)
            Form4.DataGridView2.Rows.Add(Index(j, 0), _
                                         METRICTOINCH(ROUND_KW(CAP(j)), 0), _
                                         FormatNumber(output_list(j), 1), _
                                         Column(2), _
                                         Index(j, 2))
            Form4.DataGridView2.Rows.Item(j).ReadOnly = True
        Next
        ' Highlights the chosen size. This is reached only after at least one product row matched,
        ' since the branch above leaves otherwise.
        Form4.DataGridView2.Rows.Item(indice).Selected = True


    End Sub
End Module
