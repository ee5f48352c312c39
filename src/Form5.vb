''' <summary>
''' Selection form of the reversing (4-way) valves and their coils.
''' </summary>
Public Class Form5

    Private Sub Calculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Calculate.Click

        ' INPUT_ERRORS takes the limits of the chosen refrigerant.
        fluid = ComboBox1.Text
        ' Empty or non-numeric text is reported, and nothing is computed from it.
        If Not READFIELDS(Sub()
                              INPUT_ERRORS()
                              READINPUTS(ComboBox1.Text, TextBox0.Text, TextBox1.Text, TextBox2.Text, TextBox3.Text, TextBox4.Text)
                              DP_suggested = INCHTOMETRIC(DECIMAL_CONVERSION(TextBox5.Text), 4)
                          End Sub) Then Exit Sub
        READCOEFFICIENTS()
        FILLDATAPOINTS()
        READFAMILY()

        DataGridView1.Rows.Clear()
        DataGridView2.Rows.Clear()
        Button3.Visible = True
        FILL4WAYSVALVE()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        DataGridView2.Rows.Clear()
        FINDCOIL_SHF()
        DataGridView2.Visible = True

    End Sub

    Private Sub Cycle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cycle.Click

        If Not READFIELDS(Sub() READINPUTS(ComboBox1.Text, TextBox0.Text, TextBox1.Text, TextBox2.Text, TextBox3.Text, TextBox4.Text)) Then Exit Sub
        SHOWCYCLE()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' INPUTDATA adds the items without clearing them; RANCO is offered again only while the
        ' option is ticked.
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        ComboBox4.Items.Clear()
        ComboBox5.Items.Clear()
        DataGridView1.Rows.Clear()
        DataGridView2.Visible = False
        GroupBox5.Visible = False
        Me.Hide()
        Form1.Show()

    End Sub

End Class
