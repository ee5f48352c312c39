''' <summary>
''' Selection form of the sight glasses.
''' </summary>
Public Class Form7

    Private Sub Calculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Calculate.Click

        ' INPUT_ERRORS takes the limits of the chosen refrigerant.
        fluid = ComboBox1.Text
        ' Empty or non-numeric text is reported, and nothing is computed from it.
        If Not READFIELDS(Sub()
                              INPUT_ERRORS()
                              READINPUTS(ComboBox1.Text, TextBox0.Text, TextBox1.Text, TextBox2.Text, TextBox3.Text, TextBox4.Text)
                          End Sub) Then Exit Sub
        READCOEFFICIENTS()
        FILLDATAPOINTS()
        READFAMILY()

        DataGridView1.Rows.Clear()
        FILLSIGHTGLASS()

    End Sub

    Private Sub Cycle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cycle.Click

        If Not READFIELDS(Sub() READINPUTS(ComboBox1.Text, TextBox0.Text, TextBox1.Text, TextBox2.Text, TextBox3.Text, TextBox4.Text)) Then Exit Sub
        SHOWCYCLE()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' INPUTDATA adds the connections without clearing them.
        ComboBox4.Items.Clear()
        DataGridView1.Rows.Clear()
        Me.Hide()
        Form1.Show()

    End Sub

End Class
