''' <summary>Reversing valves, filter driers, sight glasses and their rules.</summary>
Public Class Form567Tests

    ''' <summary>
    ''' Form1's Button4 opens Form5, and Calculate proposes SHF-37 from the defaults. Button3 then
    ''' empties DataGridView2, runs FINDCOIL_SHF and shows the grid. Its first coil reads 220 to
    ''' 240, AC.
    ''' </summary>
    <Fact>
    Sub ReversingValveAndItsCoil()
        OnUi(Sub()
                 StartProgram()
                 Forms.Form1.Button4.PerformClick()
                 Dim form = Forms.Form5
                 form.Calculate.PerformClick()
                 Assert.Equal("SHF-37", form.Label16.Text)
                 form.Button3.PerformClick()
                 Assert.True(form.DataGridView2.Visible)
                 Dim coil = Rows(form.DataGridView2)(0)
                 Assert.Equal({"220 to 240", "AC", languages(63)}, coil.Skip(2).Take(3).ToArray())
                 ' Both grids must refuse edits, so no listed value can be changed in place.
                 Assert.True(AllReadOnly(form.DataGridView1) And AllReadOnly(form.DataGridView2))

                 ' No heat pump valve is large enough, and none of the standard ones is offered.
                 form.ComboBox5.SelectedItem = languages(60)
                 form.TextBox0.Text = "200"
                 form.Calculate.PerformClick()
                 Assert.Equal(languages(51), form.Label16.Text)
                 ' Even the largest valve's drop exceeds the inlet pressure.
                 form.TextBox0.Text = "5000"
                 form.Calculate.PerformClick()
                 Assert.Equal(languages(51), form.Label16.Text)
             End Sub)
    End Sub

    <Fact>
    Sub RancoVersionIsOfferedWhenTheOptionIsTicked()
        OnUi(Sub()
                 StartProgram()
                 ' RANCO is absent while CheckBox2 is off. Back is pressed before changing the
                 ' option because Form5's Button2 clears ComboBox2 to ComboBox5. Reopening through
                 ' Button4 then builds fresh lists rather than adding to the old ones.
                 Forms.Form1.Button4.PerformClick()
                 Assert.DoesNotContain("RANCO", Forms.Form5.ComboBox5.Items.Cast(Of String))
                 Forms.Form5.Button2.PerformClick()
                 Forms.Form1.ToolStripButton2.PerformClick()
                 ' Button1 stores the ticked state through SAVESETTINGS and reads the settings
                 ' back before Form5 is opened again.
                 Forms.F1_Options.CheckBox2.Checked = True
                 Forms.F1_Options.Button1.PerformClick()
                 Forms.Form1.Button4.PerformClick()
                 Dim form = Forms.Form5
                 form.ComboBox5.SelectedItem = "RANCO"
                 form.ComboBox2.SelectedItem = "DC"
                 form.ComboBox3.SelectedItem = "24"
                 form.Calculate.PerformClick()
                 ' With RANCO, DC and 24 chosen, the proposed model ends in R. Every coil then
                 ' listed matches 24 and DC, and the coil grid's column 1 is headed by
                 ' languages(158).
                 Assert.EndsWith("R", form.Label16.Text)
                 form.Button3.PerformClick()
                 Assert.Equal(languages(158), form.DataGridView2.Columns(1).HeaderText)
                 Dim coils = Rows(form.DataGridView2)
                 Assert.NotEmpty(coils)
                 Assert.True(AllReadOnly(form.DataGridView2))
                 Assert.All(coils, Sub(c) Assert.Equal({"24", "DC", languages(63)}, c.Skip(2).Take(3).ToArray()))
             End Sub)
    End Sub

    <Fact>
    Sub CvOfAKvWithADecimalCommaInUsUnits()
        OnUi(Sub()
                 StartProgram()
                 Forms.Form1.Button4.PerformClick()
                 Forms.Form5.Calculate.PerformClick()
                 ' SHF-7's Kv shows as 2.2 in metric units. In US units the same column holds Cv =
                 ' 1.156 × Kv, and 2.2 × 1.156 = 2.543, shown as 2.54. This only works if the
                 ' stored Kv with its decimal comma is parsed as 2.2.
                 Dim metric = Rows(Forms.Form5.DataGridView1).First(Function(r) r(0) = "SHF-7")
                 Assert.Equal("2.2", metric(4))
                 Forms.Form5.Button2.PerformClick()
                 Forms.Form1.ToolStripButton2.PerformClick()
                 Forms.F1_Options.ComboBox2.SelectedItem = "US (TR)"
                 Forms.F1_Options.Button1.PerformClick()
                 Forms.Form1.Button4.PerformClick()
                 Forms.Form5.Calculate.PerformClick()
                 Dim us = Rows(Forms.Form5.DataGridView1).First(Function(r) r(0) = "SHF-7")
                 Assert.Equal("2.54", us(4))
             End Sub)
    End Sub

    <Fact>
    Sub FilterDrierReadsTheTableOfTheCurrentChoice()
        OnUi(Sub()
                 StartProgram()
                 ' Form1's Button6 opens Form6 on the FILTER family. The defaults list STG-B-
                 ' models, the ComboBox3 choice switches to STG-F-, and the ComboBox2 type
                 ' languages(69) switches to DTG-F- with eight columns. Each model prefix shows
                 ' which table the current choice read.
                 Forms.Form1.Button6.PerformClick()
                 Dim form = Forms.Form6
                 Dim models = Function() Rows(form.DataGridView1).Select(Function(r) r(0)).ToList()
                 form.Calculate.PerformClick()
                 Assert.NotEmpty(models())
                 Assert.All(models(), Sub(m) Assert.StartsWith("STG-B-", m))
                 form.ComboBox3.SelectedItem = "80% 3A + 20% alumina"
                 form.Calculate.PerformClick()
                 Assert.NotEmpty(models())
                 Assert.All(models(), Sub(m) Assert.StartsWith("STG-F-", m))
                 form.ComboBox2.SelectedItem = languages(69)
                 form.Calculate.PerformClick()
                 Assert.NotEmpty(models())
                 Assert.All(models(), Sub(m) Assert.StartsWith("DTG-F-", m))
                 Assert.Equal(8, form.DataGridView1.ColumnCount)
             End Sub)
    End Sub

    <Fact>
    Sub FilterToleranceBoundsThePressureDrop()
        OnUi(Sub()
                 StartProgram()
                 Forms.Form1.Button6.PerformClick()
                 Dim form = Forms.Form6
                 ' Each listed drop is divided by DP_suggested. Under +/- 10 %, a suggested drop
                 ' of 0.2 lets only drops from 0.18 to 0.22 through, so the narrow band must keep
                 ' fewer rows than +/- 50 %.
                 Dim drops = Function() Rows(form.DataGridView1).Select(Function(r) CDbl(r(5)) / DP_suggested).ToList()
                 form.ComboBox5.SelectedItem = "+/- 50%"
                 form.Calculate.PerformClick()
                 Dim wide = drops()
                 form.ComboBox5.SelectedItem = "+/- 10%"
                 form.Calculate.PerformClick()
                 Dim narrow = drops()
                 Assert.NotEmpty(narrow)
                 Assert.True(narrow.Count < wide.Count)
                 Assert.All(narrow, Sub(d) Assert.InRange(d, 0.9, 1.1))
                 Assert.All(wide, Sub(d) Assert.InRange(d, 0.5, 1.5))
             End Sub)
    End Sub

    <Fact>
    Sub ReplaceableCoreFilterDrier()
        OnUi(Sub()
                 StartProgram()
                 ' Button7 opens Form6 for HTG, with ComboBox2 hidden, and Calculate leaves family
                 ' at HTG. Every row must reach column 10 and fill it, and column 8 is headed by
                 ' languages(160).
                 Forms.Form1.Button7.PerformClick()
                 Dim form = Forms.Form6
                 Assert.False(form.ComboBox2.Visible)
                 form.Calculate.PerformClick()
                 Dim listed = Rows(form.DataGridView1)
                 Assert.NotEmpty(listed)
                 Assert.All(listed, Sub(r) Assert.StartsWith("HTG-", r(0)))
                 Assert.Equal(languages(160), form.DataGridView1.Columns(8).HeaderText)
                 Assert.All(listed, Sub(r) Assert.NotEqual("", r(10)))
             End Sub)
    End Sub

    <Fact>
    Sub SightGlassWithVelocityLimitsOfTheRefrigerant()
        OnUi(Sub()
                 StartProgram()
                 ' Button11 opens Form7. Columns 4 and 5 hold the velocity limits of the
                 ' refrigerant, and the sixth listed row notes a condensing pressure above its
                 ' MOP.
                 Forms.Form1.Button11.PerformClick()
                 Dim form = Forms.Form7
                 form.Calculate.PerformClick()
                 Dim listed = Rows(form.DataGridView1)
                 Assert.Equal(6, listed.Count)
                 ' R134a with a 30 °C liquid: 50 + 30 * 5 / 15 and 200 + 25 * 5 / 15.
                 Assert.Equal({"< 60", "> 208"}, listed(0).Skip(4).Take(2).ToArray())
                 Assert.Equal("P cond. > MOP", listed(5)(7))
                 Assert.True(AllReadOnly(form.DataGridView1))
                 ' Calculate copies ComboBox1 into fluid, so switching to R22 changes the limits
                 ' without reopening the form.
                 form.ComboBox1.SelectedItem = "R22"
                 form.Calculate.PerformClick()
                 Assert.Equal({"< 35", "> 103"}, Rows(form.DataGridView1)(0).Skip(4).Take(2).ToArray())
             End Sub)
    End Sub

End Class
