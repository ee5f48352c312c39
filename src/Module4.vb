''' <summary>
''' Fills the results grid on Form4 with one read-only row per candidate valve and highlights the
''' chosen one. It first stops with a message when the fluid condition at point 7 fails the FLASHGAS
''' test. Otherwise it unpacks the flat results array into REF_POINTS.output, calls EEV_KVS and
''' FINDTHEBEST to set REF_POINTS.indice, and flags rows whose pressures exceed their limits.
''' Headers follow the selected unit system, and a flagged chosen row replaces the label text and
''' hides Button3.
''' </summary>
Module Module4

Sub FILLEEV()
Dim i, ii As Integer

Dim EEV_Capacity(50) As Double
Dim check_error(100) As String

Dim EEV_Load(50) As Double

' The threshold sits 0.5 below the FLASHGAS result, so a value just under that result still stops
' the routine.
If REF_POINTS.Fluid_Points(7, 0) > (FLASHGAS(REF_POINTS.Fluid_Points(7, 1)) - 0.5) Then
    Form4.GroupBox5.Visible = True
    Form4.Label16.Text = REF_POINTS.languages(52)
    Exit Sub ' The fluid selected can not be throttled
End If

' dataproducts is stored column by column: with righe = 3, i = 1 and ii = 2, element 5 goes to
' output(2, 1).
For i = 0 To cmax - 1 'Print results' values into string matrix

    For ii = 0 To righe - 1
        REF_POINTS.output(ii, i) = CStr(REF_POINTS.dataproducts(ii + i * (righe)))
    Next
Next

EEV_KVS() 'EEV is selected
FINDTHEBEST(righe - 1, REF_POINTS.KVS, Kv_EEV)           'trova indice soluzione

' A load above 105 percent moves the choice to the next row. When the choice is already the last
' row, indice becomes righe, which the check below reports.
If EEV_Load_Percentage(REF_POINTS.indice) > 105 Then REF_POINTS.indice = REF_POINTS.indice + 1


If REF_POINTS.indice = righe Then
    Form4.GroupBox5.Visible = True
    Form4.Label16.Text = REF_POINTS.languages(51)
End If

Dim OPD As Double = REF_POINTS.Fluid_Points(3, 1) - REF_POINTS.Fluid_Points(2, 1) 'Difference of pressure
Dim Pcond As Double = REF_POINTS.Fluid_Points(3, 1)
Dim warning As Boolean = False
Dim num_column As Integer = 11

For ii = 0 To righe - 1
    check_error(ii) = "-"

    ' Columns 5 and 4 are scaled by 10 before comparing. When a row fails both tests, the later
    ' assignment wins, so it shows "P cond. > MOP".
    If OPD > (10 * DECIMAL_CONVERSION2(REF_POINTS.output(ii, 5))) Then
        check_error(ii) = "OPD > Max. OPD"
    End If

    If Pcond > (10 * DECIMAL_CONVERSION2(REF_POINTS.output(ii, 4))) Then
        check_error(ii) = "P cond. > MOP"
    End If

    ' One flagged row adds a twelfth column for every row. warning then picks the row layout
    ' below, which must match ColumnCount.
    If check_error(ii) <> "-" Then
        warning = True
        num_column = 12
    End If
Next

Dim unita_kv As String = ""
Dim unita_cap As String = ""
Dim unita_MOP As String = ""
Dim unita_OPD As String = ""
Dim unita_DP As String = ""

' Headers are built only when units matches one of these two strings. Otherwise they stay empty.
If REF_POINTS.units = REF_POINTS.languages(136) Then 'S.I.
    unita_kv = "Kv (m3/h)"
    unita_cap = REF_POINTS.languages(20) + " (kW)"
    unita_MOP = REF_POINTS.languages(101) + " (bar)"
    unita_OPD = REF_POINTS.languages(102) + " (bar)"
    unita_DP = REF_POINTS.languages(103) + " (bar)"
End If

If REF_POINTS.units = REF_POINTS.languages(137) Then 'U.S.A.
    unita_kv = "Cv (gpm)"
    unita_cap = REF_POINTS.languages(20) + " (" + REF_POINTS.units_US + ")"
    unita_MOP = REF_POINTS.languages(101) + " (psi)"
    unita_OPD = REF_POINTS.languages(102) + " (psi)"
    unita_DP = REF_POINTS.languages(103) + " (psi)"
