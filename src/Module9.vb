Module Module9

    ''' <summary>
    ''' Lists the sight glasses whose connection size matches the ComboBox4 choice in
    ''' Form7.DataGridView1. Liquid and gas velocity limits are interpolated from Fluid_Points(6,
    ''' 0).
    ''' </summary>
    Public Sub FILLSIGHTGLASS()

        Dim POVD, RGD As Double
        Dim massimo, massimo2 As Double
        Dim contrj As Integer
        Dim ASPETTO(100, 100) As String
        Dim ASPETTO1(100) As String
        Dim ASPETTO2(50) As String
        Dim ASPETTO3(50) As String
        Dim ASPETTO4(100) As String
        Dim riga As Integer
        Dim cont As Integer
        Dim dammi As Double
        Dim TITLE As String
        Dim ABC As Boolean
        Dim velocita_gas As Double
        Dim velocita_gas2 As Double
        Dim velocita_gas3 As Double

        ' dataproducts is flat, one column after another. Element (i, w) sits at i + w * righe, so
        ' with righe = 10, (2, 1) is index 12.
        For w = 0 To cmax - 1
            For i = 0 To righe - 1
                output(i, w) = dataproducts(i + w * righe)
            Next i
        Next w

        If Form7.ComboBox4.SelectedItem = languages(56) Then riga = 4 ' grandezza 4 pollici
        If Form7.ComboBox4.SelectedItem = languages(57) Then riga = 3 ' grandezza 3 mm
        If Form7.ComboBox4.SelectedItem = languages(58) Then riga = 2 ' grandezza 2 inch


        For i = 0 To righe - 1

            ' Translated entries are mapped back to the base-language text so they compare equal
            ' to the ComboBox4 item in any language.
            If output(i, 4) = languages(56 + lang_righe) Then output(i, 4) = languages(56)
            If output(i, 3) = languages(57 + lang_righe) Then output(i, 3) = languages(57)
            If output(i, 2) = languages(58 + lang_righe) Then output(i, 2) = languages(58)


            ' Matching rows are packed into ASPETTO from index 0, and contrj counts them.
            If output(i, riga) = Form7.ComboBox4.SelectedItem Then
                For w = 0 To cmax - 1
                    ASPETTO(contrj, w) = output(i, w)
                Next w
                contrj += 1
            End If

        Next i
        ' Any fluid not listed leaves all four values at 0, so both limits show as 0.
        If fluid = "R22" Then
            RGD = 30
            velocita_gas = 90
            velocita_gas2 = 45
            velocita_gas3 = 130
        End If
        If fluid = "R134a" Then
            RGD = 50
            velocita_gas = 200
            velocita_gas2 = 80
            velocita_gas3 = 225
        End If
        If fluid = "R404A" Or fluid = "R507" Then
            RGD = 15
            velocita_gas = 90
            velocita_gas2 = 30
            velocita_gas3 = 140
        End If
        If fluid = "R407C" Then
            RGD = 120
            velocita_gas = 280
            velocita_gas2 = 120
            velocita_gas3 = 280
        End If
        If fluid = "R410A" Then
            RGD = 75
            velocita_gas = 150
            velocita_gas2 = 75
            velocita_gas3 = 150
        End If

        For i = 0 To contrj + 1
            ' Linear between 25 and 40 of Fluid_Points(6, 0): RGD at 25, velocita_gas2 at 40,
            ' extrapolated outside. For R134a at 31: 0.4 * (80 - 50) + 50 = 62, gas 0.4 * (225 -
            ' 200) + 200 = 210.
            dammi = (Fluid_Points(6, 0) - 25) / 15
            dammi *= velocita_gas2 - RGD
            ASPETTO2(i) = dammi + RGD
            massimo2 = (Fluid_Points(6, 0) - 25) / 15
            massimo2 *= velocita_gas3 - velocita_gas
            ASPETTO3(i) = massimo2 + velocita_gas
        Next i
        TITLE = ""
        If Form7.ComboBox4.SelectedItem = languages(56) Then TITLE = languages(152) + " SAE (inch)"
        If Form7.ComboBox4.SelectedItem = languages(57) Then TITLE = languages(152) + " (mm)"
        If Form7.ComboBox4.SelectedItem = languages(58) Then TITLE = languages(152) + " (inch)"
        massimo = Fluid_Points(3, 1) - Fluid_Points(2, 1)
        POVD = Fluid_Points(3, 1)
        ABC = False
        cont = 7

        For i = 0 To contrj - 1
            ASPETTO4(i) = "-"
            If POVD > 10 * DECIMAL_CONVERSION2(ASPETTO(i, 9)) Then ASPETTO4(i) = "P cond. > MOP"
            ' One flagged row adds the note column to the whole grid.
            If ASPETTO4(i) <> "-" Then
                ABC = True
                cont = 8
            End If
        Next i
        ' Must equal the number of values passed to Rows.Add below, 7 without notes and 8 with.
        Form7.DataGridView1.ColumnCount = cont

        With Form7.DataGridView1
            .Columns(0).HeaderText = languages(75) 'componente
            .Columns(1).HeaderText = languages(76) 'aspetto
            .Columns(2).HeaderText = languages(77) 'grandezza
            .Columns(3).HeaderText = TITLE
            .Columns(4).HeaderText = languages(96) 'liquid velocity
            .Columns(5).HeaderText = languages(97) 'gas velocity
            .Columns(6).HeaderText = languages(153) 'selezionato
            If ABC = True Then
                .Columns(7).HeaderText = languages(119) 'NOTE
                .Columns(7).Width = 140
            End If
            .Columns(0).Width = 100
            .Columns(4).Width = 140
            .Columns(5).Width = 140
        End With

        For i = 0 To contrj - 1

            ASPETTO2(i) = "< " & FormatNumber(ASPETTO2(i), 0)
            ASPETTO3(i) = "> " & FormatNumber(ASPETTO3(i), 0)
            If ABC = False Then

                ' The size shown comes from column riga + 3, for example 4 becomes 7.
                Form7.DataGridView1.Rows.Add(ASPETTO(i, 0), ASPETTO(i, 1), ASPETTO(i, riga), ASPETTO(i, riga + 3), ASPETTO2(i), ASPETTO3(i), ASPETTO(i, 8))

            End If
            If ABC = True Then

                Form7.DataGridView1.Rows.Add(ASPETTO(i, 0), ASPETTO(i, 1), ASPETTO(i, riga), ASPETTO(i, riga + 3), ASPETTO2(i), ASPETTO3(i), ASPETTO(i, 8), ASPETTO4(i))

            End If
            Form7.DataGridView1.Rows(i).ReadOnly = True
            Form7.DataGridView1.Item(4, i).Style.BackColor = Color.LightGreen
            Form7.DataGridView1.Item(5, i).Style.BackColor = Color.Yellow
        Next

        ' Leaves no row highlighted after filling.
        Form7.DataGridView1.ClearSelection()

    End Sub

End Module
