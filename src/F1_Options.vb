''' <summary>
''' Options dialog. Form1's Options button fills it; it is hidden, not closed, because INPUTDATA
''' and INPUT_ERRORS read its choices.
''' </summary>
Public Class F1_Options

    ' The check boxes show the on or off text of their state; SAVESETTINGS stores that text.
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        CheckBox1.Text = If(CheckBox1.Checked, languages(134), languages(135))

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged

        CheckBox2.Text = If(CheckBox2.Checked, languages(134), languages(135))

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        DELETESETTINGS()
        SAVESETTINGS()
        READ_SETTINGS()
        READLANGUAGE()
        TEXTLABELS()
        Me.Hide()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Me.Hide()

    End Sub

End Class