End If

' Column 11 exists only when warning set the count to 12, so its header is guarded by the same
' flag.
Form4.DataGridView1.ColumnCount = num_column
Form4.DataGridView1.Columns(0).HeaderText = REF_POINTS.languages(75)
Form4.DataGridView1.Columns(1).HeaderText = REF_POINTS.languages(76)
Form4.DataGridView1.Columns(2).HeaderText = REF_POINTS.languages(98)
Form4.DataGridView1.Columns(3).HeaderText = unita_kv
Form4.DataGridView1.Columns(4).HeaderText = unita_cap
Form4.DataGridView1.Columns(5).HeaderText = REF_POINTS.languages(99)
Form4.DataGridView1.Columns(6).HeaderText = unita_MOP
Form4.DataGridView1.Columns(7).HeaderText = unita_OPD
Form4.DataGridView1.Columns(8).HeaderText = unita_DP
Form4.DataGridView1.Columns(9).HeaderText = REF_POINTS.languages(138)
Form4.DataGridView1.Columns(10).HeaderText = REF_POINTS.languages(100)

If warning Then

    Form4.DataGridView1.Columns(11).HeaderText = REF_POINTS.languages(119)
    Form4.DataGridView1.Columns(11).Width = 140

End If

For i = 0 To righe - 1

    ' Capacity is rounded to one decimal before conversion, and the load percentage is rounded to
    ' one decimal for display.
    EEV_Capacity(i) = METRICTOINCH(FormatNumber(Nominal_Capacity(i), 1), 0)
    EEV_Load(i) = FormatNumber(EEV_Load_Percentage(i), 1)

    If warning = False Then

        ' The pressure columns are scaled by 10, converted to the active units, and shown without
        ' decimals.
        Form4.DataGridView1.Rows.Add(REF_POINTS.output(i, 0), REF_POINTS.output(i, 1), REF_POINTS.output(i, 2), _
                                     METRICTOINCH(Kv_EEV(i), 5), EEV_Capacity(i), EEV_Load(i), FormatNumber(METRICTOINCH(10 * DECIMAL_CONVERSION(REF_POINTS.output(i, 4)), 4), 0), _
                                     FormatNumber(METRICTOINCH(10 * DECIMAL_CONVERSION(REF_POINTS.output(i, 5)), 4), 0), FormatNumber(METRICTOINCH(10 * DECIMAL_CONVERSION(REF_POINTS.output(i, 6)), 4), 0), _
                                     REF_POINTS.output(i, 7), REF_POINTS.output(i, 8))

    End If

    If warning = True Then

        Form4.DataGridView1.Rows.Add(REF_POINTS.output(i, 0), REF_POINTS.output(i, 1), REF_POINTS.output(i, 2), _
                                     METRICTOINCH(Kv_EEV(i), 5), EEV_Capacity(i), EEV_Load(i), FormatNumber(METRICTOINCH(10 * DECIMAL_CONVERSION(REF_POINTS.output(i, 4)), 4), 0), _
                                     FormatNumber(METRICTOINCH(10 * DECIMAL_CONVERSION(REF_POINTS.output(i, 5)), 4), 0), FormatNumber(METRICTOINCH(10 * DECIMAL_CONVERSION(REF_POINTS.output(i, 6)), 4), 0), _
                                     REF_POINTS.output(i, 7), REF_POINTS.output(i, 8), check_error(i))

    End If

    ' Each row is locked as soon as it is added, so the user cannot edit results.
    Form4.DataGridView1.Rows(i).ReadOnly = True
Next

Form4.DataGridView1.Columns(0).Width = 100
Form4.DataGridView1.Columns(9).Width = 110

Form4.DataGridView1.ClearSelection()
' Selection uses indice as FINDTHEBEST and the load check left it, so the highlighted row is the
' chosen valve.
Form4.DataGridView1.Rows(REF_POINTS.indice).Selected = True

Form4.GroupBox5.Visible = True
Form4.Label16.Text = REF_POINTS.output(REF_POINTS.indice, 0)

' A flagged chosen row replaces the label text with the message plus its flag, and Button3 is
' hidden.
If check_error(REF_POINTS.indice) <> "-" Then
    Form4.Label16.Text = REF_POINTS.languages(51) + ": " + check_error(REF_POINTS.indice)
    Form4.Button3.Visible = False
End If

End Sub

End Module
