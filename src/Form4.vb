''' <summary>
''' Selection form of the electronic (EEV) and thermostatic (RFKA, RFGB) expansion valves.
''' </summary>
Public Class Form4

    ''' <summary>
    ''' The pressure drops of this form: TextBox5 is the one the thermostatic valves read from
    ''' Indata(10); the others go to the liquid (8), suction (4) and discharge (6) lines.
    ''' </summary>
    Private Sub READDROPS()
        Indata(10) = INCHTOMETRIC(DECIMAL_CONVERSION(TextBox5.Text), 4)
        Indata(8) = INCHTOMETRIC(DECIMAL_CONVERSION(TextBox6.Text), 4)
        Indata(4) = INCHTOMETRIC(DECIMAL_CONVERSION(TextBox7.Text), 4)
        Indata(6) = INCHTOMETRIC(DECIMAL_CONVERSION(TextBox8.Text), 4)
    End Sub

    Private Sub Calculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Calculate.Click

        ' INPUT_ERRORS takes the limits of the chosen refrigerant.
        fluid = ComboBox1.Text
        ' Empty or non-numeric text is reported, and nothing is computed from it.
        If Not READFIELDS(Sub()
                              INPUT_ERRORS()
                              READINPUTS(ComboBox1.Text, TextBox0.Text, TextBox1.Text, TextBox2.Text, TextBox3.Text, TextBox4.Text)
                              READDROPS()
                          End Sub) Then Exit Sub
        READCOEFFICIENTS()
        FILLDATAPOINTS()
        READFAMILY()

        DataGridView1.Rows.Clear()
        DataGridView2.Rows.Clear()
        If family_EEV Then
            FILLEEV()
        ElseIf ComboBox5.SelectedItem = "RFKA" Then
            FILLTXV_RFKA()
        ElseIf ComboBox5.SelectedItem = "RFGB" Then
            FILLTXV_RFGB()
        End If

    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged

        SELECTPRODUCTTYPE()

    End Sub

    Private Sub TextBox1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Leave

        Try
            INPUT_TEMPERATURERANGE()
        Catch ex As InvalidCastException
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        DataGridView2.Visible = True

    End Sub

    Private Sub Cycle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cycle.Click

        If Not READFIELDS(Sub()
                              READINPUTS(ComboBox1.Text, TextBox0.Text, TextBox1.Text, TextBox2.Text, TextBox3.Text, TextBox4.Text)
                              READDROPS()
                          End Sub) Then Exit Sub
        SHOWCYCLE()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' The EEV family hides the thermostatic valves' options and INPUTDATA adds its product
        ' without clearing the list, so both are undone before the form opens again.
        ComboBox5.Items.Clear()
        ComboBox2.Visible = True
        ComboBox3.Visible = True
        ComboBox4.Visible = True
        Label13.Visible = True
        Label14.Visible = True
        Label17.Visible = True
        DataGridView1.Rows.Clear()
        DataGridView2.Visible = False
        GroupBox5.Visible = False
        Me.Hide()
        Form1.Show()

    End Sub

End Class
