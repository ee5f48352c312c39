''' <summary>
''' Builds the sight-glass table on Form7 from the flat product catalogue. Rows whose size in the
''' column chosen by ComboBox4 matches the selection are packed into ASPETTO. Liquid and gas
''' velocity limits come from per-refrigerant values at 25 and 40, interpolated with Fluid_Points(6,
''' 0). The condensing pressure is checked against each row's limit to decide whether a notes column
''' is added, and rows are written read-only with the two limit columns coloured.
''' </summary>
Module Module9

    Public Sub FILLSIGHTGLASS()

        Dim Pcond, velocita_liquido As Double
        Dim OPD, delta_gas As Double
        Dim cont2 As Integer
        Dim ASPETTO(100, 100) As String
        Dim ASPETTO1(100) As String
        Dim limite_liquido(50) As String
        Dim limite_gas(50) As String
        Dim check_error(100) As String
        Dim colonna As Integer
        Dim NC As Integer
        Dim delta_liquido As Double
        Dim TITLE As String
        Dim warning As Boolean
        Dim velocita_gas As Double
        Dim velocita_liquido2 As Double
        Dim velocita_gas2 As Double

        ' Same column-by-column copy as the check-valve table: entry i + w * righe becomes row i
        ' of column w.
        For w = 0 To cmax - 1
            For i = 0 To righe - 1
                output(i, w) = dataproducts(i + w * righe)
            Next i
        Next w

        ' The three unit choices map to catalogue columns 4, 3 and 2; if the selection matches
        ' none, colonna stays 0 and rows are matched on column 0.
        If Form7.ComboBox4.SelectedItem = languages(56) Then colonna = 4 ' grandezza 4 pollici
        If Form7.ComboBox4.SelectedItem = languages(57) Then colonna = 3 ' grandezza 3 mm
        If Form7.ComboBox4.SelectedItem = languages(58) Then colonna = 2 ' grandezza 2 inch


        For i = 0 To righe - 1

            ' Translated cells (index + lang_righe) are put back to the base-language text so they
            ' compare equal to the ComboBox4 selection.
            If output(i, 4) = languages(56 + lang_righe) Then output(i, 4) = languages(56)
            If output(i, 3) = languages(57 + lang_righe) Then output(i, 3) = languages(57)
            If output(i, 2) = languages(58 + lang_righe) Then output(i, 2) = languages(58)


            ' Matching rows are packed into ASPETTO from index 0, and cont2 counts them.
            If output(i, colonna) = Form7.ComboBox4.SelectedItem Then
                For w = 0 To cmax - 1
                    ASPETTO(cont2, w) = output(i, w)
                Next w
                cont2 += 1
            End If

        Next i
        ' Each refrigerant has a liquid and gas velocity at 25 (first pair) and at 40 (second
        ' pair); R407C and R410A use equal pairs, so their limits do not move with temperature.
        ' Any other fluid leaves all four at 0, giving limits of 0.
        If fluid = "R22" Then
            velocita_liquido = 30
            velocita_gas = 90
            velocita_liquido2 = 45
            velocita_gas2 = 130
        End If
        If fluid = "R134a" Then
            velocita_liquido = 50
            velocita_gas = 200
            velocita_liquido2 = 80
            velocita_gas2 = 225
        End If
        If fluid = "R404A" Or fluid = "R507" Then
            velocita_liquido = 15
            velocita_gas = 90
            velocita_liquido2 = 30
            velocita_gas2 = 140
        End If
        If fluid = "R407C" Then
            velocita_liquido = 120
            velocita_gas = 280
            velocita_liquido2 = 120
            velocita_gas2 = 280
        End If
        If fluid = "R410A" Then
            velocita_liquido = 75
            velocita_gas = 150
            velocita_liquido2 = 75
            velocita_gas2 = 150
        End If

        ' Nothing inside depends on i, so every slot gets the same pair of limits. The arrays are
        ' String, so each result is stored as text and parsed back by FormatNumber below.
        For i = 0 To cont2 + 1
            ' Linear between 25 and 40 of Fluid_Points(6, 0): velocita_liquido at 25,
            ' velocita_liquido2 at 40, extrapolated outside. For R134a at 31: 0.4 * (80 - 50) + 50
            ' = 62, gas 0.4 * (225 - 200) + 200 = 210.
            delta_liquido = (Fluid_Points(6, 0) - 25) / 15
            delta_liquido *= velocita_liquido2 - velocita_liquido
            limite_liquido(i) = delta_liquido + velocita_liquido
            delta_gas = (Fluid_Points(6, 0) - 25) / 15
            delta_gas *= velocita_gas2 - velocita_gas
            limite_gas(i) = delta_gas + velocita_gas
        Next i
        TITLE = ""
        If Form7.ComboBox4.SelectedItem = languages(56) Then TITLE = languages(152) + " SAE (inch)"
        If Form7.ComboBox4.SelectedItem = languages(57) Then TITLE = languages(152) + " (mm)"
        If Form7.ComboBox4.SelectedItem = languages(58) Then TITLE = languages(152) + " (inch)"
        OPD = Fluid_Points(3, 1) - Fluid_Points(2, 1)
        Pcond = Fluid_Points(3, 1)
        warning = False
        NC = 7

        ' Pcond, taken from Fluid_Points(3, 1), is checked against column 9 multiplied by 10; any
        ' failure adds the notes column by raising the count from 7 to 8.
        For i = 0 To cont2 - 1
            check_error(i) = "-"
            If Pcond > 10 * DECIMAL_CONVERSION2(ASPETTO(i, 9)) Then check_error(i) = "P cond. > MOP"
            If check_error(i) <> "-" Then
                warning = True
                NC = 8
            End If
        Next i
        Form7.DataGridView1.ColumnCount = NC

        With Form7.DataGridView1
            .Columns(0).HeaderText = languages(75) 'componente
            .Columns(1).HeaderText = languages(76) 'aspetto
            .Columns(2).HeaderText = languages(77) 'grandezza
            .Columns(3).HeaderText = TITLE
            .Columns(4).HeaderText = languages(96) 'liquid velocity
            .Columns(5).HeaderText = languages(97) 'gas velocity
            .Columns(6).HeaderText = languages(153) 'selezionato
            If warning = True Then
                .Columns(7).HeaderText = languages(119) 'NOTE
                .Columns(7).Width = 140
            End If
            .Columns(0).Width = 100
            .Columns(4).Width = 140
            .Columns(5).Width = 140
        End With

        For i = 0 To cont2 - 1

            ' Limits are rounded to whole numbers and prefixed, so 62 becomes "< 62" for liquid
            ' and 210 becomes "> 210" for gas.
            limite_liquido(i) = "< " & FormatNumber(limite_liquido(i), 0)
            limite_gas(i) = "> " & FormatNumber(limite_gas(i), 0)
            If warning = False Then

                ' The size shown comes from column colonna + 3, for example 4 becomes 7.
                Form7.DataGridView1.Rows.Add(ASPETTO(i, 0), ASPETTO(i, 1), ASPETTO(i, colonna), ASPETTO(i, colonna + 3), limite_liquido(i), limite_gas(i), ASPETTO(i, 8))

            End If
            If warning = True Then

                ' With warnings on, every row fills the eighth column, showing "-" when its own
                ' check passed.
                Form7.DataGridView1.Rows.Add(ASPETTO(i, 0), ASPETTO(i, 1), ASPETTO(i, colonna), ASPETTO(i, colonna + 3), limite_liquido(i), limite_gas(i), ASPETTO(i, 8), check_error(i))

            End If
            Form7.DataGridView1.Rows(i).ReadOnly = True
            ' The liquid limit column is shaded light green and the gas limit column yellow on
            ' every row.
            Form7.DataGridView1.Item(4, i).Style.BackColor = Color.LightGreen
            Form7.DataGridView1.Item(5, i).Style.BackColor = Color.Yellow
        Next

        Form7.DataGridView1.ClearSelection()

    End Sub

End Module
