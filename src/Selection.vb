''' <summary>
''' Selection form of the MDF, FDF, ball valve and check valve families.
''' </summary>
Public Class Selection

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

        ' The fills add rows, so the grids are emptied first. The coil button is offered again
        ' for the families that have coils.
        DataGridView1.Rows.Clear()
        DataGridView2.Rows.Clear()
        Button3.Visible = (family = "MDF" Or family = "FDF")
        If family = "MDF" Then FILLMDF()
        If family = "FDF" Then FILLFDF()
        If family = "BALLVALVE" Then FILLBALLVALVE()
        If family = "CHECKVALVE" Then FILLCHECKVALVE()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        DataGridView2.Rows.Clear()
        If family = "MDF" Then FINDCOILMDF()
        If family = "FDF" Then FINDCOILFDF()
        DataGridView2.Visible = True

    End Sub

    Private Sub Cycle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cycle.Click

        If Not READFIELDS(Sub() READINPUTS(ComboBox1.Text, TextBox0.Text, TextBox1.Text, TextBox2.Text, TextBox3.Text, TextBox4.Text)) Then Exit Sub
        SHOWCYCLE()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' INPUTDATA adds the family's items without clearing them and hides what the family does
        ' not use, so both are undone before another family opens this form.
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        ComboBox4.Items.Clear()
        Label17.Visible = True
        ComboBox2.Visible = True
        DataGridView1.Rows.Clear()
        DataGridView2.Visible = False
        Label20.Visible = False
        Label21.Visible = False
        GroupBox5.Visible = False
        Me.Hide()
        Form1.Show()

    End Sub

End Class
