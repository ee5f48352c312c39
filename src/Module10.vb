' Checks the numbers typed into the valve and component selection forms against limits that depend
' on the family and the refrigerant. When a field falls outside its range, it shows a message and
' writes the nearest limit back into that field. INPUT_ERRORS turns the selected family into a row
' key for REF_POINTS.output_errors and the selected fluid into a column pair, copies the bounds it
' finds there into a local array, and then checks the text boxes of the form that matches the
' family. Each field is read through DECIMAL_CONVERSION and then INCHTOMETRIC, so each comparison
' uses the value INCHTOMETRIC returns rather than the raw text.
Imports System.Globalization

Module Module10
    ''' <summary>
    ''' Runs the checks field by field in a fixed order, and each failed check shows its own message
    ''' box, so one call can show several in a row. A field that DECIMAL_CONVERSION cannot parse
    ''' raises at that point and ends the routine, so the fields after it are left unchecked. The
    ''' routine relies on output_errors, languages, righe_errors and lang_righe being filled in
    ''' before it is called.
    ''' </summary>
    Sub INPUT_ERRORS()

        Dim i, a, b, c As Integer
        Dim controllo1, controllo2, controllo3, controllo4, controllo5, controllo6 As String
        Dim limits(40) As Integer
        Dim maxmin(10, 10) As Double
        Dim chiave_errori As String
        Dim riga As Integer
        Dim controllo0 As String

        ' The option box acts as a switch for all range checking; with it cleared, no field is
        ' read or changed.
        If F1_Options.CheckBox1.Checked = False Then
            Exit Sub
        End If
        ' Most families use their own name as the row key, while BALLVALVE, 4WAYSVALVE, CHECKVALVE
        ' and SIGHTGLASS use the shorter codes set below. A family outside this list leaves the
        ' key empty, so the search below then looks for the bare "_1".
        chiave_errori = ""

        ' Without a family there is no row to look up and no form block below would match, so the
        ' routine leaves before touching the table.
        If REF_POINTS.family = "" Then
            Exit Sub
        End If
        '*******   SETTAGGI VARI   ********'
        If REF_POINTS.family = "EEV" Then
            chiave_errori = REF_POINTS.family
        End If
        If REF_POINTS.family = "RFKA" Then
            chiave_errori = REF_POINTS.family
        End If
        If REF_POINTS.family = "RFGB" Then
            chiave_errori = REF_POINTS.family
        End If
        If REF_POINTS.family = "BALLVALVE" Then
            chiave_errori = "SBV"
        End If
        If REF_POINTS.family = "MDF" Then
            chiave_errori = REF_POINTS.family
        End If
        If REF_POINTS.family = "FDF" Then
            chiave_errori = REF_POINTS.family
        End If
        If REF_POINTS.family = "4WAYSVALVE" Then
            chiave_errori = "SHF"
        End If
        If REF_POINTS.family = "CHECKVALVE" Then
            chiave_errori = "YCV"
        End If
        If REF_POINTS.family = "FILTER" Then
            chiave_errori = REF_POINTS.family
        End If
        If REF_POINTS.family = "SIGHTGLASS" Then
            chiave_errori = "SYJ"
        End If
        If REF_POINTS.family = "HTG" Then
            chiave_errori = "HTG"
        End If
        '******************************************************************





        For b = 0 To Module1.righe_errors - 1
            ' Finds the first row of the family's block by matching the key plus "_1" in column 0;
            ' for example, RFKA looks for "RFKA_1". The loop does not stop on a match, so the last
            ' matching row wins. If nothing matches, riga keeps its default of 0 and the bounds
            ' come from the top of the table.
            If REF_POINTS.output_errors(b, 0) = (chiave_errori & "_1") Then
                riga = b
            End If
        Next

        '********  DEFINISCO LA RIGA SU CUI LAVORARE PER SCARICARE I VALORI DELLE TABELLE  ***********
        If REF_POINTS.fluid = "R22" Then
            ' Each fluid owns two adjacent columns, lower bound at c and upper bound at c + 1. R22
            ' uses 3 and 4, R407C uses 5 and 6, R404A and R507 share 7 and 8, R134a uses 9 and 10,
            ' and R410A uses 11 and 12. Any other fluid leaves c at 0, so the reads below start at
            ' column 0.
            c = 3
        End If
        If REF_POINTS.fluid = "R407C" Then
            c = 5
        End If
        If REF_POINTS.fluid = "R404A" Then
            c = 7
        End If
        If REF_POINTS.fluid = "R507" Then
            c = 7
        End If
        If REF_POINTS.fluid = "R134a" Then
            c = 9
        End If
        If REF_POINTS.fluid = "R410A" Then
            c = 11
        End If
        '*************************************************************************************************""
        limits(0) = 0 '  pfis_min
        ' Fixed bounds used only by the EEV/RFKA/RFGB block. Pairs 0-1 through 6-7 give the 0 to 2
        ' range for TextBox5 to TextBox8. Pair 8-9 gives the 20 to 50 range for the evaporation
        ' field when ComboBox2 shows "-60 / -25". Example: 3 typed into TextBox5 exceeds limits(1)
        ' = 2, so the box is reset to 2.
        limits(1) = 2 '  pfis_max
        limits(2) = 0 '  pfis_min
        limits(3) = 2 '  pfis_max
        limits(4) = 0 '  pfis_min
        limits(5) = 2 '  pfis_max
        limits(6) = 0 '  pfis_min
        limits(7) = 2 '  pfis_max
        limits(8) = 20 '  tlxc_min
        limits(9) = 50 '  tlxc_max

        ' The copy must come after riga and c are set; run earlier, it would read from row 0 and
        ' column 0 whatever the family and fluid.
        For a = 0 To 4
            For b = 0 To 1
                ' maxmin(a, 0) and maxmin(a, 1) are the lower and upper bounds from row riga + a.
                ' Rows riga to riga + 3 feed the pressure, evaporation, condenser dt and
                ' subcooling dt checks, in that order. Example with R407C (c = 5): maxmin(2, 1) =
                ' output_errors(riga + 2, 6).
                maxmin(a, b) = REF_POINTS.output_errors(a + riga, b + c)
            Next
        Next
        For i = 0 To 3 '  change arrows into =>

            ' Rows whose label in column 2 equals languages(121 + lang_righe) get that label
            ' replaced by languages(121). The change is written into the shared table itself, so
            ' it stays for later calls and for any other code that reads output_errors.
            If REF_POINTS.output_errors(riga + i, 2) = REF_POINTS.languages(121 + Module1.lang_righe) Then

                REF_POINTS.output_errors(riga + i, 2) = REF_POINTS.languages(121)
            End If

        Next

        ' Each message pairs the row's label with its bounds in the form "<label> <min> °C / <max>
        ' °C"; the first two rows use °C and the next two use K. CStr formats the numbers with the
        ' current culture, so the decimal separator shown follows the system settings.
        controllo1 = REF_POINTS.output_errors(riga + 0, 2) + " " + CStr(maxmin(0, 0)) + " °C / " + CStr(maxmin(0, 1)) + " °C"
        controllo2 = REF_POINTS.output_errors(riga + 1, 2) + " " + CStr(maxmin(1, 0)) + " °C / " + CStr(maxmin(1, 1)) + " °C"
        controllo3 = REF_POINTS.output_errors(riga + 2, 2) + " " + CStr(maxmin(2, 0)) + " K / " + CStr(maxmin(2, 1)) + " K"
        controllo4 = REF_POINTS.output_errors(riga + 3, 2) + " " + CStr(maxmin(3, 0)) + " K / " + CStr(maxmin(3, 1)) + " K"
        ' controllo5 and controllo6 take the label of the first row but show the fixed limits, in
        ' bar and °C respectively; only the EEV block shows them.
        controllo5 = REF_POINTS.output_errors(riga + 0, 2) + " " + CStr(limits(0)) + " bar / " + CStr(limits(1)) + " bar"
        controllo6 = REF_POINTS.output_errors(riga + 0, 2) + " " + CStr(limits(8)) + " °C / " + CStr(limits(9)) + " °C"

        ' Message for a negative Dn entry; zero passes, because every Dn check below uses a strict
        ' < 0.
        controllo0 = REF_POINTS.output_errors(riga + 0, 2) + " > 0 kW "

        '****************************************************************************************************
        '****************************************************************************************************
        '****************************************************************************************************
        '**********************************   BALLVALVE     *************************************************
        '****************************************************************************************************
        '****************************************************************************************************
        '****************************************************************************************************

        If REF_POINTS.family = "BALLVALVE" Or REF_POINTS.family = "MDF" Or REF_POINTS.family = "FDF" Or REF_POINTS.family = "CHECKVALVE" Then

        '***************************    INPUT ERRORS SU Dn       ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Selection.TextBox0.Text), 0) < 0) Then
                ' For these families a negative Dn is replaced by 25, while the EEV block below
                ' uses 5.
                MsgBox(controllo0)
                Selection.TextBox0.Text = 25
            End If
            '***************************    Pressure ranges     ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Selection.TextBox1.Text), 2) < maxmin(0, 0)) Then
                MsgBox(controllo1)
                ' Assigning the Double to Text turns it into a culture-formatted string. The upper
                ' check on the next lines reads that text again through DECIMAL_CONVERSION, whose
                ' comma replacement lets a comma-formatted value parse back to the same number.
                Selection.TextBox1.Text = maxmin(0, 0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Selection.TextBox1.Text), 2) > maxmin(0, 1)) Then
                MsgBox(controllo1)
                ' The lower check runs first and may already have rewritten the field, so this
                ' comparison sees the updated text: a value raised to the minimum is then tested
                ' again against the maximum.
                Selection.TextBox1.Text = maxmin(0, 1)
            End If
            '***************************    t evaporation ranges     ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Selection.TextBox2.Text), 2) < maxmin(1, 0)) Then
                ' Same pattern on the second row of bounds; this field goes through INCHTOMETRIC
                ' with 2, the same argument as the pressure field.
                MsgBox(controllo2)
                Selection.TextBox2.Text = maxmin(1, 0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Selection.TextBox2.Text), 2) > maxmin(1, 1)) Then
                MsgBox(controllo2)
                Selection.TextBox2.Text = maxmin(1, 1)
            End If
            '***************************    dt condenser     ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Selection.TextBox3.Text), 3) < maxmin(2, 0)) Then
                ' The two temperature-difference fields call INCHTOMETRIC with 3 and use the K
                ' bounds from rows riga + 2 and riga + 3.
                MsgBox(controllo3)
                Selection.TextBox3.Text = maxmin(2, 0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Selection.TextBox3.Text), 3) > maxmin(2, 1)) Then
                MsgBox(controllo3)
                Selection.TextBox3.Text = maxmin(2, 1)
            End If
            '***************************    dt subcooling      ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Selection.TextBox4.Text), 3) < maxmin(3, 0)) Then
                MsgBox(controllo4)
                Selection.TextBox4.Text = maxmin(3, 0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Selection.TextBox4.Text), 3) > maxmin(3, 1)) Then
                MsgBox(controllo4)
                Selection.TextBox4.Text = maxmin(3, 1)
            End If

        End If


        '****************************************************************************************************
        '****************************************************************************************************
        '****************************************************************************************************
        '**********************************   EEV     *************************************************
        '****************************************************************************************************
        '****************************************************************************************************
        '****************************************************************************************************


        If REF_POINTS.family = "EEV" Or REF_POINTS.family = "RFKA" Or REF_POINTS.family = "RFGB" Then
            ' The EEV form resets a negative Dn to 5 rather than the 25 used by the other forms.
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form4.TextBox0.Text), 0) < 0) Then
                MsgBox(controllo0)
                Form4.TextBox0.Text = 5
            End If
            '***************************    Pressure ranges     ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form4.TextBox1.Text), 2) < maxmin(0, 0)) Then
                MsgBox(controllo1)
                Form4.TextBox1.Text = maxmin(0, 0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form4.TextBox1.Text), 2) > maxmin(0, 1)) Then
                MsgBox(controllo1)
                Form4.TextBox1.Text = maxmin(0, 1)
            End If
            '***************************    t evaporation ranges     ************************************************
            If (Form4.ComboBox2.SelectedItem = "-40 / +10" Or Form4.ComboBox2.SelectedItem = "-40 / -5" Or Form4.ComboBox2.SelectedItem = "-40 / -15") Then
                ' Evaporation bounds depend on the range chosen in ComboBox2. The three ranges
                ' starting at -40 use the table row, "-60 / -25" uses the fixed 20 to 50 limits,
                ' and any other selection, including none, skips this field.
                If (INCHTOMETRIC(DECIMAL_CONVERSION(Form4.TextBox2.Text), 2) < maxmin(1, 0)) Then
                    MsgBox(controllo2)
                    Form4.TextBox2.Text = maxmin(1, 0)
                End If
                If (INCHTOMETRIC(DECIMAL_CONVERSION(Form4.TextBox2.Text), 2) > maxmin(1, 1)) Then
                    MsgBox(controllo2)
                    Form4.TextBox2.Text = maxmin(1, 1)
                End If
            End If

            If Form4.ComboBox2.SelectedItem = "-60 / -25" Then

                ' Example: with "-60 / -25" selected, an entry of 55 is above limits(9) = 50, so
                ' controllo6 is shown and the field becomes 50.
                If (INCHTOMETRIC(DECIMAL_CONVERSION(Form4.TextBox2.Text), 2) < limits(8)) Then
                    MsgBox(controllo6)
                    Form4.TextBox2.Text = limits(8)
                End If
                If (INCHTOMETRIC(DECIMAL_CONVERSION(Form4.TextBox2.Text), 2) > limits(9)) Then
                    MsgBox(controllo6)
                    Form4.TextBox2.Text = limits(9)
                End If

            End If
            '***************************    dt condenser     ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form4.TextBox3.Text), 3) < maxmin(2, 0)) Then
                MsgBox(controllo3)
                Form4.TextBox3.Text = maxmin(2, 0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form4.TextBox3.Text), 3) > maxmin(2, 1)) Then
                MsgBox(controllo3)
                Form4.TextBox3.Text = maxmin(2, 1)
            End If
            '***************************    dt subcooling      ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form4.TextBox4.Text), 3) < maxmin(3, 0)) Then
                MsgBox(controllo4)
                Form4.TextBox4.Text = maxmin(3, 0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form4.TextBox4.Text), 3) > maxmin(3, 1)) Then
                MsgBox(controllo4)
                Form4.TextBox4.Text = maxmin(3, 1)
            End If
            '***************************    pressure lhp ranges      ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form4.TextBox5.Text), 4) < limits(0)) Then
                ' TextBox5 to TextBox8 each get the same 0 to 2 range from their own pair in
                ' limits. All four share the message controllo5 and call INCHTOMETRIC with 4.
                MsgBox(controllo5)
                Form4.TextBox5.Text = limits(0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form4.TextBox5.Text), 4) > limits(1)) Then
                MsgBox(controllo5)
                Form4.TextBox5.Text = limits(1)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form4.TextBox6.Text), 4) < limits(2)) Then
                MsgBox(controllo5)
                Form4.TextBox6.Text = limits(2)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form4.TextBox6.Text), 4) > limits(3)) Then
                MsgBox(controllo5)
                Form4.TextBox6.Text = limits(3)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form4.TextBox7.Text), 4) < limits(4)) Then
                MsgBox(controllo5)
                Form4.TextBox7.Text = limits(4)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form4.TextBox7.Text), 4) > limits(5)) Then
                MsgBox(controllo5)
                Form4.TextBox7.Text = limits(5)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form4.TextBox8.Text), 4) < limits(6)) Then
                MsgBox(controllo5)
                Form4.TextBox8.Text = limits(6)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form4.TextBox8.Text), 4) > limits(7)) Then
                MsgBox(controllo5)
                Form4.TextBox8.Text = limits(7)
            End If

        End If

        ' 4WAYSVALVE checks Form5 with the same Dn reset and four range checks as the BALLVALVE
        ' block; its rows are found under the key SHF.
        If REF_POINTS.family = "4WAYSVALVE" Then

        '***************************    INPUT ERRORS SU Dn       ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form5.TextBox0.Text), 0) < 0) Then
                MsgBox(controllo0)
                Form5.TextBox0.Text = 25
            End If
            '***************************    Pressure ranges     ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form5.TextBox1.Text), 2) < maxmin(0, 0)) Then
                MsgBox(controllo1)
                Form5.TextBox1.Text = maxmin(0, 0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form5.TextBox1.Text), 2) > maxmin(0, 1)) Then
                MsgBox(controllo1)
                Form5.TextBox1.Text = maxmin(0, 1)
            End If
            '***************************    t evaporation ranges     ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form5.TextBox2.Text), 2) < maxmin(1, 0)) Then
                MsgBox(controllo2)
                Form5.TextBox2.Text = maxmin(1, 0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form5.TextBox2.Text), 2) > maxmin(1, 1)) Then
                MsgBox(controllo2)
                Form5.TextBox2.Text = maxmin(1, 1)
            End If
            '***************************    dt condenser     ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form5.TextBox3.Text), 3) < maxmin(2, 0)) Then
                MsgBox(controllo3)
                Form5.TextBox3.Text = maxmin(2, 0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form5.TextBox3.Text), 3) > maxmin(2, 1)) Then
                MsgBox(controllo3)
                Form5.TextBox3.Text = maxmin(2, 1)
            End If
            '***************************    dt subcooling      ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form5.TextBox4.Text), 3) < maxmin(3, 0)) Then
                MsgBox(controllo4)
                Form5.TextBox4.Text = maxmin(3, 0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form5.TextBox4.Text), 3) > maxmin(3, 1)) Then
                MsgBox(controllo4)
                Form5.TextBox4.Text = maxmin(3, 1)
            End If
        End If

        '****************************************************************************************************
        '****************************************************************************************************
        '****************************************************************************************************
        '**********************************   FILTER AND HTG        *****************************************
        '****************************************************************************************************
        '****************************************************************************************************
        '****************************************************************************************************


        If REF_POINTS.family = "FILTER" Or REF_POINTS.family = "HTG" Then

        '***************************    INPUT ERRORS SU Dn       ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form6.TextBox0.Text), 0) < 0) Then
                ' FILTER and HTG share Form6 and the standard five checks, each family using its
                ' own row block.
                MsgBox(controllo0)
                Form6.TextBox0.Text = 25
            End If
            '***************************    Pressure ranges     ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form6.TextBox1.Text), 2) < maxmin(0, 0)) Then
                MsgBox(controllo1)
                Form6.TextBox1.Text = maxmin(0, 0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form6.TextBox1.Text), 2) > maxmin(0, 1)) Then
                MsgBox(controllo1)
                Form6.TextBox1.Text = maxmin(0, 1)
            End If
            '***************************    t evaporation ranges     ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form6.TextBox2.Text), 2) < maxmin(1, 0)) Then
                MsgBox(controllo2)
                Form6.TextBox2.Text = maxmin(1, 0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form6.TextBox2.Text), 2) > maxmin(1, 1)) Then
                MsgBox(controllo2)
                Form6.TextBox2.Text = maxmin(1, 1)
            End If
            '***************************    dt condenser     ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form6.TextBox3.Text), 3) < maxmin(2, 0)) Then
                MsgBox(controllo3)
                Form6.TextBox3.Text = maxmin(2, 0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form6.TextBox3.Text), 3) > maxmin(2, 1)) Then
                MsgBox(controllo3)
                Form6.TextBox3.Text = maxmin(2, 1)
            End If
            '***************************    dt subcooling      ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form6.TextBox4.Text), 3) < maxmin(3, 0)) Then
                MsgBox(controllo4)
                Form6.TextBox4.Text = maxmin(3, 0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form6.TextBox4.Text), 3) > maxmin(3, 1)) Then
                MsgBox(controllo4)
                Form6.TextBox4.Text = maxmin(3, 1)
            End If
        End If

        '****************************************************************************************************
        '****************************************************************************************************
        '****************************************************************************************************
        '**********************************   SIGHTGLASS     ************************************************
        '****************************************************************************************************
        '****************************************************************************************************
        '****************************************************************************************************

        If REF_POINTS.family = "SIGHTGLASS" Then
        '***************************    INPUT ERRORS SU Dn       ************************************************

            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form7.TextBox0.Text), 0) < 0) Then
                ' SIGHTGLASS checks Form7 the same way, with its bounds taken from the block keyed
                ' SYJ.
                MsgBox(controllo0)
                Form7.TextBox0.Text = 25
            End If
            '***************************    Pressure ranges     ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form7.TextBox1.Text), 2) < maxmin(0, 0)) Then
                MsgBox(controllo1)
                Form7.TextBox1.Text = maxmin(0, 0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form7.TextBox1.Text), 2) > maxmin(0, 1)) Then
                MsgBox(controllo1)
                Form7.TextBox1.Text = maxmin(0, 1)
            End If
            '***************************    t evaporation ranges     ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form7.TextBox2.Text), 2) < maxmin(1, 0)) Then
                MsgBox(controllo2)
                Form7.TextBox2.Text = maxmin(1, 0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form7.TextBox2.Text), 2) > maxmin(1, 1)) Then
                MsgBox(controllo2)
                Form7.TextBox2.Text = maxmin(1, 1)
            End If
            '***************************    dt condenser     ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form7.TextBox3.Text), 3) < maxmin(2, 0)) Then
                MsgBox(controllo3)
                Form7.TextBox3.Text = maxmin(2, 0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form7.TextBox3.Text), 3) > maxmin(2, 1)) Then
                MsgBox(controllo3)
                Form7.TextBox3.Text = maxmin(2, 1)
            End If
            '***************************    dt subcooling      ************************************************
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form7.TextBox4.Text), 3) < maxmin(3, 0)) Then
                MsgBox(controllo4)
                Form7.TextBox4.Text = maxmin(3, 0)
            End If
            If (INCHTOMETRIC(DECIMAL_CONVERSION(Form7.TextBox4.Text), 3) > maxmin(3, 1)) Then
                MsgBox(controllo4)
                Form7.TextBox4.Text = maxmin(3, 1)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Accepts either a comma or a point as the decimal separator by turning commas into points
    ''' before parsing with en-US rules. Example: "2,5" becomes "2.5" and parses as 2.5. Without the
    ''' Replace, en-US would read the comma as a group separator and parse "2,5" as 25. Text that is
    ''' still not numeric makes Double.Parse throw FormatException (ArgumentNullException for empty
    ''' text, which Replace turns into Nothing); the selection forms' Calculate and Cycle buttons
    ''' report both through READFIELDS.
    ''' </summary>
    Function DECIMAL_CONVERSION(ByVal stringToConvert) As Object
        Dim output As Double
        ' Controllo il separatore
        stringToConvert = Replace(CStr(stringToConvert), ",", ".")
        ' Building the culture on each call makes the parse independent of the thread's current
        ' culture. This matters because INPUT_ERRORS writes culture-formatted values back into the
        ' fields that are parsed here.
        output = Double.Parse(stringToConvert, New CultureInfo("en-US"))
        DECIMAL_CONVERSION = output
    End Function

    ''' <summary>
    ''' Parses with Italian rules and no separator replacement: "2,5" gives 2.5, but "2.5" gives 25
    ''' because it-IT reads the point as a group separator. Unlike DECIMAL_CONVERSION, it does not
    ''' accept both separators.
    ''' </summary>
    Function DECIMAL_CONVERSION2(ByVal stringToConvert) As Object
        Dim output As Double
        ' Controllo il separatore
        output = Double.Parse(stringToConvert, New CultureInfo("it-IT"))
        DECIMAL_CONVERSION2 = output
    End Function

End Module
