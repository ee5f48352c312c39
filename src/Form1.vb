''' <summary>
''' Start window of the program. Each product-family button hides it, reloads the texts and stores a
''' family code in REF_POINTS. It then opens the database and reads input data and errors, and most
''' buttons then show a follow-on window. The language menu items set REF_POINTS.Language to an
''' index from 1 to 9 and refresh the labels. FILLOPTIONS loads the saved settings into the
''' F1_Options dialog, mapping stored strings back to the current language's texts; it runs at load
''' and again before the dialog opens.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The saved settings and the texts are loaded before the start window is used.
        READ_SETTINGS()
        READLANGUAGE()
        TEXTLABELS()
        ' FILLOPTIONS comes after READLANGUAGE because it builds the unit entries and checkbox
        ' texts from the languages array; it also calls READ_SETTINGS again itself.
        FILLOPTIONS()

    End Sub

    ''' <summary>
    ''' Opens the EEV family. When REF_POINTS.version2 is "EEV_inactive", only a notice is shown and
    ''' no state changes. Otherwise it sets family_EEV to True; Button2 is the only other handler
    ''' that writes that flag.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        If REF_POINTS.version2 = "EEV_inactive" Then
            MsgBox("   COMING SOON   ")
            Exit Sub
        End If

        ' The start window is hidden, not closed, so the form instance and its state stay
        ' available to be shown again.
        Me.Hide()
        ' Texts are reloaded for the current REF_POINTS.Language before the database and input
        ' routines run.
        READLANGUAGE()
        TEXTLABELS()
        ' The family is assigned before OPENDATABASE, INPUTDATA and READ_ERRORS. Those calls take
        ' no arguments, so the choice reaches them only through this shared field.
        REF_POINTS.family = "EEV"
        REF_POINTS.family_EEV = True
        REF_POINTS.OPENDATABASE()
        INPUTDATA()
        READ_ERRORS()

    End Sub



    ''' <summary>
    ''' Same sequence as Button1 with family RFKA and family_EEV set to False, then Form4 is shown;
    ''' there is no inactive check here.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Hide()
        READLANGUAGE()
        TEXTLABELS()
        REF_POINTS.family = "RFKA"
        REF_POINTS.family_EEV = False
        REF_POINTS.OPENDATABASE()
        INPUTDATA()
        READ_ERRORS()
        Form4.Show()

    End Sub

    ''' <summary>
    ''' Same sequence with family MDF, then the Selection window, which MDF shares with BALLVALVE,
    ''' FDF and CHECKVALVE. This handler and every one after Button2 leave REF_POINTS.family_EEV at
    ''' whatever value it already had.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        Me.Hide()
        READLANGUAGE()
        TEXTLABELS()
        REF_POINTS.family = "MDF"
        REF_POINTS.OPENDATABASE()
        INPUTDATA()
        READ_ERRORS()
        Selection.Show()


    End Sub

    ''' <summary>
    ''' Same sequence with family 4WAYSVALVE, followed by Form5.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click


        Me.Hide()
        READLANGUAGE()
        TEXTLABELS()
        REF_POINTS.family = "4WAYSVALVE"
        REF_POINTS.OPENDATABASE()
        INPUTDATA()
        READ_ERRORS()
        Form5.Show()



    End Sub

    ''' <summary>
    ''' Same sequence with family BALLVALVE, followed by the Selection window.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Me.Hide()
        READLANGUAGE()
        TEXTLABELS()
        REF_POINTS.family = "BALLVALVE"
        REF_POINTS.OPENDATABASE()
        INPUTDATA()
        READ_ERRORS()
        Selection.Show()


    End Sub

    ''' <summary>
    ''' Same sequence with family FILTER, followed by Form6.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Me.Hide()
        READLANGUAGE()
        TEXTLABELS()
        REF_POINTS.family = "FILTER"
        REF_POINTS.OPENDATABASE()
        INPUTDATA()
        READ_ERRORS()
        Form6.Show()

    End Sub

    ''' <summary>
    ''' HTG opens the same Form6 as FILTER, so the two differ only in the family code stored before
    ''' it is shown.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        Me.Hide()
        READLANGUAGE()
        TEXTLABELS()
        REF_POINTS.family = "HTG"
        REF_POINTS.OPENDATABASE()
        INPUTDATA()
        READ_ERRORS()
        Form6.Show()

    End Sub

    ''' <summary>
    ''' Same sequence with family SIGHTGLASS, followed by Form7.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

        Me.Hide()
        READLANGUAGE()
        TEXTLABELS()
        REF_POINTS.family = "SIGHTGLASS"
        REF_POINTS.OPENDATABASE()
        INPUTDATA()
        READ_ERRORS()
        Form7.Show()

    End Sub

    ''' <summary>
    ''' Same sequence with family FDF, followed by the Selection window.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click


        Me.Hide()
        READLANGUAGE()
        TEXTLABELS()
        REF_POINTS.family = "FDF"
        REF_POINTS.OPENDATABASE()
        INPUTDATA()
        READ_ERRORS()
        Selection.Show()

    End Sub

    ''' <summary>
    ''' Same sequence with family CHECKVALVE, followed by the Selection window.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        Me.Hide()
        READLANGUAGE()
        TEXTLABELS()
        REF_POINTS.family = "CHECKVALVE"
        REF_POINTS.OPENDATABASE()
        INPUTDATA()
        READ_ERRORS()
        Selection.Show()

    End Sub

    ''' <summary>
    ''' Each language item checks itself and unchecks the other eight, so exactly one stays marked.
    ''' It then sets Language: English 1, Deutsch 2, Français 3, Italiano 4, Español 5, Chinese 6,
    ''' Russian 7, Japanese 8, Korean 9. This is the same order as the ComboBox1 list built in
    ''' FILLOPTIONS.
    ''' </summary>
    Private Sub EnglishToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglishToolStripMenuItem.Click

        EnglishToolStripMenuItem.Checked = True
        DeutschToolStripMenuItem.Checked = False
        FrancaiseToolStripMenuItem.Checked = False
        ItalianoToolStripMenuItem.Checked = False
        EspanolToolStripMenuItem.Checked = False
        ChineseToolStripMenuItem.Checked = False
        RussianToolStripMenuItem.Checked = False
        JapaneseToolStripMenuItem.Checked = False
        KoreanToolStripMenuItem.Checked = False
        ' The index is set before READLANGUAGE and TEXTLABELS, so the reload uses the new choice.
        REF_POINTS.Language = 1
        READLANGUAGE()
        TEXTLABELS()

    End Sub

    Private Sub DeutschToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeutschToolStripMenuItem.Click

        EnglishToolStripMenuItem.Checked = False
        DeutschToolStripMenuItem.Checked = True
        FrancaiseToolStripMenuItem.Checked = False
        ItalianoToolStripMenuItem.Checked = False
        EspanolToolStripMenuItem.Checked = False
        ChineseToolStripMenuItem.Checked = False
        RussianToolStripMenuItem.Checked = False
        JapaneseToolStripMenuItem.Checked = False
        KoreanToolStripMenuItem.Checked = False
        REF_POINTS.Language = 2
        READLANGUAGE()
        TEXTLABELS()

    End Sub

    Private Sub FrancaiseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrancaiseToolStripMenuItem.Click

        EnglishToolStripMenuItem.Checked = False
        DeutschToolStripMenuItem.Checked = False
        FrancaiseToolStripMenuItem.Checked = True
        ItalianoToolStripMenuItem.Checked = False
        EspanolToolStripMenuItem.Checked = False
        ChineseToolStripMenuItem.Checked = False
        RussianToolStripMenuItem.Checked = False
        JapaneseToolStripMenuItem.Checked = False
        KoreanToolStripMenuItem.Checked = False
        REF_POINTS.Language = 3
        READLANGUAGE()
        TEXTLABELS()

    End Sub

    Private Sub ItalianoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItalianoToolStripMenuItem.Click

        EnglishToolStripMenuItem.Checked = False
        DeutschToolStripMenuItem.Checked = False
        FrancaiseToolStripMenuItem.Checked = False
        ItalianoToolStripMenuItem.Checked = True
        EspanolToolStripMenuItem.Checked = False
        ChineseToolStripMenuItem.Checked = False
        RussianToolStripMenuItem.Checked = False
        JapaneseToolStripMenuItem.Checked = False
        KoreanToolStripMenuItem.Checked = False
        REF_POINTS.Language = 4
        READLANGUAGE()
        TEXTLABELS()


    End Sub

    Private Sub EspanolToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EspanolToolStripMenuItem.Click

        EnglishToolStripMenuItem.Checked = False
        DeutschToolStripMenuItem.Checked = False
        FrancaiseToolStripMenuItem.Checked = False
        ItalianoToolStripMenuItem.Checked = False
        EspanolToolStripMenuItem.Checked = True
        ChineseToolStripMenuItem.Checked = False
        RussianToolStripMenuItem.Checked = False
        JapaneseToolStripMenuItem.Checked = False
        KoreanToolStripMenuItem.Checked = False
        REF_POINTS.Language = 5
        READLANGUAGE()
        TEXTLABELS()

    End Sub

    Private Sub ChineseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChineseToolStripMenuItem.Click

        EnglishToolStripMenuItem.Checked = False
        DeutschToolStripMenuItem.Checked = False
        FrancaiseToolStripMenuItem.Checked = False
        ItalianoToolStripMenuItem.Checked = False
        EspanolToolStripMenuItem.Checked = False
        ChineseToolStripMenuItem.Checked = True
        RussianToolStripMenuItem.Checked = False
        JapaneseToolStripMenuItem.Checked = False
        KoreanToolStripMenuItem.Checked = False
        REF_POINTS.Language = 6
        READLANGUAGE()
        TEXTLABELS()

    End Sub

    Private Sub RussianToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RussianToolStripMenuItem.Click

        EnglishToolStripMenuItem.Checked = False
        DeutschToolStripMenuItem.Checked = False
        FrancaiseToolStripMenuItem.Checked = False
        ItalianoToolStripMenuItem.Checked = False
        EspanolToolStripMenuItem.Checked = False
        ChineseToolStripMenuItem.Checked = False
        RussianToolStripMenuItem.Checked = True
        JapaneseToolStripMenuItem.Checked = False
        KoreanToolStripMenuItem.Checked = False
        REF_POINTS.Language = 7
        READLANGUAGE()
        TEXTLABELS()

    End Sub

    Private Sub JapaneseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JapaneseToolStripMenuItem.Click

        EnglishToolStripMenuItem.Checked = False
        DeutschToolStripMenuItem.Checked = False
        FrancaiseToolStripMenuItem.Checked = False
        ItalianoToolStripMenuItem.Checked = False
        EspanolToolStripMenuItem.Checked = False
        ChineseToolStripMenuItem.Checked = False
        RussianToolStripMenuItem.Checked = False
        JapaneseToolStripMenuItem.Checked = True
        KoreanToolStripMenuItem.Checked = False
        REF_POINTS.Language = 8
        READLANGUAGE()
        TEXTLABELS()

    End Sub

    Private Sub KoreanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KoreanToolStripMenuItem.Click

        EnglishToolStripMenuItem.Checked = False
        DeutschToolStripMenuItem.Checked = False
        FrancaiseToolStripMenuItem.Checked = False
        ItalianoToolStripMenuItem.Checked = False
        EspanolToolStripMenuItem.Checked = False
        ChineseToolStripMenuItem.Checked = False
        RussianToolStripMenuItem.Checked = False
        JapaneseToolStripMenuItem.Checked = False
        KoreanToolStripMenuItem.Checked = True
        REF_POINTS.Language = 9
        READLANGUAGE()
        TEXTLABELS()

    End Sub

    ''' <summary>
    ''' Application.Exit closes every open form, including the hidden start window, and ends the
    ''' message loop.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click

        Application.Exit()

    End Sub

    ''' <summary>
    ''' FILLOPTIONS runs before Show, so the dialog reflects the settings re-read by READ_SETTINGS
    ''' and the texts of the current language.
    ''' </summary>
    Private Sub ToolStripButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click

        FILLOPTIONS()

        F1_Options.Show()

    End Sub

    ' Puts the saved settings into the options dialog, whose controls INPUTDATA and INPUT_ERRORS
    ' read; run at start and by the Options button.
    Private Sub FILLOPTIONS()

        ' Both lists are cleared first because FILLOPTIONS runs on every opening of the dialog;
        ' otherwise the items would be added again each time.
        F1_Options.ComboBox1.Items.Clear()

        F1_Options.ComboBox1.Items.Add("English")
        F1_Options.ComboBox1.Items.Add("Deutsch")
        F1_Options.ComboBox1.Items.Add("Français")
        F1_Options.ComboBox1.Items.Add("Italiano")
        F1_Options.ComboBox1.Items.Add("Español")
        F1_Options.ComboBox1.Items.Add("中國的")
        F1_Options.ComboBox1.Items.Add("русский")
        F1_Options.ComboBox1.Items.Add("日本の")
        F1_Options.ComboBox1.Items.Add("한국의")
        ' The unit entries are built from languages(136) and languages(137), so they follow
        ' whichever language is loaded at that moment.
        F1_Options.ComboBox2.Items.Clear()
        F1_Options.ComboBox2.Items.Add(languages(136))
        F1_Options.ComboBox2.Items.Add(languages(137) + " (Btu/h)")
        F1_Options.ComboBox2.Items.Add(languages(137) + " (TR)")

        ' Settings are read after the lists are built, so the stored values can be compared with
        ' the new item texts.
        READ_SETTINGS()

        ' A stored unit text may equal the entry lang_righe positions further on, and each such
        ' value is rewritten to the base entry so it equals a ComboBox2 item. Example: a saved
        ' languages(137 + lang_righe) + " (TR)" becomes languages(137) + " (TR)", the third item.
        ' This changes only the in-memory array; nothing is written here.
        If output_settings(0, 2) = languages(136 + lang_righe) Then output_settings(0, 2) = languages(136)
        If output_settings(0, 2) = languages(137 + lang_righe) + " (Btu/h)" Then output_settings(0, 2) = languages(137) + " (Btu/h)"
        If output_settings(0, 2) = languages(137 + lang_righe) + " (TR)" Then output_settings(0, 2) = languages(137) + " (TR)"

        ' SelectedItem is matched against the item strings, which is why the normalising above has
        ' to come first.
        F1_Options.ComboBox1.SelectedItem = output_settings(0, 1)
        F1_Options.ComboBox2.SelectedItem = output_settings(0, 2)

        ' The checkbox settings in columns 0 and 3 are normalised the same way, to languages(134)
        ' or languages(135).
        If output_settings(0, 0) = languages(134 + lang_righe) Then output_settings(0, 0) = languages(134)
        If output_settings(0, 0) = languages(135 + lang_righe) Then output_settings(0, 0) = languages(135)
        If output_settings(0, 3) = languages(134 + lang_righe) Then output_settings(0, 3) = languages(134)
        If output_settings(0, 3) = languages(135 + lang_righe) Then output_settings(0, 3) = languages(135)

        ' Entry 134 checks the box and 135 unchecks it; any other value leaves the box as it was.
        If output_settings(0, 0) = languages(134) Then F1_Options.CheckBox1.Checked = True
        If output_settings(0, 0) = languages(135) Then F1_Options.CheckBox1.Checked = False

        ' The box shows the stored word itself as its caption.
        F1_Options.CheckBox1.Text = output_settings(0, 0)

        ' version decides whether CheckBox2 and Label5 are offered; any value other than
        ' "internal" or "external" leaves their visibility unchanged.
        If version = "internal" Then
            F1_Options.CheckBox2.Visible = True
            F1_Options.Label5.Visible = True
        End If

        If version = "external" Then
            F1_Options.CheckBox2.Visible = False
            F1_Options.Label5.Visible = False
        End If

        ' CheckBox2 is still set from column 3 when it is hidden.
        If output_settings(0, 3) = languages(134) Then F1_Options.CheckBox2.Checked = True
        If output_settings(0, 3) = languages(135) Then F1_Options.CheckBox2.Checked = False

        F1_Options.CheckBox2.Text = output_settings(0, 3)

    End Sub

    ''' <summary>
    ''' F3_Menu opens while the start window stays visible.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        F3_Menu.Show()

    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub
End Class
