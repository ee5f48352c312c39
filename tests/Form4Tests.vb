''' <summary>Form4's expansion valves, in metric and US units, and the rules they rest on.</summary>
Public Class Form4Tests

    ''' <summary>
    ''' Form1's Button1 opens Form4 for the electronic valves, so Calculate takes the FILLEEV branch
    ''' with the form's default inputs. The proposal appears both in Label16 and as the grid's
    ''' selected row, and the two must name the same model.
    ''' </summary>
    <Fact>
    Sub ElectronicExpansionValve()
        OnUi(Sub()
                 StartProgram()
                 Forms.Form1.Button1.PerformClick()
                 Dim form = Forms.Form4
                 Assert.True(form.Visible)
                 form.Calculate.PerformClick()
                 Assert.Equal("DPF-T070", form.Label16.Text)
                 Dim listed = Rows(form.DataGridView1)
                 Assert.Equal(16, listed.Count)
                 Assert.Equal("DPF-T070", listed(form.DataGridView1.SelectedRows(0).Index)(0))
             End Sub)
    End Sub

    ''' <summary>
    ''' Button2 opens Form4 on RFKA. Calculate fills DataGridView2 but leaves it hidden. Form4's
    ''' Button3 only makes that grid visible, so the eight sizes counted after the click were
    ''' already listed by Calculate.
    ''' </summary>
    <Fact>
    Sub ThermostaticValveRfkaWithAllItsSizes()
        OnUi(Sub()
                 StartProgram()
                 Forms.Form1.Button2.PerformClick()
                 Dim form = Forms.Form4
                 form.Calculate.PerformClick()
                 Assert.Equal("RFKA 22-IF_03", form.Label16.Text)
                 Assert.False(form.DataGridView2.Visible)
                 form.Button3.PerformClick()
                 Assert.True(form.DataGridView2.Visible)
                 Assert.Equal(8, Rows(form.DataGridView2).Count)
             End Sub)
    End Sub

    <Fact>
    Sub ThermostaticValveRfgbAndBackToRfka()
        OnUi(Sub()
                 StartProgram()
                 Forms.Form1.Button2.PerformClick()
                 Dim form = Forms.Form4
                 ' Setting SelectedItem raises SelectedIndexChanged, so SELECTPRODUCTTYPE runs at
                 ' once. It swaps ComboBox3's items, and on the way back to RFKA it empties
                 ' Label16 before the next Calculate.
                 form.ComboBox5.SelectedItem = "RFGB"
                 Assert.Equal({languages(57), languages(58)}, form.ComboBox3.Items.Cast(Of String).ToArray())
                 form.Calculate.PerformClick()
                 Assert.Equal("RFGB 22-IS-3", form.Label16.Text)
                 Assert.Equal(5, Rows(form.DataGridView2).Count)
                 form.ComboBox5.SelectedItem = "RFKA"
                 Assert.Equal("", form.Label16.Text)
                 form.Calculate.PerformClick()
                 Assert.Equal("RFKA 22-IF_03", form.Label16.Text)
             End Sub)
    End Sub

    <Fact>
    Sub EevLoadFollowsKvAndAValveAbove105PercentIsPassedOver()
        OnUi(Sub()
                 StartProgram()
                 Forms.Form1.Button1.PerformClick()
                 Dim form = Forms.Form4
                 form.TextBox0.Text = "4.2"
                 form.Calculate.PerformClick()
                 For i = 0 To righe - 1
                     ' Each listed row must satisfy EEV_Load_Percentage(i) = KVS * 100 /
                     ' Kv_EEV(i), checked to six places. For example, a KVS of 0.06 gives 120 % on
                     ' a Kv of 0.05 and about 86 % on 0.07.
                     Assert.Equal(KVS * 100, EEV_Load_Percentage(i) * Kv_EEV(i), 6)
                 Next
                 ' The nearest Kv is 0.05, loaded above 105 %, so the next one is proposed.
                 Assert.Equal("DPF-T050", output(indice - 1, 0))
                 Assert.True(EEV_Load_Percentage(indice - 1) > 105)
                 Assert.Equal("DPF-T070", form.Label16.Text)
             End Sub)
    End Sub

    <Fact>
    Sub TxvTakesTheFirstSizeAboveTheNeedAndSaysWhenNoneIsLargeEnough()
        OnUi(Sub()
                 StartProgram()
                 Forms.Form1.Button2.PerformClick()
                 Dim form = Forms.Form4
                 ' A capacity of 4 gives the smaller IF_02 instead of the default IF_03. At 30 no
                 ' RFKA size reaches the need, so Label16 shows languages(51) and Button3, which
                 ' would reveal the sizes, stays hidden.
                 form.TextBox0.Text = "4"
                 form.Calculate.PerformClick()
                 Assert.Equal("RFKA 22-IF_02", form.Label16.Text)
                 form.TextBox0.Text = "30"
                 form.Calculate.PerformClick()
                 Assert.Equal(languages(51), form.Label16.Text)
                 Assert.False(form.Button3.Visible)
             End Sub)
    End Sub

    <Fact>
    Sub UsUnitsSelectTheSameValveWithFahrenheitLabels()
        OnUi(Sub()
                 StartProgram()
                 ' ToolStripButton2 shows the options form. Its Button1 saves, rereads the
                 ' settings and language and relabels before hiding, so forms opened afterwards
                 ' use the chosen units.
                 Forms.Form1.ToolStripButton2.PerformClick()
                 Forms.F1_Options.ComboBox2.SelectedItem = "US (Btu/h)"
                 Forms.F1_Options.Button1.PerformClick()
                 Forms.Form1.Button2.PerformClick()
                 Dim form = Forms.Form4
                 ' The default inputs come out in US units, with 17076 as the capacity text.
                 ' Calculate still proposes the same RFKA size as in metric units, and the MOP
                 ' column is in °F.
                 Assert.Equal("-40 / +50", form.ComboBox2.SelectedItem)
                 Assert.Equal("17076", form.TextBox0.Text)
                 form.Calculate.PerformClick()
                 Assert.Equal("RFKA 22-IF_03", form.Label16.Text)
                 Assert.Equal("MOP (°F)", form.DataGridView1.Columns(5).HeaderText)
                 Assert.Equal("59", Rows(form.DataGridView1)(0)(5))
                 ' In TR the capacity is headed in TR.
                 form.Button2.PerformClick()
                 Forms.Form1.ToolStripButton2.PerformClick()
                 Forms.F1_Options.ComboBox2.SelectedItem = "US (TR)"
                 Forms.F1_Options.Button1.PerformClick()
                 Forms.Form1.Button2.PerformClick()
                 form.Calculate.PerformClick()
                 Assert.Equal(languages(20) + " (TR)", form.DataGridView1.Columns(3).HeaderText)
             End Sub)
    End Sub

End Class
