''' <summary>The Selection form's valves, the cycle, the input check and Back, and the rules they rest on.</summary>
Public Class SelectionTests

    ''' <summary>Opens the Selection form with a Form1 product button and presses Calculate.</summary>
    Private Shared Function Calculate(ByVal productButton As Button) As Selection
        ' The product button opens the Selection form for its family, so Calculate runs on that
        ' family's default inputs and lists.
        productButton.PerformClick()
        Forms.Selection.Calculate.PerformClick()
        Return Forms.Selection
    End Function

    <Fact>
    Sub SolenoidValveMdfAndItsCoil()
        OnUi(Sub()
                 StartProgram()
                 ' Button3 of Form1 opens the MDF family. Calculate shows the coil button because
                 ' family is MDF. Its click empties DataGridView2, runs FINDCOILMDF and shows the
                 ' grid.
                 Dim form = Calculate(Forms.Form1.Button3)
                 Assert.Equal("MDF-16M12", form.Label16.Text)
                 Assert.Equal(8, Rows(form.DataGridView1).Count)
                 Assert.True(form.Button3.Visible)
                 form.Button3.PerformClick()
                 Assert.True(form.DataGridView2.Visible)
                 Assert.Equal("MC-230AC", Rows(form.DataGridView2)(0)(0))
             End Sub)
    End Sub

    <Fact>
    Sub SolenoidValveFdfClosedAndOpenWithTheirCoils()
        OnUi(Sub()
                 StartProgram()
                 ' FDF's default proposal ends in NC. Choosing languages(74) in ComboBox4 lists
                 ' only models ending in NO, and the coil search then yields FCN coils instead of
                 ' FC.
                 Dim form = Calculate(Forms.Form1.Button12)
                 Assert.Equal("FDF-17NC", form.Label16.Text)
                 form.Button3.PerformClick()
                 Assert.Equal("FC-230AC", Rows(form.DataGridView2)(0)(0))

                 form.ComboBox4.SelectedItem = languages(74)
                 form.Calculate.PerformClick()
                 Assert.Equal("FDF-17NO", form.Label16.Text)
                 Assert.True(Rows(form.DataGridView1).All(Function(r) r(0).EndsWith("NO")))
                 form.Button3.PerformClick()
                 Assert.Equal("FCN-230AC", Rows(form.DataGridView2)(0)(0))
             End Sub)
    End Sub

    <Fact>
    Sub BallValve()
        OnUi(Sub()
                 StartProgram()
                 ' Ball valves have no coils, so Calculate sets Button3 hidden, and Label21 stays
                 ' hidden as well.
                 Dim form = Calculate(Forms.Form1.Button5)
                 Assert.Equal("SBV-10", form.Label16.Text)
                 Assert.False(form.Button3.Visible)
                 Assert.False(form.Label21.Visible)
                 ' A valve far larger than the need is still proposed.
                 form.TextBox0.Text = "1"
                 form.Calculate.PerformClick()
                 Assert.Equal("SBV-6", form.Label16.Text)
                 form.TextBox0.Text = "45"
                 ' With access valve: one valve breaks its OPD limit and the notes column is added.
                 form.ComboBox3.SelectedItem = languages(68)
                 form.Calculate.PerformClick()
                 ' The proposal stays SBV-10A, while the last listed row, SBV-42A of size 42,
                 ' carries the OPD note in column 7.
                 Assert.Equal("SBV-10A", form.Label16.Text)
                 Dim last = Rows(form.DataGridView1).Last()
                 Assert.Equal({"SBV-42A", "42", "OPD > Max. OPD"}, {last(0), last(2), last(7)})
             End Sub)
    End Sub

    <Fact>
    Sub CheckValve()
        OnUi(Sub()
                 StartProgram()
                 Dim form = Calculate(Forms.Form1.Button8)
                 ' Form1's Button8 opens the check valves. The defaults list nine models and
                 ' propose YCV-12S.
                 Assert.Equal("YCV-12S", form.Label16.Text)
                 Assert.Equal(9, Rows(form.DataGridView1).Count)
             End Sub)
    End Sub

    <Fact>
    Sub CycleTableShowsTheTenPointsOfTheInputs()
        OnUi(Sub()
                 StartProgram()
                 Forms.Form1.Button3.PerformClick()
                 ' Cycle reads the inputs without INPUT_ERRORS, and SHOWCYCLE fills Form3's grid
                 ' and shows the form.
                 Forms.Selection.Cycle.PerformClick()
                 Dim points = Rows(Forms.Form3.DataGridView1)
                 Assert.True(Forms.Form3.Visible)
                 Assert.Equal(10, points.Count)
                 ' Evaporating 5 °C with 5 K superheat; condensing 45 °C with 5 K subcooling.
                 Assert.Equal(10.0, CDbl(points(0)(1)), 1)
                 Assert.Equal(40.0, CDbl(points(6)(1)), 1)
                 Assert.True(AllReadOnly(Forms.Form3.DataGridView1))
                 ' A second Cycle still gives ten rows, so the table is refilled rather than added
                 ' to.
                 Forms.Selection.Cycle.PerformClick()
                 Assert.Equal(10, Rows(Forms.Form3.DataGridView1).Count)
             End Sub)
    End Sub

    <Fact>
    Sub InputCheckShowsTheLimitAndResetsTheField()
        OnUi(Sub()
                 ' The shipped setting has the check on; it is in effect without opening Options.
                 StartProgram()
                 Forms.Form1.Button3.PerformClick()
                 Dim form = Forms.Selection
                 ' -80 and 90 lie outside the limits, so two messages appear and the fields fall
                 ' back to -40 and 65. Indata(0) ends up as -40 because Calculate runs
                 ' INPUT_ERRORS before READINPUTS inside READFIELDS.
                 form.TextBox1.Text = "-80"
                 form.TextBox2.Text = "90"
                 Assert.Equal(2, AnswerMessageBoxes(Sub() form.Calculate.PerformClick()))
                 Assert.Equal("-40", form.TextBox1.Text)
                 Assert.Equal("65", form.TextBox2.Text)
                 ' The reset values are what the selection was computed with.
                 Assert.Equal(-40.0, Indata(0))

                 ' With the check off, nothing is reset.
                 Forms.F1_Options.CheckBox1.Checked = False
                 ' F1_Options is only hidden and INPUT_ERRORS reads its check box directly, so
                 ' unticking takes effect without Button1 or saving.
                 form.TextBox1.Text = "-80"
                 Assert.Equal(0, AnswerMessageBoxes(Sub() form.Calculate.PerformClick()))
                 Assert.Equal("-80", form.TextBox1.Text)

                 ' An empty field is reported, and the program goes on.
                 form.TextBox0.Text = ""
                 ' READFIELDS reports the empty text once and returns False, so Calculate and
                 ' Cycle both stop before computing.
                 Assert.Equal(1, AnswerMessageBoxes(Sub() form.Calculate.PerformClick()))
                 Assert.Equal(1, AnswerMessageBoxes(Sub() form.Cycle.PerformClick()))
             End Sub)
    End Sub

    <Fact>
    Sub BackShowsForm1AndTheNextFamilyHasOnlyItsOwnLists()
        OnUi(Sub()
                 StartProgram()
                 ' Back clears ComboBox2 to ComboBox4 and hides the form. Opening the ball valves
                 ' after MDF therefore leaves only their own two items in each list.
                 Forms.Form1.Button3.PerformClick()
                 Forms.Selection.Button2.PerformClick()
                 Assert.False(Forms.Selection.Visible)
                 Assert.True(Forms.Form1.Visible)
                 Forms.Form1.Button5.PerformClick()
                 Assert.Equal({languages(57), languages(58)}, Forms.Selection.ComboBox4.Items.Cast(Of String).ToArray())
                 Assert.Equal({languages(67), languages(68)}, Forms.Selection.ComboBox3.Items.Cast(Of String).ToArray())
             End Sub)
    End Sub

    <Fact>
    Sub UsUnitsShowPsiFahrenheitAndTheNotFeasibleMark()
        OnUi(Sub()
                 StartProgram()
                 Forms.Form1.ToolStripButton2.PerformClick()
                 Forms.F1_Options.ComboBox2.SelectedItem = "US (TR)"
                 Forms.F1_Options.Button1.PerformClick()
                 ' In US (TR) the default capacity shows as 12.8 TR while capacity holds 45, since
                 ' 12.8 × 3.517 ≈ 45 kW. Indata(0) keeps 5 °C, so the computation works in metric
                 ' units.
                 Dim form = Calculate(Forms.Form1.Button3)
                 Assert.Equal("12.8", form.TextBox0.Text)
                 Assert.Equal(45.0, capacity, 0)
                 Assert.Equal(5.0, Indata(0), 6)
                 Assert.Equal({"DP (psi)", "DT (°F)"}, {form.DataGridView1.Columns(5).HeaderText, form.DataGridView1.Columns(6).HeaderText})
                 ' The smallest valve's drop exceeds the inlet pressure: no temperature drop.
                 Assert.Equal(languages(54), Rows(form.DataGridView1)(0)(6))
             End Sub)
    End Sub

    <Fact>
    Sub CycleMatchesKnownPropertyValues()
        OnUi(Sub()
                 StartProgram()
                 ' READINPUTS takes the fluid, capacity, evaporating and condensing temperatures
                 ' and two more fields as text, as the forms pass them.
                 READINPUTS("R134a", "10", "0", "40", "0", "0")
                 READCOEFFICIENTS()
                 FILLDATAPOINTS()
                 ' 2.93 and 10.17 bar are R134a's saturation pressures at 0 and 40 °C. 1147 and
                 ' 256.4 are its liquid density in kg/m³ and enthalpy in kJ/kg at 40 °C. So column
                 ' 1 of Fluid_Points holds pressure, column 2 density and column 3 enthalpy.
                 Assert.Equal(2.93, Fluid_Points(0, 1), 1)
                 Assert.Equal(10.17, Fluid_Points(5, 1), 1)
                 Assert.Equal(256.4, Fluid_Points(6, 3), 0)
                 Assert.Equal(1147, Fluid_Points(6, 2), 0)

                 READINPUTS("R22", "10", "-10", "0", "0", "0")
                 READCOEFFICIENTS()
                 FILLDATAPOINTS()
                 ' For R22 condensing at 0 °C, point 5 gives 4.98 bar and point 6 an enthalpy of
                 ' 200.0, the usual reference value at 0 °C.
                 Assert.Equal(4.98, Fluid_Points(5, 1), 1)
                 Assert.Equal(200.0, Fluid_Points(6, 3), 0)
                 ' The compressor outlet lies above the condensing temperature and enthalpy.
                 Assert.True(Fluid_Points(3, 0) > 0 And Fluid_Points(3, 3) > Fluid_Points(0, 3))
             End Sub)
    End Sub

    <Fact>
    Sub LimitNotesBelongToTheListedRows()
        OnUi(Sub()
                 StartProgram()
                 ' MDF with inch connections: the first listed row is table row 8.
                 Dim form = Calculate(Forms.Form1.Button3)
                 form.ComboBox4.SelectedItem = languages(58)
                 form.Calculate.PerformClick()
                 ' dataproducts stores the table column after column, so row 8 of column 5 sits at
                 ' 8 + 5 * righe; with righe 20 that is index 108. Writing 0,5 there, with a
                 ' decimal comma, puts that row's limit below the condensing pressure.
                 dataproducts(8 + 5 * righe) = "0,5"
                 form.DataGridView1.Rows.Clear()
                 ' The grid is cleared and FILLMDF is called directly, so the changed cell is used
                 ' without Calculate reading the inputs again. The note must land on listed row 0,
                 ' not on grid row 8.
                 FILLMDF()
                 Dim listed = Rows(form.DataGridView1)
                 Assert.Equal("MDF-02S14", listed(0)(0))
                 Assert.Equal("P cond. > MOP", listed(0)(7))
                 Assert.Equal("-", listed(1)(7))
                 form.Button2.PerformClick()

                 ' Angle check valves: the second listed row is table row 10.
                 form = Calculate(Forms.Form1.Button8)
                 form.ComboBox3.SelectedItem = languages(116)
                 form.Calculate.PerformClick()
                 ' Row 10 of column 10 is changed the same way. Here the note is in column 9 and
                 ' must sit only on listed row 1.
                 dataproducts(10 + 10 * righe) = "0,5"
                 form.DataGridView1.Rows.Clear()
                 FILLCHECKVALVE()
                 listed = Rows(form.DataGridView1)
                 Assert.Equal("YCV-12A", listed(1)(0))
                 Assert.Equal("P cond. > MOP", listed(1)(9))
                 Assert.Equal("-", listed(2)(9))
             End Sub)
    End Sub

    <Fact>
    Sub FindTheBestTakesTheNearestKvAndTheFirstOfEqualOnes()
        ' The distances to 1.0 are 0.5, 0.1, 0.2 and 1.0, so index 1 is nearest.
        FINDTHEBEST(3, 1.0, New Double() {0.5, 0.9, 1.2, 2.0})
        Assert.Equal(1, indice)
        ' 0.8 and the first 1.2 are both 0.2 away, and the earlier index 0 is kept.
        FINDTHEBEST(3, 1.0, New Double() {0.8, 1.2, 1.2, 3.0})
        Assert.Equal(0, indice)
        ' 5.0 lies above every value, so the largest, 3.0 at index 3, is nearest.
        FINDTHEBEST(3, 5.0, New Double() {0.8, 1.2, 1.2, 3.0})
        Assert.Equal(3, indice)
    End Sub

End Class
