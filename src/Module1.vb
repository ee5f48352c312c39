''' <summary>
''' Loads data from a password-protected Jet database file into shared lists and arrays, and manages
''' the interface language and saved settings. Each reader queries a table one column at a time
''' (campo1, campo2, …) and appends that column's rows to a flat list. The list is therefore
''' column-major, and the row count is taken as the list length at the moment campo2 begins.
''' READ_ERRORS and READ_SETTINGS then unpack their lists into two-dimensional arrays. READ_SETTINGS
''' feeds READLANGUAGE, whose string table is then indexed by TEXTLABELS and SAVESETTINGS; several
''' readers clear and refill REF_POINTS.dataproducts, replacing each other's data.
''' </summary>
Module Module1

    ''' <summary>
    ''' Row count of the last table read into dataproducts by READFAMILY or READCOIL_SHF; column c
    ''' (from 1) starts at index (c - 1) * righe.
    ''' </summary>
    Public righe As Integer
    Public RFKA_maxlines As Integer
    ''' <summary>
    ''' Offset in REF_POINTS.languages between a selected-language string and the campo2 string for
    ''' the same row; 0 when campo2 itself is the selected column.
    ''' </summary>
    Public lang_righe As Integer
    Public righe_errors As Integer
    Public righe_settings As Integer
    ''' <summary>
    ''' Number of columns READFAMILY and READCOIL_SHF read; it is kept between calls, so a family
    ''' without its own branch reuses the previous count.
    ''' </summary>
    Public cmax As Integer
    Public RFKA_maxcolumns As Integer
    Public cmax_errors As Integer
    ''' <summary>
    ''' Appended to every connection string in this module, so it must be set before any of these
    ''' routines runs.
    ''' </summary>
    Public password As String
    ''' <summary>
    ''' Picks a column count for REF_POINTS.family, then reads that many columns of the table with
    ''' the same name into dataproducts, setting righe to its row count.
    ''' </summary>
    Public Sub READFAMILY()

        If REF_POINTS.family = "EEV" Then
            cmax = 9
        End If
        If REF_POINTS.family = "RFKA" Then
            cmax = 14
        End If
        If REF_POINTS.family = "RFGB" Then
            cmax = 14
        End If
        If REF_POINTS.family = "BALLVALVE" Then
            cmax = 12
        End If
        If REF_POINTS.family = "MDF" Then
            cmax = 17
        End If
        If REF_POINTS.family = "FDF" Then
            cmax = 20
        End If
        If REF_POINTS.family = "4WAYSVALVE" Then
            cmax = 11
        End If
        If REF_POINTS.family = "CHECKVALVE" Then
            cmax = 13
        End If
        ' No count is assigned for FILTER here; the loop below uses cmax as it stands when
        ' FILTERFAMILY returns.
        If REF_POINTS.family = "FILTER" Then
            FILTERFAMILY()
        End If
        If REF_POINTS.family = "HTG" Then
            cmax = 38
        End If
        If REF_POINTS.family = "SIGHTGLASS" Then
            cmax = 10
        End If
        ' The connection is opened before and closed after each column's query, so it is closed
        ' again at the start of every pass; Using disposes it at the end.
        Using connection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data source=sss1.mdb; Jet OLEDB:Database Password=" & password)
            Dim count As Integer
            Dim field As String
            Dim comando As String
            REF_POINTS.dataproducts.Clear()
            count = 0
            righe = 0
            ' Example: a 5-row table with cmax 9 yields 45 entries, and row p (from 0) of campo c
            ' sits at index p + (c - 1) * 5.
            For c = 1 To cmax
                field = "campo" + CStr(c)
                comando = "SELECT " + field + " FROM " + REF_POINTS.family
                Dim command As New System.Data.OleDb.OleDbCommand(comando, connection)
                Dim reader As System.Data.OleDb.OleDbDataReader
                connection.Open()
                reader = command.ExecuteReader
                While reader.Read()
                    ' GetString accepts only text values, so every cell read must hold a string; a
                    ' null or numeric cell raises an exception here.
                    REF_POINTS.dataproducts.Add(reader.GetString(0))
                    ' On the first campo2 row, count equals the number of rows read from campo1,
                    ' which is the table's row count. An empty table leaves righe at 0.
                    If (field = "campo2") And (righe = 0) Then
                        righe = count
                    End If
                    count += 1
                End While
                reader.Close()
                connection.Close()
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Same column-major read as READFAMILY, but into dataRFKA with RFKA_maxlines as the row count.
    ''' An unrecognized table name keeps the previous RFKA_maxcolumns.
    ''' </summary>
    Public Sub READ_RFKADATA(ByVal RFKA_TabelName)

        If RFKA_TabelName = "RFKA_CAPACITY" Then
            RFKA_maxcolumns = 23
        End If
        If RFKA_TabelName = "RFGB_CAPACITY" Then
            RFKA_maxcolumns = 23
        End If
        If RFKA_TabelName = "RFKA_F_SUB" Then
            RFKA_maxcolumns = 7
        End If
        If RFKA_TabelName = "RFKA_F_DP" Then
            RFKA_maxcolumns = 20
        End If
        Using connection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data source=sss1.mdb; Jet OLEDB:Database Password=" & password)
            Dim count As Integer
            Dim field As String
            Dim comando As String
            REF_POINTS.dataRFKA.Clear()
            count = 0
            RFKA_maxlines = 0
            For c = 1 To RFKA_maxcolumns
                field = "campo" + CStr(c)
                comando = "SELECT " + field + " FROM " & RFKA_TabelName
                Dim command As New System.Data.OleDb.OleDbCommand(comando, connection)
                Dim reader As System.Data.OleDb.OleDbDataReader
                connection.Open()
                reader = command.ExecuteReader
                While reader.Read()
                    REF_POINTS.dataRFKA.Add(reader.GetString(0))
                    ' As in READFAMILY, the count at the first campo2 row is the number of rows in
                    ' campo1.
                    If (field = "campo2") And (RFKA_maxlines = 0) Then
                        RFKA_maxlines = count
                    End If
                    count += 1
                End While
                reader.Close()
                connection.Close()
            Next
        End Using
    End Sub
    ''' <summary>
    ''' Reads the fixed 13 columns of COIL_SHF into dataproducts and righe, overwriting whatever
    ''' READFAMILY left there.
    ''' </summary>
    Public Sub READCOIL_SHF()

        cmax = 13
        Using connection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data source=sss1.mdb; Jet OLEDB:Database Password=" & password)
            Dim table As String
            Dim count As Integer
            Dim field As String
            Dim comando As String
            REF_POINTS.dataproducts.Clear()
            count = 0
            righe = 0

            table = "COIL_SHF"

            For c = 1 To cmax
                field = "campo" + CStr(c)
                comando = "SELECT " + field + " FROM " + table
                Dim command As New System.Data.OleDb.OleDbCommand(comando, connection)
                Dim reader As System.Data.OleDb.OleDbDataReader
                connection.Open()
                reader = command.ExecuteReader
                While reader.Read()
                    REF_POINTS.dataproducts.Add(reader.GetString(0))
                    If (field = "campo2") And (righe = 0) Then
                        righe = count
                    End If
                    count += 1
                End While
                reader.Close()
                connection.Close()
            Next
        End Using
    End Sub
    ''' <summary>
    ''' Reads 13 columns of ERRORS, then unpacks them into output_errors(row, column) with both
    ''' indices counted from 0.
    ''' </summary>
    Public Sub READ_ERRORS()

        cmax_errors = 13

        Using connection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data source=sss1.mdb; Jet OLEDB:Database Password=" & password)
            Dim table As String
            Dim count As Integer
            Dim field As String
            Dim comando As String
            ' Clearing the shared list here discards any product data a previous reader loaded.
            REF_POINTS.dataproducts.Clear()
            count = 0
            righe_errors = 0

            table = "ERRORS"

            For c = 1 To cmax_errors
                field = "campo" + CStr(c)
                comando = "SELECT " + field + " FROM " + table
                Dim command As New System.Data.OleDb.OleDbCommand(comando, connection)
                Dim reader As System.Data.OleDb.OleDbDataReader
                connection.Open()
                reader = command.ExecuteReader
                While reader.Read()
                    REF_POINTS.dataproducts.Add(reader.GetString(0))
                    If (field = "campo2") And (righe_errors = 0) Then
                        righe_errors = count
                    End If
                    count += 1
                End While
                reader.Close()
                connection.Close()
            Next
        End Using

        ' Example: with righe_errors 4, output_errors(1, 2) takes dataproducts(1 + 2 * 4) = item
        ' 9, which is row 1 of campo3.
        For i = 0 To cmax_errors - 1
            For p = 0 To righe_errors - 1
                REF_POINTS.output_errors(p, i) = REF_POINTS.dataproducts.Item(p + (i * righe_errors))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Chooses the language code from the stored setting, lets the menu override it, and then loads
    ''' two string columns of LANGUAGES into REF_POINTS.languages.
    ''' </summary>
    Public Sub READLANGUAGE()
        '
        ' SELECTION OF THE LANGUAGE
        '
        If REF_POINTS.output_settings(0, 1) = "English" Then REF_POINTS.Language = 1
        ' The settings grid is read at row 0, column 1, so READ_SETTINGS must have filled
        ' output_settings first.
        If REF_POINTS.output_settings(0, 1) = "Deutsch" Then REF_POINTS.Language = 2
        If REF_POINTS.output_settings(0, 1) = "Français" Then REF_POINTS.Language = 3
        If REF_POINTS.output_settings(0, 1) = "Italiano" Then REF_POINTS.Language = 4
        If REF_POINTS.output_settings(0, 1) = "Español" Then REF_POINTS.Language = 5
        If REF_POINTS.output_settings(0, 1) = "中國的" Then REF_POINTS.Language = 6
        If REF_POINTS.output_settings(0, 1) = "русский" Then REF_POINTS.Language = 7
        If REF_POINTS.output_settings(0, 1) = "日本の" Then REF_POINTS.Language = 8
        If REF_POINTS.output_settings(0, 1) = "한국의" Then REF_POINTS.Language = 9

        ' Menu items override the stored setting. Because every test runs in order, the last
        ' checked item in this list wins; if nothing matches, Language keeps its earlier value.
        If Form1.EnglishToolStripMenuItem.Checked = True Then REF_POINTS.Language = 1
        If Form1.DeutschToolStripMenuItem.Checked = True Then REF_POINTS.Language = 2
        If Form1.FrancaiseToolStripMenuItem.Checked = True Then REF_POINTS.Language = 3
        If Form1.ItalianoToolStripMenuItem.Checked = True Then REF_POINTS.Language = 4
        If Form1.EspanolToolStripMenuItem.Checked = True Then REF_POINTS.Language = 5
        If Form1.ChineseToolStripMenuItem.Checked = True Then REF_POINTS.Language = 6
        If Form1.RussianToolStripMenuItem.Checked = True Then REF_POINTS.Language = 7
        If Form1.JapaneseToolStripMenuItem.Checked = True Then REF_POINTS.Language = 8
        If Form1.KoreanToolStripMenuItem.Checked = True Then REF_POINTS.Language = 9


        Using connection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data source=sss1.mdb; Jet OLEDB:Database Password=" & password)
            Dim table As String
            Dim count As Integer
            Dim field As String
            Dim comando As String
            Dim i As Integer

            REF_POINTS.languages.Clear()
            count = 0
            lang_righe = 0

            ' Turns the 1–9 code into a column number, so English (1) reads campo2 and Korean (9)
            ' reads campo10. Language stays shifted after the call, which the final test against 2
            ' relies on.
            REF_POINTS.Language += 1
            Dim BuffLang As String = CStr(REF_POINTS.Language)

            ' The first pass reads the selected column and the second pass reads campo2. Example:
            ' 170 rows with Italiano (campo5) give Italian texts at 0–169, campo2 texts at
            ' 170–339, and lang_righe 170.
            For i = 1 To 2
                field = "campo" + BuffLang
                table = "LANGUAGES"
                comando = "SELECT " + field + " FROM " + table
                Dim command As New System.Data.OleDb.OleDbCommand(comando, connection)
                Dim reader As System.Data.OleDb.OleDbDataReader
                connection.Open()
                reader = command.ExecuteReader
                While reader.Read()
                    REF_POINTS.languages.Add(reader.GetString(0))
                    ' This test only fires in a campo2 pass. For a non-campo2 language, count at
                    ' the first row of the second pass equals the rows read in the first pass.
                    If (field = "campo2") And (lang_righe = 0) Then
                        lang_righe = count
                    End If
                    count += 1
                End While
                reader.Close()
                connection.Close()

                BuffLang = "2"
            Next

        End Using
        ' When campo2 is the selected column, both passes read campo2, and the first pass leaves
        ' lang_righe at 1 (0 on the first row, then 1). Forcing 0 makes index k and k + lang_righe
        ' the same entry.
        If REF_POINTS.Language = 2 Then lang_righe = 0
    End Sub

    ''' <summary>
    ''' Writes the options form's four values to SETTING as one new row, translating displayed texts
    ''' to their campo2 form first.
    ''' </summary>
    Public Sub SAVESETTINGS()

        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim Con As System.Data.OleDb.OleDbConnection
        Dim rsp As Integer
        Dim bufflang As String = F1_Options.CheckBox1.Text
        Dim Buffuni As String = F1_Options.ComboBox1.SelectedItem
        Dim buffbar As String = F1_Options.ComboBox2.SelectedItem
        Dim bufffunc As String = F1_Options.CheckBox2.Text


        ' Texts shown in the selected language are swapped for the campo2 text at the same row, so
        ' the stored value doesn't depend on the display language. With lang_righe 0 each swap
        ' leaves the value unchanged.
        If bufflang = REF_POINTS.languages(134) Then bufflang = REF_POINTS.languages(134 + lang_righe)
        If bufflang = REF_POINTS.languages(135) Then bufflang = REF_POINTS.languages(135 + lang_righe)
        If buffbar = REF_POINTS.languages(136) Then buffbar = REF_POINTS.languages(136 + lang_righe)
        If buffbar = REF_POINTS.languages(137) Then buffbar = REF_POINTS.languages(137 + lang_righe)
        If bufffunc = REF_POINTS.languages(134) Then bufffunc = REF_POINTS.languages(134 + lang_righe)
        If bufffunc = REF_POINTS.languages(135) Then bufffunc = REF_POINTS.languages(135 + lang_righe)

        Dim SQL As String
        Try
            Con = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data source=sss1.mdb; Jet OLEDB:Database Password=" & password)
            Con.Open()
            ' This appends a row and keeps existing ones; running DELETESETTINGS beforehand leaves
            ' it as the table's only row.
            SQL = "INSERT INTO SETTING VALUES (?, ?, ?, ?)"
            cmd = New System.Data.OleDb.OleDbCommand(SQL, Con)
            ' If(x, "") sends an empty string when a combo box has no selected item.
            cmd.Parameters.AddWithValue("?", If(bufflang, ""))
            cmd.Parameters.AddWithValue("?", If(Buffuni, ""))
            cmd.Parameters.AddWithValue("?", If(buffbar, ""))
            cmd.Parameters.AddWithValue("?", If(bufffunc, ""))
            rsp = cmd.ExecuteNonQuery()
        Catch exc As Exception
            MsgBox(exc.Message)
        Finally
            Con.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Removes every row from SETTING. Exceptions are not caught here and reach the caller.
    ''' </summary>
    Public Sub DELETESETTINGS()

        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim Con As System.Data.OleDb.OleDbConnection
        Dim rsp As Integer

        Con = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data source=sss1.mdb; Jet OLEDB:Database Password=" & password)
        Con.Open()
        Dim SQL As String
        SQL = "DELETE FROM SETTING"
        cmd = New System.Data.OleDb.OleDbCommand(SQL, Con)
        rsp = cmd.ExecuteNonQuery()
        Con.Close()

    End Sub
    ''' <summary>
    ''' Reads the four SETTING columns into output_settings(row, column), then checks the menu item
    ''' that matches the stored language name.
    ''' </summary>
    Public Sub READ_SETTINGS()

        Dim c As Integer
        Dim num_campi_setting As Integer = 4

        Dim i As Integer
        Dim table As String
        Dim count As Integer
        Dim field As String
        Dim comando As String

        Using connection As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data source=sss1.mdb; Jet OLEDB:Database Password=" & password)
            ' Uses the shared dataproducts list as a buffer, so product data loaded earlier is
            ' lost.
            REF_POINTS.dataproducts.Clear()
            count = 0
            righe_settings = 0

            table = "SETTING"

            For c = 1 To num_campi_setting
                field = "campo" + CStr(c)
                comando = "SELECT " + field + " FROM " + table
                Dim command As New System.Data.OleDb.OleDbCommand(comando, connection)
                Dim reader As System.Data.OleDb.OleDbDataReader
                connection.Open()
                reader = command.ExecuteReader
                While reader.Read()
                    REF_POINTS.dataproducts.Add(reader.GetString(0))
                    If (field = "campo2") And (righe_settings = 0) Then
                        righe_settings = count
                    End If
                    count += 1
                End While
                reader.Close()
                connection.Close()
            Next
        End Using

        ' Unpacks with the same column-major formula as READ_ERRORS, using righe_settings as the
        ' stride.
        For i = 0 To num_campi_setting - 1
            For p = 0 To righe_settings - 1
                REF_POINTS.output_settings(p, i) = REF_POINTS.dataproducts.Item(p + (i * righe_settings))
            Next
        Next

        ' Only the English item is cleared here; other items keep their state, and READLANGUAGE
        ' lets the last checked one in its list win.
        Form1.EnglishToolStripMenuItem.Checked = False

        ' If SETTING is empty or holds an unknown name, no item gets checked by these tests.
        If REF_POINTS.output_settings(0, 1) = "English" Then Form1.EnglishToolStripMenuItem.Checked = True
        If REF_POINTS.output_settings(0, 1) = "Deutsch" Then Form1.DeutschToolStripMenuItem.Checked = True
        If REF_POINTS.output_settings(0, 1) = "Français" Then Form1.FrancaiseToolStripMenuItem.Checked = True
        If REF_POINTS.output_settings(0, 1) = "Italiano" Then Form1.ItalianoToolStripMenuItem.Checked = True
        If REF_POINTS.output_settings(0, 1) = "Español" Then Form1.EspanolToolStripMenuItem.Checked = True
        If REF_POINTS.output_settings(0, 1) = "中國的" Then Form1.ChineseToolStripMenuItem.Checked = True
        If REF_POINTS.output_settings(0, 1) = "русский" Then Form1.RussianToolStripMenuItem.Checked = True
        If REF_POINTS.output_settings(0, 1) = "日本の" Then Form1.JapaneseToolStripMenuItem.Checked = True
        If REF_POINTS.output_settings(0, 1) = "한국의" Then Form1.KoreanToolStripMenuItem.Checked = True

    End Sub
    ''' <summary>
    ''' Copies entries of REF_POINTS.languages onto form controls. Indices below lang_righe are the
    ''' selected language's texts, so READLANGUAGE must run first and the list must hold at least
    ''' 165 entries (the highest index used is 164).
    ''' </summary>
    Public Sub TEXTLABELS()
        '
        ' LABELS (CHANGE HERE AND IN OPTIONS MODULE)
        '
        'Form1 toolstrip
        Form1.ToolStripButton1.Text = REF_POINTS.languages(0)
        Form1.ToolStripButton2.Text = REF_POINTS.languages(1)
        Form1.ToolStripComboBox1.Text = REF_POINTS.languages(2) 'productslist
        Form1.ToolStripButton3.Text = REF_POINTS.languages(3)
        Form1.Label1.Text = REF_POINTS.languages(4)
        Form1.Label2.Text = REF_POINTS.languages(5)
        Form1.Label3.Text = REF_POINTS.languages(6)
        Form1.Label4.Text = REF_POINTS.languages(7)
        Form1.Label5.Text = REF_POINTS.languages(8)
        Form1.Label6.Text = REF_POINTS.languages(9)
        Form1.Label7.Text = REF_POINTS.languages(10)
        Form1.Label8.Text = REF_POINTS.languages(11)
        Form1.Label9.Text = REF_POINTS.languages(12)
        Form1.Label10.Text = REF_POINTS.languages(13)
        Form1.Label11.Text = REF_POINTS.languages(14)
        Form1.Label14.Text = REF_POINTS.languages(15)
        Form1.Label15.Text = REF_POINTS.languages(16)
        '
        ' SELECTION
        '
        Selection.Label1.Text = REF_POINTS.languages(17)
        Selection.GroupBox1.Text = REF_POINTS.languages(18)
        Selection.Label2.Text = REF_POINTS.languages(19)
        Selection.Label5.Text = REF_POINTS.languages(20)
        Selection.Label7.Text = REF_POINTS.languages(21)
        Selection.Label8.Text = REF_POINTS.languages(22)
        Selection.Label9.Text = REF_POINTS.languages(23)
        Selection.Label12.Text = REF_POINTS.languages(24)
        Selection.Label14.Text = REF_POINTS.languages(25)
        Selection.Label17.Text = REF_POINTS.languages(26)
        Selection.Label18.Text = REF_POINTS.languages(27)
        Selection.Label19.Text = REF_POINTS.languages(28)
        Selection.Label15.Text = REF_POINTS.languages(29)
        Selection.Label21.Text = REF_POINTS.languages(30)
        Selection.GroupBox2.Text = REF_POINTS.languages(31)
        Selection.GroupBox3.Text = REF_POINTS.languages(32)
        Selection.Button2.Text = REF_POINTS.languages(33)
        Selection.Cycle.Text = REF_POINTS.languages(34)
        Selection.Calculate.Text = REF_POINTS.languages(35)
        '
        ' FORM 3 (MATERIALS)
        '

        Form3.Label1.Text = REF_POINTS.languages(36)
        Form4.Label1.Text = REF_POINTS.languages(37)
        Form4.Button3.Text = REF_POINTS.languages(38)
        ' Form4.Label24 is assigned again further down with entry 39, and that later value is the
        ' one that stays.
        Form4.Label24.Text = REF_POINTS.languages(42)
        '
        ' Form4  (TXV)
        '
        Form4.GroupBox1.Text = REF_POINTS.languages(18)
        Form4.Label2.Text = REF_POINTS.languages(19)
        Form4.Label5.Text = REF_POINTS.languages(20)
        Form4.Label7.Text = REF_POINTS.languages(21)
        Form4.Label8.Text = REF_POINTS.languages(22)
        Form4.Label9.Text = REF_POINTS.languages(23)
        Form4.Label12.Text = REF_POINTS.languages(24)
        ' Form4 takes several texts from other rows than the Selection form (114 instead of 25,
        ' 163 instead of 32).
        Form4.Label14.Text = REF_POINTS.languages(114)
        Form4.Label15.Text = REF_POINTS.languages(29)
        Form4.GroupBox2.Text = REF_POINTS.languages(31)
        Form4.GroupBox3.Text = REF_POINTS.languages(163)
        Form4.Button2.Text = REF_POINTS.languages(33)
        Form4.Cycle.Text = REF_POINTS.languages(34)
        Form4.Calculate.Text = REF_POINTS.languages(35)

        Form4.Label13.Text = REF_POINTS.languages(110)
        Form4.Label17.Text = REF_POINTS.languages(107)     'capillary
        Form4.Label18.Text = REF_POINTS.languages(156)     'proximity


        Form4.Label19.Text = REF_POINTS.languages(164)

        Form4.Label20.Text = REF_POINTS.languages(157)     'MOP


        Form4.Label22.Text = REF_POINTS.languages(40)
        Form4.Label24.Text = REF_POINTS.languages(39)
        '
        ' Form5  (STANDARD STEPPER)
        '

        Form5.Label17.Text = REF_POINTS.languages(118)
        Form5.Label22.Text = REF_POINTS.languages(61)
        Form5.Label18.Text = REF_POINTS.languages(62)
        Form5.Label19.Text = REF_POINTS.languages(26)
        Form5.GroupBox1.Text = REF_POINTS.languages(18)
        Form5.Label2.Text = REF_POINTS.languages(19)
        Form5.Label5.Text = REF_POINTS.languages(20)
        Form5.Label7.Text = REF_POINTS.languages(21)
        Form5.Label8.Text = REF_POINTS.languages(22)
        Form5.Label9.Text = REF_POINTS.languages(23)
        Form5.Label12.Text = REF_POINTS.languages(24)
        Form5.Label14.Text = REF_POINTS.languages(25)
        Form5.Label15.Text = REF_POINTS.languages(29)
        Form5.Label21.Text = REF_POINTS.languages(30)
        Form5.GroupBox2.Text = REF_POINTS.languages(31)
        Form5.GroupBox3.Text = REF_POINTS.languages(32)
        Form5.Button2.Text = REF_POINTS.languages(33)
        Form5.Cycle.Text = REF_POINTS.languages(34)
        Form5.Calculate.Text = REF_POINTS.languages(35)
        '
        ' Form6  (HIGH PRESSURE HIGH RUN PRESSURE DIFFERENTIAL)
        '
        Form6.Label17.Text = REF_POINTS.languages(79)
        Form6.Label18.Text = REF_POINTS.languages(80)
        Form6.Label19.Text = REF_POINTS.languages(28)
        Form6.GroupBox1.Text = REF_POINTS.languages(18)
        Form6.Label2.Text = REF_POINTS.languages(19)
        Form6.Label5.Text = REF_POINTS.languages(20)
        Form6.Label7.Text = REF_POINTS.languages(21)
        Form6.Label8.Text = REF_POINTS.languages(22)
        Form6.Label9.Text = REF_POINTS.languages(23)
        Form6.Label12.Text = REF_POINTS.languages(24)
        Form6.Label14.Text = REF_POINTS.languages(89)
        Form6.Label15.Text = REF_POINTS.languages(29)
        Form6.GroupBox3.Text = REF_POINTS.languages(32)
        Form6.Button2.Text = REF_POINTS.languages(33)
        Form6.Cycle.Text = REF_POINTS.languages(34)
        Form6.Calculate.Text = REF_POINTS.languages(35)
        '
        ' Form7  (FLOAT)
        '

        Form7.GroupBox1.Text = REF_POINTS.languages(18)
        Form7.Label2.Text = REF_POINTS.languages(19)
        Form7.Label5.Text = REF_POINTS.languages(20)
        Form7.Label7.Text = REF_POINTS.languages(21)
        Form7.Label8.Text = REF_POINTS.languages(22)
        Form7.Label9.Text = REF_POINTS.languages(23)
        Form7.Label12.Text = REF_POINTS.languages(24)
        Form7.Label19.Text = REF_POINTS.languages(28)
        Form7.Label15.Text = REF_POINTS.languages(29)
        Form7.GroupBox3.Text = REF_POINTS.languages(32)
        Form7.Button2.Text = REF_POINTS.languages(33)
        Form7.Cycle.Text = REF_POINTS.languages(34)
        Form7.Calculate.Text = REF_POINTS.languages(35)

        '
        ' OPTIONS
        '
        F1_Options.GroupBox1.Text = REF_POINTS.languages(127)
        F1_Options.Label1.Text = REF_POINTS.languages(128)
        F1_Options.Label2.Text = REF_POINTS.languages(129)
        F1_Options.Label3.Text = REF_POINTS.languages(130)
        F1_Options.Label4.Text = REF_POINTS.languages(131)
        ' Reuses entry 8, which also labels Form1.Label5, behind a fixed prefix.
        F1_Options.Label5.Text = "RANCO - " + REF_POINTS.languages(8)
        F1_Options.Button3.Text = REF_POINTS.languages(132)
        F1_Options.Button1.Text = REF_POINTS.languages(133)
        '
        ' SHEETMETAL DESIGN OF THE MENU
        '
        F3_Menu.Label1.Text = REF_POINTS.languages(88)
        F3_Menu.Label2.Text = REF_POINTS.languages(81)
        F3_Menu.Label3.Text = REF_POINTS.languages(82)
        F3_Menu.Label4.Text = REF_POINTS.languages(83)
        F3_Menu.Label5.Text = REF_POINTS.languages(84)
        F3_Menu.Label6.Text = REF_POINTS.languages(85)
        F3_Menu.Label7.Text = REF_POINTS.languages(86)
        F3_Menu.Label8.Text = REF_POINTS.languages(87)
    End Sub
End Module
