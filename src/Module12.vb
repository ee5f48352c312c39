''' <summary>
''' Sets up the product selection forms for the chosen family and unit system, stores the typed
''' operating point as metric values, and converts between US and metric units. INPUTDATA reads the
''' unit choice from F1_Options into the shared UNITS and units_US. It then fills and preselects the
''' family's lists on Form4, Form5, Form6, Form7 or Selection, and finishes with DATADEFAULT_METRIC
''' or DATADEFAULT_IMPERIAL, which write unit labels and starting values into all of those forms.
''' READINPUTS later stores fluid, capacity and Indata through INCHTOMETRIC, and SHOWCYCLE computes
''' from them and shows Form3. INCHTOMETRIC and METRICTOINCH both read UNITS and units_US, so their
''' results depend on what INPUTDATA last stored there.
''' </summary>
Module Module12

    Public Sub INPUTDATA()

        ' UNITS starts at languages(136) so that an option text matching none of the three cases
        ' below still leaves a defined unit system; units_US is then left as it was.
        UNITS = languages(136) 'SI uni

        ' Both imperial options set UNITS to languages(137) and differ only in units_US, which
        ' later picks the Btu/h or TR factor in INCHTOMETRIC and the capacity defaults in
        ' DATADEFAULT_IMPERIAL.
        If F1_Options.ComboBox2.SelectedItem = languages(136) Then
            UNITS = languages(136)
        End If
        If F1_Options.ComboBox2.SelectedItem = languages(137) + " (Btu/h)" Then
            UNITS = languages(137)
            units_US = "Btu/h"
        End If
        If F1_Options.ComboBox2.SelectedItem = languages(137) + " (TR)" Then
            UNITS = languages(137)
            units_US = "TR"
        End If

        ' The family tests are separate Ifs on one string, so at most one branch runs. RFKA and
        ' RFGB set up Form4 alike, except for the ComboBox3 choices, its preselection and the
        ' picture.
        If FAMILY = "RFKA" Then
            ' With version "external", TextBox3 and its two labels are hidden, but the DATADEFAULT
            ' routines still write a value into TextBox3.
            If version = "external" Then
                Form4.TextBox3.Visible = False
                Form4.Label9.Visible = False
                Form4.Label11.Visible = False
            End If
            ' Of TextBox5 to TextBox8, which the DATADEFAULT routines label in bar or psi, only
            ' the first stays visible here; EEV shows all four.
            Form4.Label18.Visible = True
            Form4.Label20.Visible = False
            Form4.Label22.Visible = False
            Form4.Label24.Visible = False
            Form4.TextBox5.Visible = True
            Form4.TextBox6.Visible = False
            Form4.TextBox7.Visible = False
            Form4.TextBox8.Visible = False
            ' This "0" is replaced by 0.8 or 11.6 when a DATADEFAULT routine runs at the end of
            ' INPUTDATA.
            Form4.TextBox5.Text = CStr(0)

            ' Clearing first keeps the list from growing when INPUTDATA runs again; ComboBox2
            ' receives one range whose text depends on UNITS.
            Form4.ComboBox2.Items.Clear()

            If UNITS = languages(136) Then
                Form4.ComboBox2.Items.Add("-40 / +10")
            End If
            If UNITS = languages(137) Then
                Form4.ComboBox2.Items.Add("-40 / +50")
            End If

            Form4.ComboBox3.Items.Clear()
            Form4.ComboBox3.Items.Add(languages(106))
            Form4.ComboBox3.Items.Add(languages(57))
            Form4.ComboBox3.Items.Add(languages(58))

            Form4.ComboBox4.Items.Clear()
            Form4.ComboBox4.Items.Add(languages(104))
            Form4.ComboBox4.Items.Add(languages(105))


            Form4.ComboBox5.Items.Clear()
            Form4.ComboBox5.Items.Add("RFKA")
            Form4.ComboBox5.Items.Add("RFGB")

            ' The literal matches the single item just added for the same UNITS, so ComboBox2 ends
            ' with that item selected.
            If UNITS = languages(136) Then
                Form4.ComboBox2.SelectedItem = "-40 / +10"
            End If

            If UNITS = languages(137) Then
                Form4.ComboBox2.SelectedItem = "-40 / +50"
            End If

            Form4.ComboBox3.SelectedItem = languages(106)
            Form4.ComboBox4.SelectedItem = languages(104)
            Form4.ComboBox5.SelectedItem = "RFKA"

            ' Only the RFKA branch sets the picture; the RFGB branch leaves PictureBox1 as it was.
            Form4.PictureBox1.Image = My.Resources.RFKA

            Form4.PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage

        End If
        If FAMILY = "RFGB" Then
            If version = "external" Then
                Form4.TextBox3.Visible = False
                Form4.Label9.Visible = False
                Form4.Label11.Visible = False
            End If
            Form4.Label18.Visible = True
            Form4.Label20.Visible = False
            Form4.Label22.Visible = False
            Form4.Label24.Visible = False
            Form4.TextBox5.Visible = True
            Form4.TextBox6.Visible = False
            Form4.TextBox7.Visible = False
            Form4.TextBox8.Visible = False
            Form4.TextBox5.Text = CStr(0)

            Form4.ComboBox2.Items.Clear()

            If UNITS = languages(136) Then
                Form4.ComboBox2.Items.Add("-40 / +10")
            End If
            If UNITS = languages(137) Then
                Form4.ComboBox2.Items.Add("-40 / +50")
            End If

            ' RFGB offers only languages(57) and languages(58) and preselects languages(58), where
            ' RFKA also offers and preselects languages(106).
            Form4.ComboBox3.Items.Clear()
            Form4.ComboBox3.Items.Add(languages(57))
            Form4.ComboBox3.Items.Add(languages(58))

            Form4.ComboBox4.Items.Clear()
            Form4.ComboBox4.Items.Add(languages(104))
            Form4.ComboBox4.Items.Add(languages(105))


            Form4.ComboBox5.Items.Clear()
            Form4.ComboBox5.Items.Add("RFKA")
            Form4.ComboBox5.Items.Add("RFGB")

            If UNITS = languages(136) Then
                Form4.ComboBox2.SelectedItem = "-40 / +10"
            End If
            If UNITS = languages(137) Then
                Form4.ComboBox2.SelectedItem = "-40 / +50"
            End If
            Form4.ComboBox3.SelectedItem = languages(58)
            Form4.ComboBox4.SelectedItem = languages(104)
            Form4.ComboBox5.SelectedItem = "RFGB"

        End If
        ' ComboBox5 is not cleared first here, so "DPF T/S" is appended to whatever the list
        ' already holds. EEV shows all four fields and hides the range, ComboBox3 and ComboBox4
        ' pickers with their labels.
        If FAMILY = "EEV" Then
            Form4.ComboBox5.Items.Add("DPF T/S")
            Form4.Label18.Visible = True
            Form4.Label20.Visible = True
            Form4.Label22.Visible = True
            Form4.Label24.Visible = True
            Form4.TextBox5.Visible = True
            Form4.TextBox6.Visible = True
            Form4.TextBox7.Visible = True
            Form4.TextBox8.Visible = True
            ' Form4 is shown before the remaining controls are hidden and before the closing
            ' DATADEFAULT routine writes its values; the RFKA and RFGB branches do not show the
            ' form.
            Form4.Show()
            Form4.ComboBox2.Visible = False
            Form4.ComboBox3.Visible = False
            Form4.ComboBox4.Visible = False
            Form4.Label13.Visible = False
            Form4.Label14.Visible = False
            Form4.Label17.Visible = False

            Form4.Label1.Text = languages(155)

            Form4.ComboBox5.SelectedItem = "DPF T/S"
            Form4.PictureBox1.Image = My.Resources.DPF_T

            Form4.PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage

        End If
        ' MDF, FDF, BALLVALVE and CHECKVALVE all configure the Selection form and make GroupBox4
        ' visible; their lists are appended to without clearing.
        If FAMILY = "MDF" Then

            Selection.GroupBox4.Visible = True
            Selection.Label18.Text = languages(118)
            With Selection.ComboBox3
                .Items.Add("AC")
                .Items.Add("DC")
            End With
            With Selection.ComboBox2
                .Items.Add("24")
                .Items.Add("110 to 120")
                .Items.Add("220 to 240")
            End With
            With Selection.ComboBox4
                .Items.Add(languages(56))
                .Items.Add(languages(57))
                .Items.Add(languages(58))
            End With
            ' The preselected ComboBox4 entry follows UNITS: languages(57) for languages(136),
            ' languages(58) for languages(137). BALLVALVE and CHECKVALVE repeat this pattern.
            If UNITS = languages(136) Then
                Selection.ComboBox4.SelectedItem = languages(57)
            End If
            If UNITS = languages(137) Then
                Selection.ComboBox4.SelectedItem = languages(58)
            End If
            Selection.ComboBox2.SelectedItem = "220 to 240"
            Selection.ComboBox3.SelectedItem = "AC"
        End If
        ' FDF offers only "AC", relabels the third picker with languages(72), and defaults to
        ' languages(73) whatever the unit system.
        If FAMILY = "FDF" Then

            Selection.GroupBox4.Visible = True
            Selection.Label18.Text = languages(118)
            With Selection.ComboBox3
                .Items.Add("AC")
            End With
            With Selection.ComboBox2
                .Items.Add("24")
                .Items.Add("110 to 120")
                .Items.Add("220 to 240")
            End With
            Selection.Label19.Text = languages(72)
            With Selection.ComboBox4
                .Items.Add(languages(73))
                .Items.Add(languages(74))

            End With
            Selection.ComboBox3.SelectedItem = "AC"
            Selection.ComboBox2.SelectedItem = "220 to 240"
            Selection.ComboBox4.SelectedItem = languages(73)
        End If

        ' BALLVALVE hides ComboBox2 with its label and uses ComboBox3 for the languages(67) and
        ' languages(68) choices.
        If FAMILY = "BALLVALVE" Then
            Selection.GroupBox4.Visible = True
            Selection.Label18.Text = languages(66)
            Selection.Label17.Visible = False
            Selection.ComboBox2.Visible = False
            With Selection.ComboBox3
                .Items.Add(languages(67))
                .Items.Add(languages(68))
            End With
            With Selection.ComboBox4
                .Items.Add(languages(57))
                .Items.Add(languages(58))
            End With

            ' fluid takes ComboBox1's current text, before a DATADEFAULT routine sets ComboBox1 to
            ' "R134a" at the end of INPUTDATA; READINPUTS sets fluid again when it runs.
            fluid = Selection.ComboBox1.Text
            Selection.ComboBox3.SelectedItem = languages(67)
            If UNITS = languages(136) Then

                Selection.ComboBox4.SelectedItem = languages(57)
            End If
            If UNITS = languages(137) Then

                Selection.ComboBox4.SelectedItem = languages(58)
            End If
        End If
        ' CHECKVALVE hides ComboBox2 with its label, keeps ComboBox3 for languages(115) or
        ' languages(116), and titles it with languages(117).
        If FAMILY = "CHECKVALVE" Then
            Selection.GroupBox4.Visible = True

            Selection.ComboBox2.Visible = False
            Selection.ComboBox3.Visible = True
            Selection.Label17.Visible = False
            Selection.Label18.Visible = True

            With Selection.ComboBox4
                .Items.Add(languages(57))
                .Items.Add(languages(58))
            End With
            With Selection.ComboBox3
                .Items.Add(languages(115))
                .Items.Add(languages(116))
            End With
            Selection.ComboBox3.SelectedItem = languages(115)
            Selection.Label18.Text = languages(117)
            If UNITS = languages(136) Then
                Selection.ComboBox4.SelectedItem = languages(57)
            End If
            If UNITS = languages(137) Then
                Selection.ComboBox4.SelectedItem = languages(58)
            End If
        End If
        ' SIGHTGLASS only fills Form7.ComboBox4; its selection, languages(56), and all other
        ' defaults come from the DATADEFAULT routines.
        If FAMILY = "SIGHTGLASS" Then
            With Form7.ComboBox4
                .Items.Add(languages(56))
                .Items.Add(languages(57))
                .Items.Add(languages(58))
            End With

        End If
        ' Only Form5's lists are filled here; their selections ("AC", "220 to 240", languages(63),
        ' languages(59)) come from the DATADEFAULT routines.
        If FAMILY = "4WAYSVALVE" Then
            Form5.GroupBox4.Visible = True
            With Form5.ComboBox2
                .Items.Add("AC")
                .Items.Add("DC")
            End With
            With Form5.ComboBox3
                .Items.Add("24")
                .Items.Add("110 to 120")
                .Items.Add("220 to 240")
                .Items.Add("265 to 277")
                .Items.Add("100")
                .Items.Add("200")
                .Items.Add("220")
            End With
            With Form5.ComboBox4
                .Items.Add(languages(63))
                .Items.Add(languages(64))
                .Items.Add(languages(65))
            End With
            With Form5.ComboBox5
                .Items.Add(languages(59))
                .Items.Add(languages(60))
                ' "RANCO" is offered only if F1_Options.CheckBox2 is checked when INPUTDATA runs.
                If F1_Options.CheckBox2.Checked Then
                    .Items.Add("RANCO")
                End If
            End With
        End If
        ' Only ComboBox3 is cleared before filling; the other three Form6 lists are appended to on
        ' each call.
        If FAMILY = "FILTER" Then
            With Form6.ComboBox2
                .Items.Add(languages(69))
                .Items.Add(languages(70))
            End With
            With Form6.ComboBox3
                .Items.Clear()
                .Items.Add("100% 3A")
                .Items.Add("80% 3A + 20% alumina")
            End With

            With Form6.ComboBox4
                .Items.Add(languages(56))
                .Items.Add(languages(57))
                .Items.Add(languages(58))
            End With
            With Form6.ComboBox5
                .Items.Add("+/- 10%")
                .Items.Add("+/- 20%")
                .Items.Add("+/- 50%")
                .Items.Add(languages(71))
            End With

        End If
        ' HTG shares Form6 with FILTER but hides ComboBox2 and leaves languages(56) out of
        ' ComboBox4; the languages(58) that the DATADEFAULT routines select is in both lists.
        If FAMILY = "HTG" Then
            Form6.ComboBox2.Visible = False
            Form6.Label17.Visible = False
            With Form6.ComboBox3
                .Items.Clear()
                .Items.Add("100% 3A")
                .Items.Add("80% 3A + 20% alumina")
            End With

            With Form6.ComboBox4

                .Items.Add(languages(57))
                .Items.Add(languages(58))
            End With
            With Form6.ComboBox5
                .Items.Add("+/- 10%")
                .Items.Add("+/- 20%")
                .Items.Add("+/- 50%")
                .Items.Add(languages(71))
            End With

        End If

        ' UNITS was set above to languages(136) or languages(137), so a defaults routine runs and
        ' fills Selection, Form4, Form5, Form6 and Form7 regardless of FAMILY.
        If UNITS = languages(136) Then

            'FOR Selection FORM
            'FA
            DATADEFAULT_METRIC()

        End If
        If UNITS = languages(137) Then
            'FOR Selection FORMimperial
            'FA
            DATADEFAULT_IMPERIAL()

        End If

    End Sub
    ''' <summary>
    ''' Writes metric labels and starting values into every form. Because INPUTDATA calls it last,
    ''' these values replace any that INPUTDATA wrote earlier, such as Form4.TextBox5.
    ''' </summary>
    Public Sub DATADEFAULT_METRIC()
        '************for selection FORM METRIC
        Selection.Label4.Text = "kW"
        Selection.Label6.Text = "°C"
        Selection.Label3.Text = "°C"
        Selection.Label10.Text = "K"
        Selection.Label11.Text = "K"
        Selection.Label13.Text = "bar"

        Selection.ComboBox1.SelectedItem = "R134a"  'fluid
        Selection.TextBox0.Text = CStr(45)  'cap
        Selection.TextBox1.Text = CStr(5)  'temp_ev
        Selection.TextBox2.Text = CStr(45)  'temp_cd
        Selection.TextBox3.Text = CStr(5)  'sc
        Selection.TextBox4.Text = CStr(5)  'sh
        Selection.TextBox5.Text = CStr(0.3) 'dp_con

        '***********for RFKA / RFGB / EEV
        Form4.Label4.Text = "kW"
        Form4.Label6.Text = "°C"
        Form4.Label3.Text = "°C"
        Form4.Label10.Text = "K"
        Form4.Label11.Text = "K"
        ' These four labels are appended to, not assigned, so each call adds another unit suffix
        ' to the label's current text.
        Form4.Label14.Text = Form4.Label14.Text + " (°C)"
        Form4.Label18.Text = Form4.Label18.Text + " (bar)"
        Form4.Label20.Text = Form4.Label20.Text + " (bar)"
        Form4.Label22.Text = Form4.Label22.Text + " (bar)"
        Form4.Label24.Text = Form4.Label24.Text + " (bar)"

        Form4.ComboBox1.SelectedItem = "R22"
        Form4.TextBox0.Text = CStr(5)
        Form4.TextBox1.Text = CStr(5)
        Form4.TextBox2.Text = CStr(45)
        Form4.TextBox3.Text = CStr(6)
        Form4.TextBox4.Text = CStr(4)
        Form4.TextBox5.Text = CStr(0.8) 'Rfka-cv
        Form4.TextBox6.Text = CStr(0.1) 'rfka-dt/s-cv
        Form4.TextBox7.Text = CStr(0.3) 'rfka-ds-cv
        Form4.TextBox8.Text = CStr(0.3) 'rfka-de-cv

        '********where be 4 WAY VALVE
        Form5.Label4.Text = "kW"
        Form5.Label6.Text = "°C"
        Form5.Label3.Text = "°C"
        Form5.Label10.Text = "K"
        Form5.Label11.Text = "K"
        Form5.Label13.Text = "(bar)"

        Form5.ComboBox1.SelectedItem = "R134a"
        Form5.TextBox0.Text = CStr(25)
        Form5.TextBox1.Text = CStr(7.2)
        Form5.TextBox2.Text = CStr(54.4)
        Form5.TextBox3.Text = CStr(5)
        Form5.TextBox4.Text = CStr(5)
        Form5.TextBox5.Text = CStr(0.2)

        Form5.ComboBox2.SelectedItem = "AC"
        Form5.ComboBox3.SelectedItem = "220 to 240"
        Form5.ComboBox4.SelectedItem = languages(63)
        Form5.ComboBox5.SelectedItem = languages(59)


        '******for FILTER
        Form6.Label4.Text = "kW"
        Form6.Label6.Text = "°C"
        Form6.Label3.Text = "°C"
        Form6.Label10.Text = "K"
        Form6.Label11.Text = "K"
        Form6.Label13.Text = "bar"

        Form6.ComboBox1.SelectedItem = "R134a"
        Form6.TextBox0.Text = CStr(25)
        Form6.TextBox1.Text = CStr(5)
        Form6.TextBox2.Text = CStr(35)
        Form6.TextBox3.Text = CStr(5)
        Form6.TextBox4.Text = CStr(5)
        Form6.TextBox5.Text = CStr(0.07)
        Form6.ComboBox2.SelectedItem = languages(70)
        Form6.ComboBox3.SelectedItem = "100% 3A"
        Form6.ComboBox4.SelectedItem = languages(58)
        Form6.ComboBox5.SelectedItem = "+/- 20%"
        ' VB names ignore case, so family is the same variable as FAMILY; for HTG the defaults
        ' become a capacity of 80 and "+/- 50%".
        If family = "HTG" Then
            Form6.TextBox0.Text = CStr(80)
            Form6.ComboBox5.SelectedItem = "+/- 50%"
        End If

        'FOR MOBILE
        '*************FOR SIGHTGLASS

        Form7.Label4.Text = "kW"
        Form7.Label6.Text = "°C"
        Form7.Label3.Text = "°C"
        Form7.Label10.Text = "K"
        Form7.Label11.Text = "K"

        Form7.ComboBox1.SelectedItem = "R134a"
        Form7.TextBox0.Text = CStr(25)
        Form7.TextBox1.Text = CStr(5)
        Form7.TextBox2.Text = CStr(35)
        Form7.TextBox3.Text = CStr(5)
        Form7.TextBox4.Text = CStr(5)
        Form7.ComboBox4.SelectedItem = languages(56)

    End Sub
    ''' <summary>
    ''' Holds the metric defaults converted to US units. For example, 5 °C becomes 41 °F, 45 °C
    ''' becomes 113 °F, and 0.3 bar becomes 4.35 psi. Label10 and Label11 show °F for differences,
    ''' which INCHTOMETRIC type 3 converts without the 32 offset, so 5 K becomes 9 °F.
    ''' </summary>
    Public Sub DATADEFAULT_IMPERIAL()
        '************for selection FORM imperial
        Selection.Label4.Text = units_US
        Selection.Label6.Text = "°F"
        Selection.Label3.Text = "°F"
        Selection.Label10.Text = "°F"
        Selection.Label11.Text = "°F"
        Selection.Label13.Text = "psi"

        Selection.ComboBox1.SelectedItem = "R134a"  'fluid
        ' 153680 Btu/h × 0.0002928104 ≈ 45.0 kW, the metric default. When units_US is neither
        ' value, TextBox0 keeps its previous text.
        If units_US = "Btu/h" Then

            Selection.TextBox0.Text = CStr(153680)  'cap
        End If
        If units_US = "TR" Then

            Selection.TextBox0.Text = CStr(12.8)  'cap
        End If
        Selection.TextBox1.Text = CStr(41)  'temp_ev
        Selection.TextBox2.Text = CStr(113)  'temp_cd
        Selection.TextBox3.Text = CStr(9)  'sc
        Selection.TextBox4.Text = CStr(9)  'sh
        Selection.TextBox5.Text = CStr(4.35) 'dp_con

        '***********for RFKA / RFGB / EEV
        Form4.Label4.Text = units_US
        Form4.Label6.Text = "°F"
        Form4.Label3.Text = "°F"
        Form4.Label10.Text = "°F"
        Form4.Label11.Text = "°F"
        Form4.Label14.Text = Form4.Label14.Text + " (°F)"
        Form4.Label18.Text = Form4.Label18.Text + " (psi)"
        Form4.Label20.Text = Form4.Label20.Text + " (psi)"
        Form4.Label22.Text = Form4.Label22.Text + " (psi)"
        Form4.Label24.Text = Form4.Label24.Text + " (psi)"

        Form4.ComboBox1.SelectedItem = "R22"
        If units_US = "Btu/h" Then

            ' 5 / 0.0002928104 ≈ 17076, so this equals Form4's metric capacity of 5 kW.
            Form4.TextBox0.Text = CStr(17076)
        End If
        If units_US = "TR" Then

            Form4.TextBox0.Text = CStr(1.5)
        End If
        Form4.TextBox1.Text = CStr(41)
        Form4.TextBox2.Text = CStr(113)
        ' Differences scale by 1.8: 6 K gives 10.8 and 4 K gives 7.2. For the fields below, 0.8
        ' bar / 0.06894757 ≈ 11.6 psi.
        Form4.TextBox3.Text = CStr(10.8)
        Form4.TextBox4.Text = CStr(7.2)
        Form4.TextBox5.Text = CStr(11.6) 'Rfka-cv
        Form4.TextBox6.Text = CStr(1.45) 'rfka-dt/s-cv
        Form4.TextBox7.Text = CStr(4.35) 'rfka-ds-cv
        Form4.TextBox8.Text = CStr(4.35) 'rfka-de-cv

        '********where be 4 WAY VALVE
        Form5.Label4.Text = units_US
        Form5.Label6.Text = "°F"
        Form5.Label3.Text = "°F"
        Form5.Label10.Text = "°F"
        Form5.Label11.Text = "°F"
        Form5.Label13.Text = "psi"

        Form5.ComboBox1.SelectedItem = "R134a"
        If units_US = "Btu/h" Then

            Form5.TextBox0.Text = CStr(85380)
        End If
        If units_US = "TR" Then

            Form5.TextBox0.Text = CStr(7.5)
        End If

        ' 7.2 °C is about 45 °F and 54.4 °C is about 130 °F, Form5's metric temperatures; 0.2 bar
        ' is about 2.9 psi.
        Form5.TextBox1.Text = CStr(45)
        Form5.TextBox2.Text = CStr(130)
        Form5.TextBox3.Text = CStr(9)
        Form5.TextBox4.Text = CStr(9)
        Form5.TextBox5.Text = CStr(2.9)

        Form5.ComboBox2.SelectedItem = "AC"
        Form5.ComboBox3.SelectedItem = "220 to 240"
        Form5.ComboBox4.SelectedItem = languages(63)
        Form5.ComboBox5.SelectedItem = languages(59)

        '******for FILTER
        Form6.Label4.Text = units_US
        Form6.Label6.Text = "°F"
        Form6.Label3.Text = "°F"
        Form6.Label10.Text = "°F"
        Form6.Label11.Text = "°F"
        Form6.Label13.Text = "psi"


        Form6.ComboBox1.SelectedItem = "R134a"
        If units_US = "Btu/h" Then

            Form6.TextBox0.Text = CStr(85380)
        End If
        If units_US = "TR" Then

            Form6.TextBox0.Text = CStr(7.5)
        End If
        Form6.TextBox1.Text = CStr(41)
        Form6.TextBox2.Text = CStr(95)
        Form6.TextBox3.Text = CStr(9)
        Form6.TextBox4.Text = CStr(9)
        Form6.TextBox5.Text = CStr(1)
        Form6.ComboBox2.SelectedItem = languages(70)
        Form6.ComboBox3.SelectedItem = "100% 3A"
        Form6.ComboBox4.SelectedItem = languages(58)
        Form6.ComboBox5.SelectedItem = "+/- 20%"
        ' 273220 Btu/h is about 80 kW, the HTG capacity used by the metric routine.
        If family = "HTG" Then
            If units_US = "Btu/h" Then

                Form6.TextBox0.Text = CStr(273220)
            End If
            If units_US = "TR" Then

                Form6.TextBox0.Text = CStr(24)
            End If
            Form6.ComboBox5.SelectedItem = "+/- 50%"
        End If

        'FOR MOBILE
        '*************FOR SIGHTGLASS
        Form7.Label4.Text = units_US
        Form7.Label6.Text = "°F"
        Form7.Label3.Text = "°F"
        Form7.Label10.Text = "°F"
        Form7.Label11.Text = "°F"

        Form7.ComboBox1.SelectedItem = "R134a"
        If units_US = "Btu/h" Then

            Form7.TextBox0.Text = CStr(85380)
        End If
        If units_US = "TR" Then

            Form7.TextBox0.Text = CStr(7.5)
        End If
        Form7.TextBox1.Text = CStr(41)
        Form7.TextBox2.Text = CStr(95)
        Form7.TextBox3.Text = CStr(9)
        Form7.TextBox4.Text = CStr(9)

        Form7.ComboBox4.SelectedItem = languages(56)

    End Sub
    ''' <summary>
    ''' Takes a selection form's operating point into the values the modules read, converting US
    ''' units to metric. Must run before READCOEFFICIENTS and FILLDATAPOINTS.
    ''' </summary>
    Public Sub READINPUTS(ByVal refrigerant As String, ByVal cap As String, ByVal t_evap As String, ByVal t_cond As String, ByVal subcooling As String, ByVal superheat As String)
        fluid = refrigerant
        ' Capacity is passed as type 0; when units_US is "TR", INCHTOMETRIC switches to the TR
        ' factor. Under languages(136) the value comes back unconverted.
        capacity = INCHTOMETRIC(DECIMAL_CONVERSION(cap), 0)
        ' Temperatures use type 2: 113 °F gives (10/18) × 81 = 45 °C.
        Indata(0) = INCHTOMETRIC(DECIMAL_CONVERSION(t_evap), 2)
        Indata(1) = INCHTOMETRIC(DECIMAL_CONVERSION(t_cond), 2)
        ' Subcooling arrives before superheat in the parameters, but Indata(2) takes superheat and
        ' Indata(3) subcooling. Type 3 drops the 32 offset for differences, so 9 °F gives 5 K.
        Indata(2) = INCHTOMETRIC(DECIMAL_CONVERSION(superheat), 3)
        Indata(3) = INCHTOMETRIC(DECIMAL_CONVERSION(subcooling), 3)
        ' No field for these: no pressure drops along the lines (4 to 11), an ideal compressor (12)
        ' and no liquid height (13).
        For i = 4 To 11
            Indata(i) = 0
        Next
        Indata(12) = 1
        Indata(13) = 0
    End Sub

    ''' <summary>
    ''' Runs read, which parses a selection form's fields. Text that is not a number
    ''' (FormatException, or ArgumentNullException for empty text) is reported, and False is
    ''' returned, so the caller computes nothing from it.
    ''' </summary>
    Public Function READFIELDS(ByVal read As Action) As Boolean
        ' Only the two filtered exception types are caught; any other exception raised by read
        ' passes to the caller.
        Try
            read()
            Return True
        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is ArgumentNullException
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Computes the cycle of the values READINPUTS took and shows it in Form3.
    ''' </summary>
    Public Sub SHOWCYCLE()
        ' READCOEFFICIENTS and FILLDATAPOINTS run before the table is filled. The grid is emptied
        ' first so it holds nothing from an earlier call when FILLPOINTS_TABLE runs.
        READCOEFFICIENTS()
        FILLDATAPOINTS()
        Form3.DataGridView1.Rows.Clear()
        FILLPOINTS_TABLE()
        Form3.Show()
    End Sub

#Region "CONVERT"

    'Convertissement si le units sellect sont les units imperial
    Public Function INCHTOMETRIC(ByVal value, ByVal type)
        ' Converts value to metric only when UNITS is languages(137), and otherwise returns it
        ' unchanged. Type codes are 0 Btu/h, 1 TR, 2 °F temperature, 3 °F difference, 4 psi, and 5
        ' to 8 as marked. An unknown type also returns the value unchanged; both parameters are
        ' untyped, so the arithmetic is late-bound.
        Dim value_metric

        value_metric = value
        ' Callers pass 0 for any capacity, and this bump sends TR capacities to the type 1 factor:
        ' 12.8 TR × 3.5168525 ≈ 45.02 kW. The bump also happens under metric units, but the UNITS
        ' test below then skips conversion.
        If units_US = "TR" And type = 0 Then
            type = (type + 1)
        End If
        If UNITS = languages(137) Then
            'BTU/H
            If type = 0 Then
                value_metric = (value * 0.0002928104)
            End If
            'TR
            If type = 1 Then
                value_metric = (value * 3.5168525)
            End If
            'F
            If type = 2 Then
                ' For example 41 °F gives (10/18) × 9 = 5 °C.
                value_metric = ((10 / 18) * (value - 32))

            End If
            'F
            If type = 3 Then
                value_metric = ((10 / 18) * value)

            End If
            'psi
            If type = 4 Then
                ' For example 4.35 psi × 0.06894757 ≈ 0.30 bar.
                value_metric = (value * 0.06894757)
            End If
            'lbf
            If type = 5 Then
                value_metric = (value * 0.865)

            End If
            'lb/ft3 to kg/m3
            If type = 6 Then
                ' Types 6 to 8 divide by the same factors that METRICTOINCH multiplies by, so each
                ' pair converts back to the starting value.
                value_metric = (value / 0.06242796058)

            End If
            'cuft=>cum
            If type = 7 Then
                value_metric = (value / 0.4302111476)

            End If
            'gal=> l
            If type = 8 Then
                value_metric = (value / 0.23884589663)

            End If
        End If

        Return value_metric
    End Function
    ''' <summary>
    ''' Reverses INCHTOMETRIC with the same type codes and the same TR bump. Types 0, 1 and 5 to 8
    ''' return FormatNumber strings rounded to 1, 2 or 3 decimals, while types 2 to 4 return
    ''' unrounded numbers; outside languages(137) the value is returned as given.
    ''' </summary>
    Public Function METRICTOINCH(ByVal value, ByVal type)
        Dim value_inch

        value_inch = value
        If units_US = "TR" And type = 0 Then
            type = (type + 1)
        End If
        If UNITS = languages(137) Then
            'BTU/H
            If type = 0 Then
                value_inch = FormatNumber((value / 0.0002928104), 1)
            End If
            'TR
            If type = 1 Then
                ' 0.28434517 is 1/3.5168525, so 45 kW gives about 12.8 TR.
                value_inch = FormatNumber((value * 0.28434517), 1)
            End If
            'F
            If type = 2 Then
                ' For example 45 °C gives 1.8 × 45 + 32 = 113 °F.
                value_inch = ((1.8 * value) + 32)

            End If
            'F
            If type = 3 Then
                ' Differences skip the offset: 5 K gives 9 °F.
                value_inch = ((1.8 * value))

            End If
            'psi
            If type = 4 Then
                value_inch = (value / 0.06894757)
            End If
            'lbf
            If type = 5 Then
                ' 1.156 is about 1/0.865, the factor INCHTOMETRIC uses for type 5.
                value_inch = FormatNumber((value * 1.156), 2)

            End If
            'lb/ft3
            If type = 6 Then
                value_inch = FormatNumber((value * 0.06242796058), 3)

            End If
            'cuft
            If type = 7 Then
                value_inch = FormatNumber((value * 0.4302111476), 3)

            End If
            'gal
            If type = 8 Then
                value_inch = FormatNumber((value * 0.23884589663), 3)

            End If
        End If
        Return value_inch
    End Function

#End Region

End Module
