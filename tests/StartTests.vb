''' <summary>The start window: texts, languages, saved options, menu and exit.</summary>
Public Class StartTests

    <Fact>
    Sub StartShowsTheTextsOfTheSavedLanguage()
        ' The body runs on the one STA thread that OnUi keeps for all tests, so forms made in one
        ' test stay on the thread that made them, and a failed Assert is thrown again in the
        ' test's own thread.
        OnUi(Sub()
                 ' Without keepData, StartProgram deletes sss1.mdb before Form1 is shown, so these
                 ' texts come from the settings of a fresh database.
                 StartProgram()
                 Assert.Equal("Selection Software", Forms.Form1.Label1.Text)
                 Assert.Equal("Filter Drier (Replaceable Core)", Forms.Form1.Label15.Text)
                 Assert.Equal("Calculate", Forms.Selection.Calculate.Text)
             End Sub)
    End Sub

    <Fact>
    Sub LanguageMenuReloadsEveryForm()
        OnUi(Sub()
                 StartProgram()
                 ' PerformClick on the language items changes the texts in one step, so the checks
                 ' can follow it directly, with no DoEvents.
                 Forms.Form1.DeutschToolStripMenuItem.PerformClick()
                 Assert.Equal("Auswahlsoftware", Forms.Form1.Label1.Text)
                 Assert.Equal("Berechnen", Forms.Form4.Calculate.Text)
                 Forms.Form1.JapaneseToolStripMenuItem.PerformClick()
                 ' After Japanese is chosen, index 35 must hold the Japanese text shown on Form6,
                 ' and 35 + lang_righe must still hold the English word.
                 Assert.Equal(languages(35 + lang_righe), "Calculate")
                 Assert.Equal(languages(35), Forms.Form6.Calculate.Text)
                 Assert.NotEqual("Calculate", Forms.Form6.Calculate.Text)
                 Forms.Form1.EnglishToolStripMenuItem.PerformClick()
                 Assert.Equal("Selection Software", Forms.Form1.Label1.Text)
                 Assert.Equal("Save", Forms.F1_Options.Button1.Text)
             End Sub)
    End Sub

    <Fact>
    Sub OptionsAreSavedAndKeptAfterARestart()
        OnUi(Sub()
                 StartProgram()
                 ' ToolStripButton2 opens F1_Options, and the defaults checked next are those of a
                 ' fresh database.
                 Forms.Form1.ToolStripButton2.PerformClick()
                 Dim options = Forms.F1_Options
                 Assert.True(options.Visible)
                 Assert.Equal("English", options.ComboBox1.SelectedItem)
                 Assert.Equal("Metric", options.ComboBox2.SelectedItem)
                 Assert.True(options.CheckBox1.Checked)
                 Assert.False(options.CheckBox2.Checked)

                 options.ComboBox1.SelectedItem = "Deutsch"
                 options.ComboBox2.SelectedItem = "US (Btu/h)"
                 options.CheckBox2.Checked = True
                 ' Ticking CheckBox2 changes its caption right away, in the language still active;
                 ' after the German save and restart the same box reads "Ein".
                 Assert.Equal("On", options.CheckBox2.Text)
                 options.Button1.PerformClick()
                 Assert.False(options.Visible)
                 Assert.Equal("Auswahlsoftware", Forms.Form1.Label1.Text)

                 ' keepData:=True keeps sss1.mdb, so Form1's Load on the new start must read back
                 ' what Button1 saved.
                 StartProgram(keepData:=True)
                 Assert.Equal("Auswahlsoftware", Forms.Form1.Label1.Text)
                 Forms.Form1.ToolStripButton2.PerformClick()
                 Assert.Equal("Deutsch", Forms.F1_Options.ComboBox1.SelectedItem)
                 Assert.Equal("US (Btu/h)", Forms.F1_Options.ComboBox2.SelectedItem)
                 Assert.True(Forms.F1_Options.CheckBox2.Checked)
                 Assert.Equal("Ein", Forms.F1_Options.CheckBox2.Text)

                 ' The other button closes the dialog without saving.
                 Forms.F1_Options.CheckBox1.Checked = False
                 Forms.F1_Options.Button3.PerformClick()
                 StartProgram(keepData:=True)
                 Forms.Form1.ToolStripButton2.PerformClick()
                 ' CheckBox1 is still ticked here, which shows that Button3 left the saved setting
                 ' unchanged.
                 Assert.True(Forms.F1_Options.CheckBox1.Checked)

             End Sub)
    End Sub

    <Fact>
    Sub AFailedSaveIsReported()
        OnUi(Sub()
                 StartProgram()
                 ' The relative path "sss1.mdb" resolves to the test assembly's folder, because
                 ' StartProgram set the current directory there.
                 Using con As New System.Data.OleDb.OleDbConnection("Data source=sss1.mdb")
                     con.Open()
                     Dim cmd As New System.Data.OleDb.OleDbCommand("ALTER TABLE SETTING ADD COLUMN campo5 TEXT", con)
                     cmd.ExecuteNonQuery()
                 End Using
                 ' AnswerMessageBoxes closes each message box as it appears, so SAVESETTINGS
                 ' cannot block the UI thread; after the SETTING table is changed, the test
                 ' expects exactly one box.
                 Assert.Equal(1, AnswerMessageBoxes(Sub() SAVESETTINGS()))
             End Sub)
    End Sub

    <Fact>
    Sub SavedUnitsAndRancoAreInEffectFromTheStart()
        OnUi(Sub()
                 StartProgram()
                 Forms.Form1.ToolStripButton2.PerformClick()
                 Forms.F1_Options.ComboBox2.SelectedItem = "US (TR)"
                 Forms.F1_Options.CheckBox2.Checked = True
                 Forms.F1_Options.Button1.PerformClick()

                 StartProgram(keepData:=True)
                 ' The options dialog must stay hidden on a restart, even though options were
                 ' saved.
                 Assert.False(Forms.F1_Options.Visible)
                 Forms.Form1.Button3.PerformClick()
                 ' The test expects this value because of the "US (TR)" unit saved before the
                 ' restart.
                 Assert.Equal("12.8", Forms.Selection.TextBox0.Text)
                 Forms.Selection.Button2.PerformClick()
                 Forms.Form1.Button4.PerformClick()
                 ' CheckBox2, saved as ticked, must add "RANCO" to the items of Form5's ComboBox5.
                 Assert.Contains("RANCO", Forms.Form5.ComboBox5.Items.Cast(Of String))
             End Sub)
    End Sub

    <Fact>
    Sub MenuShowsItsEightTexts()
        OnUi(Sub()
                 StartProgram()
                 Forms.Form1.ToolStripButton1.PerformClick()
                 Assert.True(Forms.F3_Menu.Visible)
                 Assert.Equal("How to use the program", Forms.F3_Menu.Label1.Text)
                 Assert.Equal("7. Exit closes the program.", Forms.F3_Menu.Label8.Text)
             End Sub)
    End Sub

    <Fact>
    Sub ExitClosesEveryFormHiddenOnesToo()
        OnUi(Sub()
                 StartProgram()
                 Dim start = Forms.Form1
                 start.Button3.PerformClick()
                 Dim hidden = Forms.Selection
                 ' Button2 hides Selection without disposing it, so the test can check that Exit
                 ' also disposes forms that are no longer visible.
                 hidden.Button2.PerformClick()
                 Assert.False(hidden.Visible)
                 start.ToolStripButton3.PerformClick()
                 Assert.True(start.IsDisposed)
                 Assert.True(hidden.IsDisposed)
             End Sub)
    End Sub

End Class
