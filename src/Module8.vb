' Filters the valve test rows held in shared arrays and shows the survivors in a grid on Form6.
' FILLFILTER reshapes dataproducts into output, picks fluid constants and column indexes, turns
' each row's measured value into a mass flow and a predicted pressure drop, and keeps rows that
' fall inside the tolerance band and match the ComboBox4 choice. For the kept rows it interpolates
' a value, flags limit breaches and sets unit labels, then calls FILTEROUTPUTCOLUMNS before
' FILTEROUTPUTDATA. Both read the counters and text arrays that FILLFILTER sets. FILTERFAMILY
' rewrites family earlier and leaves family_aux as "FILTER".
Option Explicit On

Module Module8

    'This module filters the refrigerants data stored within the REF_POINTS module.
    'First, only data related to the selected refrigerant (fluid input) is kept, then cut-off information related to other filters, and finally valve data is reported in the
    'valid DAQ valve units.


    Public warning As Boolean
    ''' <summary>
    ''' bb is the number of kept rows and the count of valid entries in output2, output6, output7,
    ''' output8 and check_error. NC is the grid column count. coeff_1 divides column 4 on output: 1
    ''' for metric units, 16 for imperial, and it stays 0 if units matches neither.
    ''' </summary>
    Public NC, bb, coeff_1 As Integer
    Public text_aux(0 To 20) As String
    Public output_data_aux(0 To 20) As String
    Public check_error(0 To 100) As String
    ''' <summary>
    ''' Kept rows copied from output, one row per kept valve. Column positions match output.
    ''' </summary>
    Public output2(0 To 100, 0 To 100) As String
    Public output6(0 To 200) As String
    Public output7(0 To 200) As String
    Public output8(0 To 200) As String

    Sub FILLFILTER()
        Dim k As Integer
        Dim jj, OPD, Pcond As Double
        Dim myrow, verify, coeff_temp As Integer
        Dim i As Integer
        Dim MF_converted(0 To 200) As String
        Dim P_cond_ref, delta_T_cond As Double
        Dim output3(0 To 200), output4(0 To 200) As String


        ' dataproducts is stored column by column: entry k + i*righe is row k of column i. With
        ' righe = 50, row 7 of column 3 is entry 157.
        For i = 0 To cmax - 1
            For k = 0 To righe - 1
                output(k, i) = dataproducts(k + (i * righe))
            Next
        Next


        ' P cond diff calculation
        If fluid = "R134a" Then
            ' delta_T_cond and P_cond_ref are chosen per fluid. R404A and R507 share delta_T_cond
            ' but have different P_cond_ref.
            delta_T_cond = 0.4
        End If

        If fluid = "R404A" Or fluid = "R507" Then
            delta_T_cond = 0.53
        End If

        If fluid = "R22" Or fluid = "R407C" Then
            delta_T_cond = 0.39
        End If

        If fluid = "R410A" Then
            delta_T_cond = 0.36
        End If

        If fluid = "R134a" Then
            P_cond_ref = 1188.5
        End If


        If fluid = "R404A" Then
            P_cond_ref = 954.2
        End If

        If fluid = "R507" Then
            P_cond_ref = 1021.5
        End If

        If fluid = "R410A" Then
            P_cond_ref = 1016.4
        End If

        If fluid = "R22" Then
            P_cond_ref = 1173.2
        End If


        If fluid = "R407C" Then
            P_cond_ref = 1088.2
        End If

        'mass flow and passage area filter identification
        coeff_temp = 6

        'kind of valve filtering
        If family = "HTG" Then
            ' coeff_temp is the output column holding each row's measured value. The base is 6, or
            ' 19 for HTG with the alumina mix, and the fluid adds an offset. For example, HTG with
            ' the alumina mix and R22 gives column 21.
            If Form6.ComboBox3.SelectedItem = "100% 3A" Then
                coeff_temp = 6
            End If
            If Form6.ComboBox3.SelectedItem = "80% 3A + 20% alumina" Then
                coeff_temp = 19
            End If
        End If

        'refrigerant filtering
        If fluid = "R134a" Then
            coeff_temp = coeff_temp + 0
        End If

        If fluid = "R404A" Then
            coeff_temp = coeff_temp + 1
        End If

        If fluid = "R507" Then
            coeff_temp = coeff_temp + 1
        End If


        If fluid = "R22" Then
            coeff_temp = coeff_temp + 2
        End If


        If fluid = "R407C" Then
            coeff_temp = coeff_temp + 3
        End If

        If fluid = "R410A" Then
            coeff_temp = coeff_temp + 4
        End If

        ' Must run before the row loop, because the band test reads tolerance.
        FILTERTOLERANCE()

        bb = 0
        coeff_1 = 0

        'This code below selects only the valve data that has the correct filtered refrigerant and no cut-off issues


        For myrow = 0 To righe - 1
            ' Maps column 2 from its current-language entry (index plus lang_righe) back to the
            ' base entries languages(56) to (58). Those base entries are what ComboBox4 is tested
            ' against further down.
            If output(myrow, 2) = languages(56 + lang_righe) Then
                output(myrow, 2) = languages(56)
            End If

            If output(myrow, 2) = languages(57 + lang_righe) Then
                output(myrow, 2) = languages(57)
            End If

            If output(myrow, 2) = languages(58 + lang_righe) Then
                output(myrow, 2) = languages(58)
            End If

            ' Example for R134a with a value of 100: 100/1188.5*0.4*60 gives about 2.019. Dividing
            ' by the square root of 70/1188.5 (about 0.2427) gives MF_converted of about 8.32.
            output3(myrow) = (DECIMAL_CONVERSION2(output(myrow, coeff_temp)) / P_cond_ref * delta_T_cond) * 60

            MF_converted(myrow) = output3(myrow) / Math.Pow(70 / P_cond_ref, 0.5)


            'computation of the reference mass flow rate (flow) based on the selected working condition, the fluid and the capacity (defined in ILLUSTRATION

            flow = (capacity / (Fluid_Points(0, 3) - Fluid_Points(9, 3))) * 3600 / (Fluid_Points(6, 2))

            'computation of the suggested pressure cond (P_cond_suggested) for each filtered tested valve, starting from the reference flow, the target flow
            ' and the target pressure cond (Fluid_points)

            output4(myrow) = Fluid_Points(6, 2) / 1000 * Math.Pow(flow / MF_converted(myrow), 2)

            ' The ratio must lie strictly inside (1 - tolerance, 1 + tolerance). With tolerance
            ' 0.2 and DP_suggested 100, output4 must be above 80 and below 120. With tolerance
            ' 1000, any ratio below 1001 passes. All cmax columns of a kept row are copied.
            If ((Math.Abs(output4(myrow) / DP_suggested) < 1 + tolerance And Math.Abs(output4(myrow) / DP_suggested) > 1 - tolerance) And (output(myrow, 2) = Form6.ComboBox4.SelectedItem)) Then
                For k = 0 To cmax - 1
                    output2(bb, k) = output(myrow, k)
                    output6(bb) = output4(myrow)
                    output8(bb) = MF_converted(myrow)
                Next
                bb = bb + 1
            End If
        Next

        ' verify is the upper column of an adjacent pair (verify-1, verify). Its fluid offsets are
        ' +2, +4 and +6, unlike coeff_temp. For example, non-HTG R22 reads columns 16 and 17.
        verify = 11

        If (family = "HTG") Then

            If Form6.ComboBox3.SelectedItem = "100% 3A" Then
                verify = 11
            End If
            If Form6.ComboBox3.SelectedItem = "80% 3A + 20% alumina" Then
                verify = 24
            End If
        End If

        If fluid = "R134a" Then
            verify = verify + 0
        End If

        If fluid = "R404A" Then
            verify = verify + 2
        End If

        If fluid = "R507" Then
            verify = verify + 2
        End If

        If fluid = "R410A" Then
            verify = verify + 4
        End If

        If fluid = "R407C" Then
            verify = verify + 4
        End If

        If fluid = "R22" Then
            verify = verify + 6
        End If

        For myrow = 0 To bb - 1
        ' Linear interpolation between column verify-1 at 23.9 and column verify at 51.7, driven
        ' by Fluid_Points(6,0). For 37.8, jj is 0.5, so columns holding 2 and 4 give 3. Inputs
        ' outside 23.9 to 51.7 extrapolate.
        jj = (Fluid_Points(6, 0) - 23.9) / (51.7 - 23.9)
        jj = jj * (DECIMAL_CONVERSION2(output2(myrow, verify)) - DECIMAL_CONVERSION2(output2(myrow, verify - 1)))
        output7(myrow) = jj + DECIMAL_CONVERSION2(output2(myrow, verify - 1))

    Next

    OPD = (Fluid_Points(3, 1) - Fluid_Points(2, 1))
    Pcond = Fluid_Points(3, 1)
    ' warning is reset on each run and set if any kept row is flagged. When set, it adds one
    ' trailing grid column.
    warning = False

    For k = 0 To bb - 1
        ' Each kept row starts as "-", and any other text marks it as flagged.
        check_error(k) = "-"
            ' A row is flagged when Pcond exceeds ten times column 5. If column 5 is 28,
            ' the flag is set above 280.
            If Pcond > 10 * DECIMAL_CONVERSION2(output2(k, 5)) Then
                check_error(k) = "P cond. > MOP"
            End If

        If (check_error(k)) <> "-" Then
            warning = True
        End If
    Next


    'Unit filtering ("bar/psi" vs "kv/cv" in()

    If units = (languages(136)) Then
            ' These labels feed the grid headers, and coeff_1 scales column 4 in FILTEROUTPUTDATA.
            text_aux(0) = "Kv (m3/h)"
            text_aux(1) = "(cm3)"
            text_aux(2) = "(bar)"
            coeff_1 = 1
        End If

        If units = (languages(137)) Then
            text_aux(0) = "Cv (gpm)"
            text_aux(1) = "(inch3)"
            text_aux(2) = "(psi)"
            coeff_1 = 16
        End If

        If Form6.ComboBox4.SelectedItem = (languages(56)) Then

            ' The header for column 3 follows the ComboBox4 choice, compared against the same base
            ' entries that column 2 was mapped to.
            text_aux(3) = languages(152) + " SAE (inch)"
        End If

        If Form6.ComboBox4.SelectedItem = (languages(57)) Then

            text_aux(3) = languages(152) + " (mm)"
        End If

        If Form6.ComboBox4.SelectedItem = (languages(58)) Then

            text_aux(3) = languages(152) + " (inch)"
        End If


        If (family = "HTG") Then
            ' Only HTG sets family_aux here. Otherwise it keeps the value FILTERFAMILY left, which
            ' chooses the layout in both output routines. Columns must exist before rows are
            ' added, so the call order matters.
            family_aux = "HTG"
        End If
        FILTEROUTPUTCOLUMNS()

        FILTEROUTPUTDATA()
    End Sub


    ''' <summary>
    ''' Maps a "FILTER" family plus the ComboBox2 entry (languages 69 or 70) and the ComboBox3 mix
    ''' to one of four codes, each with cmax 19. For example, languages(70) with "100% 3A" gives
    ''' "STG_B". If nothing matches, family becomes "" and cmax is unchanged. family_aux always ends
    ''' as "FILTER".
    ''' </summary>
    Sub FILTERFAMILY()

        family_aux = ""

        If (family = "FILTER" And Form6.ComboBox2.SelectedItem = languages(69) And Form6.ComboBox3.SelectedItem = "100% 3A") Then
            family_aux = "DTG_B"
        End If

        If (family = "FILTER" And Form6.ComboBox2.SelectedItem = languages(69) And Form6.ComboBox3.SelectedItem = "80% 3A + 20% alumina") Then
            family_aux = "DTG_F"
        End If

        If (family = "FILTER" And Form6.ComboBox2.SelectedItem = languages(70) And Form6.ComboBox3.SelectedItem = "100% 3A") Then
            family_aux = "STG_B"
        End If

        If (family = "FILTER" And Form6.ComboBox2.SelectedItem = languages(70) And Form6.ComboBox3.SelectedItem = "80% 3A + 20% alumina") Then
            family_aux = "STG_F"
        End If

        If family_aux = "DTG_B" Then
            cmax = 19
        End If

        If family_aux = "DTG_F" Then
            cmax = 19
        End If

        If family_aux = "STG_B" Then
            cmax = 19
        End If

        If family_aux = "STG_F" Then
            cmax = 19
        End If


        family = family_aux
        family_aux = "FILTER"
    End Sub

    ''' <summary>
    ''' Sets the half-width of the pressure-drop band from ComboBox5. The languages(71) choice uses
    ''' 1000, which lets almost every ratio through.
    ''' </summary>
    Sub FILTERTOLERANCE()


        tolerance = ""
        If Form6.ComboBox5.SelectedItem = "+/- 10%" Then
            tolerance = 0.1
        End If

        If Form6.ComboBox5.SelectedItem = "+/- 20%" Then
            tolerance = 0.2
        End If

        If Form6.ComboBox5.SelectedItem = "+/- 50%" Then
            tolerance = 0.5
        End If

        If Form6.ComboBox5.SelectedItem = languages(71) Then
            tolerance = 1000
        End If

    End Sub


    ''' <summary>
    ''' The base layout has 8 columns, or 11 for HTG, and a flagged run adds a status column as the
    ''' last one. Headers 0 to 7 are shared, and HTG adds headers 8 to 10.
    ''' </summary>
    Sub FILTEROUTPUTCOLUMNS()

        If (family_aux = "FILTER") Then
            NC = 8
        End If

        If (family_aux = "HTG") Then
            NC = 11
        End If

        If warning = True Then
            NC = NC + 1
        End If

        If (family_aux = "FILTER") Then
            Form6.DataGridView1.ColumnCount = NC
            Form6.DataGridView1.Columns(0).HeaderText = languages(75)
            Form6.DataGridView1.Columns(1).HeaderText = languages(76)
            Form6.DataGridView1.Columns(2).HeaderText = languages(77)
            Form6.DataGridView1.Columns(3).HeaderText = text_aux(3)
            Form6.DataGridView1.Columns(4).HeaderText = languages(120) + " " + text_aux(1)
            Form6.DataGridView1.Columns(5).HeaderText = languages(91) + " " + text_aux(2)
            Form6.DataGridView1.Columns(6).HeaderText = languages(92)
            Form6.DataGridView1.Columns(7).HeaderText = text_aux(0)
        End If


        If (family = "HTG") Then
            Form6.DataGridView1.ColumnCount = NC
            Form6.DataGridView1.Columns(0).HeaderText = (languages(75))
            Form6.DataGridView1.Columns(1).HeaderText = (languages(76))
            Form6.DataGridView1.Columns(2).HeaderText = (languages(77))
            Form6.DataGridView1.Columns(3).HeaderText = (text_aux(3))
            Form6.DataGridView1.Columns(4).HeaderText = (languages(120) + " " + text_aux(1))
            Form6.DataGridView1.Columns(5).HeaderText = (languages(91) + " " + text_aux(2))
            Form6.DataGridView1.Columns(6).HeaderText = (languages(92))
            Form6.DataGridView1.Columns(7).HeaderText = (text_aux(0))
            Form6.DataGridView1.Columns(8).HeaderText = (languages(160))
            Form6.DataGridView1.Columns(9).HeaderText = (languages(161))
            Form6.DataGridView1.Columns(10).HeaderText = (languages(162))
        End If

        If warning Then
            ' The status column is always last, at index NC-1.
            Form6.DataGridView1.Columns(NC - 1).HeaderText = (languages(119))
            Form6.DataGridView1.Columns(NC - 1).Width = 140
        End If

        Form6.DataGridView1.Columns(0).Width = 100

    End Sub


    ''' <summary>
    ''' Adds bb rows whose layout matches FILTEROUTPUTCOLUMNS. The first four values are raw, and
    ''' column 4 is divided by coeff_1 and rounded to whole numbers. output6 and output8 pass
    ''' through METRICTOINCH before rounding.
    ''' </summary>
    Sub FILTEROUTPUTDATA()

        Dim coeff1 As Integer

        If (family_aux = "FILTER") Then
            Dim i As Integer
            For i = 0 To bb - 1

                output_data_aux(0) = FormatNumber(CDbl(output2(i, 4)) / coeff_1, 0)
                output_data_aux(1) = FormatNumber(METRICTOINCH(output6(i), 4), 4)
                output_data_aux(2) = FormatNumber(output7(i), 2)
                output_data_aux(3) = FormatNumber(METRICTOINCH(output8(i), 5), 2)

                If warning = False Then
                    Form6.DataGridView1.Rows.Add(output2(i, 0), output2(i, 1), output2(i, 2), output2(i, 3), output_data_aux(0), output_data_aux(1), output_data_aux(2), output_data_aux(3))
                End If

                If warning Then
                    Form6.DataGridView1.Rows.Add(output2(i, 0), output2(i, 1), output2(i, 2), output2(i, 3), output_data_aux(0), output_data_aux(1), output_data_aux(2), output_data_aux(3), check_error(i))

                End If

                ' Rows(i) refers to the row just added only when the grid starts this run with no
                ' rows.
                Form6.DataGridView1.Rows(i).ReadOnly = True


            Next
        End If

        ' coeff1 picks the HTG pair of extra columns: 34 and 35, or 36 and 37, by mix. Column 32
        ' is always shown. If neither mix is selected, coeff1 stays 0 and columns 0 and 1 are
        ' shown.
        If Form6.ComboBox3.SelectedItem = "100% 3A" Then
            coeff1 = 34
        End If

        If Form6.ComboBox3.SelectedItem = "80% 3A + 20% alumina" Then
            coeff1 = 36
        End If


        If (family_aux = "HTG") Then
            Dim i As Integer
            For i = 0 To bb - 1

                output_data_aux(0) = FormatNumber(CDbl(output2(i, 4)) / coeff_1, 0)
                output_data_aux(1) = FormatNumber(METRICTOINCH(output6(i), 4), 4)
                output_data_aux(2) = FormatNumber(output7(i), 2)
                output_data_aux(3) = FormatNumber(METRICTOINCH(output8(i), 5), 2)

                If warning = False Then
                    Form6.DataGridView1.Rows.Add(output2(i, 0), output2(i, 1), output2(i, 2), output2(i, 3), output_data_aux(0), output_data_aux(1), output_data_aux(2), output_data_aux(3), output2(i, 32), output2(i, coeff1), output2(i, coeff1 + 1))

                End If

                If warning Then
                    Form6.DataGridView1.Rows.Add(output2(i, 0), output2(i, 1), output2(i, 2), output2(i, 3), output_data_aux(0), output_data_aux(1), output_data_aux(2), output_data_aux(3), output2(i, 32), output2(i, coeff1), output2(i, coeff1 + 1), check_error(i))

                End If

                Form6.DataGridView1.Rows(i).ReadOnly = True

            Next i

        End If

        ' Leaves no row highlighted after filling.
        Form6.DataGridView1.ClearSelection()

    End Sub

End Module
