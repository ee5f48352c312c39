''' <summary>
''' Selection form of the filter driers (FILTER) and the replaceable-core filter driers (HTG).
''' </summary>
Public Class Form6

    Private Sub Calculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Calculate.Click

        ' FILTERFAMILY leaves family holding the last table's code, so FILTER is set again and the
        ' table of the current ComboBox2 and ComboBox3 choice is read.
        If family <> "HTG" Then family = "FILTER"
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
        FILLFILTER()

    End Sub

    Private Sub Cycle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cycle.Click

        If Not READFIELDS(Sub() READINPUTS(ComboBox1.Text, TextBox0.Text, TextBox1.Text, TextBox2.Text, TextBox3.Text, TextBox4.Text)) Then Exit Sub
        SHOWCYCLE()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' INPUTDATA adds these items without clearing them, and HTG hides the filter type.
        ComboBox2.Items.Clear()
        ComboBox4.Items.Clear()
        ComboBox5.Items.Clear()
        ComboBox2.Visible = True
        Label17.Visible = True
        DataGridView1.Rows.Clear()
        Me.Hide()
        Form1.Show()

    End Sub

End Class
