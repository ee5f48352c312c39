''' <summary>
''' Builds a valve selection table. It unpacks the flat product list into a row-by-column grid and,
''' for each product, computes a valve pressure drop from its Kv and a temperature difference across
''' that drop. It keeps the products that match the two combo-box choices and lists them in
''' DataGridView1 under unit-dependent headers. FINDTHEBEST receives the kept Kv values with the
''' target KVS, and indice is then moved past rows whose drop exceeds 1.2 times DP_suggested. Each
''' kept row is also checked against limits in its columns 9 to 11, and any failure adds a warning
''' column.
''' </summary>
Module Module3
    Sub FILLBALLVALVE()
        Dim i, j As Integer
        Dim alfa1, alfa2 As Double

        Dim Pcond As Double
        Dim act_ind As Integer

        '6================MODIFICATION:

        Dim DATI_RIGA(100, 100), DATA_VALVE(100, 100) As String

        Dim conformita(100) As String

        Dim cmp_units(10) As String

        Dim DT_output(100), DP_output(100) As String
        Dim DP2(100), cmp_deltaT(100) As Double

        Dim DT2(100), ValveDP_FULL(100), KV2(100) As Double
        Dim found_flag As Integer
        '==================================================================================================
        For i = 0 To cmax - 1
            For j = 0 To righe - 1
                DATA_VALVE(j, i) = dataproducts(j + i * righe)
            Next j
        Next i
        Dim temp_calculation As Integer
        ' The checks run in order and the last checked box wins: with CheckBox1 and CheckBox4 both
        ' checked, the result is 3. With none checked, the Integer default 0 stays.
        If Selection.CheckBox1.Checked = True Then
            temp_calculation = 6
        End If
        If Selection.CheckBox3.Checked = True Then
            temp_calculation = 0
        End If
        If Selection.CheckBox4.Checked = True Then
            temp_calculation = 3
        End If

        For i = 0 To righe - 1
            '================================================================================================================================================================================================================
            '6 COMMENT: IN QUESTA PARTE DI ROUTINE E' STATA REINTRODOTTA LA CORREZIONE DEL DELTAP PER LA DIFFERENZ DI DENSITA'.
            '================================================================================================================================================================================================================


            KV(i) = DECIMAL_CONVERSION2(DATA_VALVE(i, 7)) 'DEL Kv
            ' The valve drop for this product comes from its own Kv (column 7) and the
            ' Fluid_Points row picked by temp_calculation, so a different checkbox changes every
            ' drop and temperature difference below.
            ValveDP_FULL(i) = DP_VALVE(capacity, Fluid_Points(0, 3), Fluid_Points(9, 3), KV(i), Fluid_Points(temp_calculation, 2))
            ' The temperature difference is computed only while the selected pressure stays
            ' positive after the drop. Otherwise 1000 is stored as a marker that the table later
            ' replaces with the languages(54) text.
            If Fluid_Points(temp_calculation, 1) - ValveDP_FULL(i) > 0 Then
                alfa1 = (-273.15 + 100 * DT_VALVE(Fluid_Points(temp_calculation, 1)))
                alfa2 = (-273.15 + 100 * DT_VALVE(Fluid_Points(temp_calculation, 1) - ValveDP_FULL(i)))
                cmp_deltaT(i) = alfa1 - alfa2
            Else
                cmp_deltaT(i) = 1000
            End If
            '================================================================================================================================================================================================================
        Next i

        act_ind = 0
        found_flag = 0
        For i = 0 To righe - 1
            ' Cells holding a text at offset lang_righe are rewritten to the entry without the
            ' offset, so the combo-box comparisons below see a single form of each value.
            If DATA_VALVE(i, 2) = languages(58 + lang_righe) Then 'COMPLETELY ACCORDANCE AMONG ENGLISH AND FOREIGN LANGUAGE
                DATA_VALVE(i, 2) = languages(58)
            End If

            If DATA_VALVE(i, 3) = languages(57 + lang_righe) Then 'COMPLETELY ACCORDANCE AMONG ENGLISH AND FOREIGN LANGUAGE
                DATA_VALVE(i, 3) = languages(57)
            End If
            If DATA_VALVE(i, 4) = languages(67 + lang_righe) Then 'COMPLETELY ACCORDANCE AMONG ENGLISH AND FOREIGN LANGUAGE
                DATA_VALVE(i, 4) = languages(67)
            End If
            If DATA_VALVE(i, 4) = languages(68 + lang_righe) Then 'COMPLETELY ACCORDANCE AMONG ENGLISH AND FOREIGN LANGUAGE
                DATA_VALVE(i, 4) = languages(68)
            End If
            ' A row can satisfy both this test (column 2) and the next one (column 3), and is then
            ' copied twice. act_ind counts the copies and indexes DP2, DT2, KV2 and DATI_RIGA
            ' together.
            If Selection.ComboBox3.SelectedItem = DATA_VALVE(i, 4) And Selection.ComboBox4.SelectedItem = DATA_VALVE(i, 2) Then
                found_flag = 2
                DP2(act_ind) = ValveDP_FULL(i)
                DT2(act_ind) = cmp_deltaT(i)
                KV2(act_ind) = KV(i)

                For j = 0 To cmax - 1
                    DATI_RIGA(act_ind, j) = DATA_VALVE(i, j)
                Next j

                act_ind = act_ind + 1

            End If

            ' found_flag keeps the value from the last match of either test, and it picks the size
            ' column for every table row: 2 gives column 5 and 3 gives column 6.
            If Selection.ComboBox3.SelectedItem = DATA_VALVE(i, 4) And Selection.ComboBox4.SelectedItem = DATA_VALVE(i, 3) Then
                found_flag = 3
                DP2(act_ind) = ValveDP_FULL(i)
                DT2(act_ind) = cmp_deltaT(i)
                KV2(act_ind) = KV(i)

                For j = 0 To cmax - 1
                    DATI_RIGA(act_ind, j) = DATA_VALVE(i, j)
                Next j

                act_ind = act_ind + 1

            End If


        Next i


        '===================================================================================================================================================================
        KVS = KV_FORMULA(capacity, Fluid_Points(0, 3), Fluid_Points(9, 3), DP_suggested, Fluid_Points(temp_calculation, 2))
        '6==============================================================================================================================

        FINDTHEBEST(act_ind - 1, KVS, KV2)
        ' Label16 gets the row at indice right after FINDTHEBEST, but the block at the end may
        ' overwrite it once indice is advanced.
        Selection.GroupBox5.Visible = True
        Selection.Label16.Text = DATI_RIGA(indice, 0)
        '============================================================================

        Dim OPD As Double
        ' OPD is the difference between two Fluid_Points pressures, and Pcond is the first of
        ' them.
        OPD = Fluid_Points(3, 1) - Fluid_Points(2, 1)
        Pcond = Fluid_Points(3, 1)
        Dim warning As Boolean = False

        Dim colonne As Integer = 7


        For j = 0 To act_ind - 1

            ' "-" means no limit failed. Later checks overwrite earlier ones, so a row failing
            ' both an OPD limit and the MOP check shows only "P cond. > MOP".
            conformita(j) = "-"

            ' Limits are multiplied by 10 before comparing. For example, a column-10 value of 0.5
            ' becomes 5, so an OPD of 4 is flagged.
            If OPD < 10 * DECIMAL_CONVERSION2(DATI_RIGA(j, 10)) Then
                conformita(j) = "OPD < Min. OPD"
            End If

            If OPD > 10 * DECIMAL_CONVERSION2(DATI_RIGA(j, 11)) Then
                conformita(j) = "OPD > Max. OPD"
            End If

            If Pcond > 10 * DECIMAL_CONVERSION2(DATI_RIGA(j, 9)) Then
                conformita(j) = "P cond. > MOP"
            End If

            ' One failing row is enough to switch the whole table to eight columns and fill the
            ' extra column for every row.
            If conformita(j) <> "-" Then

                warning = True
                colonne = 8

            End If

        Next j

        Dim str_kvcvkv As String = "" 'variabile usata per verificare lingua
        ' If units matches neither entry, the Kv header and the DP/DT headers stay empty.
        If units = languages(136) Then
            str_kvcvkv = "Kv (m3/h)"
            cmp_units(1) = "DP (bar)"
            cmp_units(2) = "DT (°C)"
        End If

        If units = languages(137) Then
            str_kvcvkv = "Cv (gpm)"
            cmp_units(1) = "DP (psi)"
            cmp_units(2) = "DT (°F)"
        End If

        cmp_units(3) = ""

        ' The size-column header unit follows the ComboBox4 choice and stays empty for any other
        ' choice.
        If Selection.ComboBox4.SelectedItem = languages(56) Then cmp_units(3) = languages(152) + " (inch)"
        If Selection.ComboBox4.SelectedItem = languages(57) Then cmp_units(3) = languages(152) + " (mm)"
        If Selection.ComboBox4.SelectedItem = languages(58) Then cmp_units(3) = languages(152) + " (inch)"


        '***********************************************************************************************************************
        '**************************************TABLE CREATION ******************************************************************
        '***********************************************************************************************************************

        Selection.DataGridView1.ColumnCount = colonne
        ' Column order here must match the order of values in the Rows.Add arrays below.
        Selection.DataGridView1.Columns(0).HeaderText = languages(75)
        Selection.DataGridView1.Columns(1).HeaderText = languages(76)
        Selection.DataGridView1.Columns(2).HeaderText = cmp_units(3)
        Selection.DataGridView1.Columns(3).HeaderText = str_kvcvkv
        Selection.DataGridView1.Columns(4).HeaderText = cmp_units(1)
        Selection.DataGridView1.Columns(5).HeaderText = cmp_units(2)
        Selection.DataGridView1.Columns(6).HeaderText = languages(153)

        If warning = True Then
            Selection.DataGridView1.Columns(7).HeaderText = languages(119)
            Selection.DataGridView1.Columns(7).Width = 140



        End If

        Selection.DataGridView1.Columns(0).Width = 150

        For j = 0 To act_ind - 1


            '==========================================================================================================================
            DT_output(j) = FormatNumber(METRICTOINCH(DT2(j), 3), 2)
            ' Both values pass through METRICTOINCH and are then rounded to 2 decimals for
            ' display.
            DP_output(j) = FormatNumber(METRICTOINCH(DP2(j), 4), 2)

            ' 1000 is the marker from the first loop, not a real temperature difference.
            If DT2(j) = 1000 Then
                DT_output(j) = languages(54)

            End If

            ' When the temperature cell holds the languages(54) text, the pressure cell shows the
            ' same text.
            If DT_output(j) = languages(54) Then
                DP_output(j) = DT_output(j)

            End If

            If warning = False Then

                ' KV2 is converted at display time, while DP2 and DT2 were already formatted into
                ' strings.
                Selection.DataGridView1.Rows.Add(New Object() {DATI_RIGA(j, 0), DATI_RIGA(j, 1), DATI_RIGA(j, found_flag + 3), METRICTOINCH(KV2(j), 5), DP_output(j), DT_output(j), DATI_RIGA(j, 8)})

            End If

            If warning = True Then

                Selection.DataGridView1.Rows.Add(New Object() {DATI_RIGA(j, 0), DATI_RIGA(j, 1), DATI_RIGA(j, found_flag + 3), METRICTOINCH(KV2(j), 5), DP_output(j), DT_output(j), DATI_RIGA(j, 8), conformita(j)})

            End If
            Selection.DataGridView1.Rows(j).ReadOnly = True

        Next j

        Selection.DataGridView1.ClearSelection()

        ' Starting from indice as left by FINDTHEBEST, rows are skipped while their drop exceeds
        ' the limit. For example, with DP_suggested = 0.5, a drop of 0.7 is skipped because it is
        ' above 0.6.
        While DP2(indice) > 1.2 * DP_suggested
            indice = indice + 1
        End While




        ' Cells past the filled rows are Nothing, which VB's string "=" treats as equal to "", so
        ' this branch also covers running past the kept products.
        If DATI_RIGA(indice, 0) = "" Then
            Selection.Label16.Text = languages(51) ' "Non ci sono prodotti adeguati"
            Selection.Button3.Visible = False
        Else

            ' A row that passed the drop test but failed a limit check is reported with its reason
            ' rather than selected.
            If conformita(indice) <> "-" Then
                Selection.Label16.Text = languages(51) + ": " + conformita(indice) ' "Non ci sono prodotti adeguati"
                Selection.Button3.Visible = False
            Else

                Selection.Label16.Text = DATI_RIGA(indice, 0)
                ' Grid rows were added in DATI_RIGA order, so indice addresses the same product in
                ' both.
                Selection.DataGridView1.Rows(indice).Selected = True
            End If

        End If


    End Sub

End Module
