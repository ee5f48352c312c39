' Computes the thermodynamic state at ten points of a refrigeration circuit from polynomial fits
' stored per fluid in an Access database, and shows the results in a grid. OPENDATABASE fills the
' fluid pickers. READCOEFFICIENTS must then load the chosen fluid's coefficients into coeff. Only
' after that can FILLDATAPOINTS evaluate them through POLY and write Fluid_Points.
' FILLPOINTS_TABLE finally turns Fluid_Points into display rows. The module-level arrays are
' shared state: temp, pres, volu, enth, entr and kapa are scratch values overwritten at every
' point, and only Fluid_Points keeps results.
Imports System.Data.OleDb
Module REF_POINTS
    Public coeff As New ArrayList
    Public dataproducts As New ArrayList
    Public dataRFKA As New ArrayList
    Public languages As New ArrayList

    ''' <summary>
    ''' Each three-slot array holds a lower bracket (0), the target value (1) and an upper bracket
    ''' (2) for interpolation; temperatures are kelvin divided by 100.
    ''' </summary>
    Public temp(2), pres(2), volu(2), enth(2), entr(2), kapa(2) As Double
    Public fluid, family, family_aux, version, version2, units, units_US As String
    ''' <summary>
    ''' Fluid_Points is ten circuit points by six properties: temperature, pressure, 1/volume,
    ''' enthalpy, entropy and kapa. FILLPOINTS_TABLE shows only the first five.
    ''' </summary>
    Public Indata(13), Fluid_Points(9, 5) As Double
    Public KVS, capacity, flow, DP_suggested, DP_TXV As Double
    Public KV(100) As Double
    Public Model, Inch, Metric, KVS_products, tolerance, RFKA_TabelName As String
    Public indice, Form_N, Language As Integer
    Public output(100, 100), output_errors(1000, 1000), output_settings(10, 10) As String
    Public family_EEV As Boolean

    ''' <summary>
    ''' Loads the fluid names and puts the same list into the first combo box of five forms,
    ''' clearing each box first so repeated calls do not duplicate entries.
    ''' </summary>
    Sub OPENDATABASE()
        Dim datalocation As String
        Dim datamatrixconstant As New ArrayList

        ' Any version value other than "internal" reads the "Refrigerants" table.
        datalocation = "Refrigerants"
        If version = "external" Then datalocation = "Refrigerants"
        If version = "internal" Then datalocation = "Refrigerants_Internal"

        ' The Using block disposes the connection even if the query throws, so the explicit Close
        ' calls below are not the only cleanup.
        Using databaseconnector As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data source=sss1.mdb; Jet OLEDB:Database Password=" & password)
            Dim commandoconstant As New OleDbCommand("SELECT Fluids FROM " & datalocation, databaseconnector)

            databaseconnector.Open()
            Dim readerconstant As OleDbDataReader = commandoconstant.ExecuteReader()

            Dim j As Integer = 0
            Selection.ComboBox1.Items.Clear()
            Form4.ComboBox1.Items.Clear()
            Form5.ComboBox1.Items.Clear()
            Form6.ComboBox1.Items.Clear()
            Form7.ComboBox1.Items.Clear()

            ' datamatrixconstant and j advance together, so Item(j) is always the name just read.
            Do While readerconstant.Read() = True
                datamatrixconstant.Add(readerconstant.GetString(0))
                Selection.ComboBox1.Items.Add(datamatrixconstant.Item(j))
                Form4.ComboBox1.Items.Add(datamatrixconstant.Item(j))
                Form5.ComboBox1.Items.Add(datamatrixconstant.Item(j))
                Form6.ComboBox1.Items.Add(datamatrixconstant.Item(j))
                Form7.ComboBox1.Items.Add(datamatrixconstant.Item(j))
                j += 1
            Loop

            readerconstant.Close()
            databaseconnector.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Reads columns campo1 to campo15 of the table named by fluid and appends every row of each
    ''' column to coeff in column order. POLY later addresses them by flat offset.
    ''' </summary>
    Sub READCOEFFICIENTS()
        Dim commandoconstant As OleDbCommand
        Dim readerconstant As OleDbDataReader
        Dim field, comando As String

        Using databaseconnector As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data source=sss1.mdb; Jet OLEDB:Database Password=" & password)
            ' Clearing first keeps coefficients from a previously selected fluid from shifting the
            ' offsets.
            coeff.Clear()
            For j = 1 To 15
                field = "campo" & j
                ' Doubling "]" keeps a fluid name containing a bracket inside the bracketed table
                ' identifier.
                comando = "SELECT " & field & " FROM [" & Replace(fluid, "]", "]]") & "]"
                commandoconstant = New OleDbCommand(comando, databaseconnector)

                ' The connection is closed at the end of each pass, so it must be reopened here;
                ' opening an already open connection throws.
                databaseconnector.Open()
                readerconstant = commandoconstant.ExecuteReader()
                Do While readerconstant.Read() = True
                    coeff.Add(readerconstant.GetDouble(0))
                Loop

                readerconstant.Close()
                databaseconnector.Close()
            Next
        End Using
    End Sub


    ''' <summary>
    ''' Evaluates the quintic c0 + c1·X + … + c5·X^5 using the six coefficients
    ''' coeff(index)…coeff(index+5); e.g. coefficients 1,2,0,0,0,0 at X=3 give 7. The parameters are
    ''' untyped, so the arithmetic is late bound, and index is a local copy.
    ''' </summary>
    Function POLY(X, index)
        Dim i As Integer = 0
        Dim result As Object = 0
        ' Exactly six terms are summed, so every offset used by callers is a multiple of 6 up to
        ' 84. That fits 15 columns only if each column yields six rows.
        Do While i <> 6
            result += coeff.Item(index) * (X ^ i)
            index += 1
            i += 1
        Loop
        Return result
    End Function
    ''' <summary>
    ''' Fills Fluid_Points row by row, and most rows start from the pressure or enthalpy of an
    ''' earlier row, so the order of the blocks matters. Indata must be set and coeff loaded. Vapour
    ''' properties are taken at the saturation temperature (one fit) and 0.5, i.e. 50 K, above it (a
    ''' second fit), then interpolated.
    ''' </summary>
    Sub FILLDATAPOINTS()

        'valor inlet
        temp(0) = (Indata(0) + 273.15) / 100
        ' Example: Indata(0) = -10 and Indata(2) = 5 give temp(0) = 2.6315, temp(1) = 2.6815 and
        ' temp(2) = 3.1315, so the interpolation fraction is 0.05/0.5 = 0.1 and Fluid_Points(0,0)
        ' = -5.
        temp(1) = temp(0) + Indata(2) / 100        'superheat value
        temp(2) = temp(0) + 0.5

        Fluid_Points(0, 0) = temp(1) * 100 - 273.15
        ' The fit at offset 36 gives log10 of the saturation pressure from 1/T. pres is a tenth of
        ' the stored pressure value.
        pres(0) = 10 ^ POLY(1 / temp(0), 36)
        pres(1) = pres(0)
        pres(2) = pres(0)
        Fluid_Points(0, 1) = pres(1) * 10

        volu(0) = 1 / POLY(pres(0) / temp(0), 42)
        volu(2) = 1 / POLY(pres(2) / temp(2), 66)
        ' Linear interpolation on temperature between the saturation value and the value 50 K
        ' higher; enthalpy and kapa follow the same pattern.
        volu(1) = volu(0) + (volu(2) - volu(0)) * (temp(1) - temp(0)) / (temp(2) - temp(0))
        Fluid_Points(0, 2) = 1 / volu(1)

        enth(0) = POLY(temp(0), 48)
        enth(2) = POLY(temp(2), 72)
        enth(1) = enth(0) + (enth(2) - enth(0)) * (temp(1) - temp(0)) / (temp(2) - temp(0))
        Fluid_Points(0, 3) = enth(1)

        entr(0) = POLY(temp(0), 54)
        entr(2) = POLY(temp(2), 78)
        ' Entropy is interpolated on log10 of temperature rather than on temperature itself.
        entr(1) = entr(0) + (entr(2) - entr(0)) * (Math.Log10(temp(1)) - Math.Log10(temp(0))) / (Math.Log10(temp(2)) - Math.Log10(temp(0)))
        Fluid_Points(0, 4) = entr(1)

        kapa(0) = POLY(temp(0), 60)
        kapa(2) = POLY(temp(2), 84)
        kapa(1) = kapa(0) + (kapa(2) - kapa(0)) * (temp(1) - temp(0)) / (temp(2) - temp(0))
        Fluid_Points(0, 5) = kapa(1)

        'evaporatorout Fluid_Points(1,0 - 5)
        pres(1) = (Fluid_Points(0, 1) - Indata(4)) / 10
        ' The three slots share one pressure, because the brackets differ only in temperature.
        pres(0) = pres(1)
        pres(2) = pres(1)
        Fluid_Points(1, 1) = pres(1) * 10
        enth(1) = Fluid_Points(0, 3)

        ' log10(10) is 1, so this is 1/POLY(log10 p): the fit at offset 30 inverts the one at 36,
        ' giving the saturation temperature at this pressure.
        temp(0) = 1 / POLY(Math.Log10(pres(0)) / Math.Log10(10), 30)
        temp(2) = temp(0) + 0.5
        Fluid_Points(1, 3) = enth(1)
        enth(0) = POLY(temp(0), 48)
        enth(2) = POLY(temp(2), 72)
        ' Enthalpy is carried over from the previous point, and the temperature is found by
        ' inverting the enthalpy interpolation between the two brackets.
        temp(1) = temp(0) + (temp(2) - temp(0)) * (enth(1) - enth(0)) / (enth(2) - enth(0))
        Fluid_Points(1, 0) = temp(1) * 100 - 273.15

        volu(0) = 1 / POLY(pres(0) / temp(0), 42)
        volu(2) = 1 / POLY(pres(2) / temp(2), 66)
        volu(1) = volu(0) + (volu(2) - volu(0)) * (temp(1) - temp(0)) / (temp(2) - temp(0))
        Fluid_Points(1, 2) = 1 / volu(1)

        entr(0) = POLY(temp(0), 54)
        entr(2) = POLY(temp(2), 78)
        entr(1) = entr(0) + (entr(2) - entr(0)) * (Math.Log10(temp(1)) - Math.Log10(temp(0))) / (Math.Log10(temp(2)) - Math.Log10(temp(0)))
        Fluid_Points(1, 4) = entr(1)

        kapa(0) = POLY(temp(0), 60)
        kapa(2) = POLY(temp(2), 84)
        kapa(1) = kapa(0) + (kapa(2) - kapa(0)) * (temp(1) - temp(0)) / (temp(2) - temp(0))
        Fluid_Points(1, 5) = kapa(1)

        'subcoolerout Fluid_Points(2,0 - 5)
        pres(1) = (Fluid_Points(1, 1) - Indata(5)) / 10
        pres(0) = pres(1)
        pres(2) = pres(1)
        Fluid_Points(2, 1) = pres(1) * 10
        enth(1) = Fluid_Points(1, 3)

        temp(0) = 1 / POLY(Math.Log10(pres(0)) / Math.Log10(10), 30)
        temp(2) = temp(0) + 0.5
        Fluid_Points(2, 3) = enth(1)
        enth(0) = POLY(temp(0), 48)
        enth(2) = POLY(temp(2), 72)
        temp(1) = temp(0) + (temp(2) - temp(0)) * (enth(1) - enth(0)) / (enth(2) - enth(0))
        Fluid_Points(2, 0) = temp(1) * 100 - 273.15

        volu(0) = 1 / POLY(pres(0) / temp(0), 42)
        volu(2) = 1 / POLY(pres(2) / temp(2), 66)
        volu(1) = volu(0) + (volu(2) - volu(0)) * (temp(1) - temp(0)) / (temp(2) - temp(0))
        Fluid_Points(2, 2) = 1 / volu(1)

        entr(0) = POLY(temp(0), 54)
        entr(2) = POLY(temp(2), 78)
        entr(1) = entr(0) + (entr(2) - entr(0)) * (Math.Log10(temp(1)) - Math.Log10(temp(0))) / (Math.Log10(temp(2)) - Math.Log10(temp(0)))
        Fluid_Points(2, 4) = entr(1)

        kapa(0) = POLY(temp(0), 60)
        kapa(2) = POLY(temp(2), 84)
        kapa(1) = kapa(0) + (kapa(2) - kapa(0)) * (temp(1) - temp(0)) / (temp(2) - temp(0))
        Fluid_Points(2, 5) = kapa(1)

        'pressor out Fluid_Points(3,0 - 5)
        temp(0) = (Indata(1) + 273.15) / 100
        ' The compressor outlet pressure is the saturation pressure at Indata(1) plus the drops
        ' Indata(6) and Indata(7), which are removed again at the next two points.
        pres(0) = 10 ^ POLY(1 / temp(0), 36)
        pres(1) = pres(0) + (Indata(6) + Indata(7)) / 10
        Fluid_Points(3, 1) = pres(1) * 10

        temp(0) = 1 / POLY(Math.Log10(pres(1)) / Math.Log10(10), 30)
        temp(2) = temp(0) + 0.5
        entr(1) = Fluid_Points(2, 4)

        entr(0) = POLY(temp(0), 54)
        entr(2) = POLY(temp(2), 78)
        ' Finds the temperature at which entropy equals point 2's entropy, interpolating on log10
        ' T to match the entropy rule above; enth(1) is then the constant-entropy enthalpy.
        temp(1) = 10 ^ (Math.Log10(temp(0)) + (Math.Log10(temp(2)) - Math.Log10(temp(0))) * (entr(1) - entr(0)) / (entr(2) - entr(0)))
        enth(0) = POLY(temp(0), 48)
        enth(2) = POLY(temp(2), 72)
        enth(1) = enth(0) + (enth(2) - enth(0)) * (temp(1) - temp(0)) / (temp(2) - temp(0))

        ' The constant-entropy enthalpy rise over point 2 is divided by Indata(12), so Indata(12)
        ' must be nonzero; a value of 1 keeps the rise unchanged.
        enth(1) = Fluid_Points(2, 3) + (enth(1) - Fluid_Points(2, 3)) / Indata(12)
        Fluid_Points(3, 3) = enth(1)
        pres(0) = pres(1)
        pres(2) = pres(1)

        ' The temperature is recomputed from the corrected enthalpy with the same brackets, so
        ' volume, entropy and kapa follow the actual outlet state.
        temp(1) = temp(0) + (temp(2) - temp(0)) * (enth(1) - enth(0)) / (enth(2) - enth(0))
        Fluid_Points(3, 0) = temp(1) * 100 - 273.15

        volu(0) = 1 / POLY(pres(0) / temp(0), 42)
        volu(2) = 1 / POLY(pres(2) / temp(2), 66)
        volu(1) = volu(0) + (volu(2) - volu(0)) * (temp(1) - temp(0)) / (temp(2) - temp(0))
        Fluid_Points(3, 2) = 1 / volu(1)

        entr(0) = POLY(temp(0), 54)
        entr(2) = POLY(temp(2), 78)
        entr(1) = entr(0) + (entr(2) - entr(0)) * (Math.Log10(temp(1)) - Math.Log10(temp(0))) / (Math.Log10(temp(2)) - Math.Log10(temp(0)))
        Fluid_Points(3, 4) = entr(1)

        kapa(0) = POLY(temp(0), 60)
        kapa(2) = POLY(temp(2), 84)
        kapa(1) = kapa(0) + (kapa(2) - kapa(0)) * (temp(1) - temp(0)) / (temp(2) - temp(0))
        Fluid_Points(3, 5) = kapa(1)

        'valveout Fluid_Points(4,0 - 5)
        pres(1) = (Fluid_Points(3, 1) - Indata(6)) / 10
        pres(0) = pres(1)
        pres(2) = pres(1)
        Fluid_Points(4, 1) = pres(1) * 10
        enth(1) = Fluid_Points(3, 3)

        temp(0) = 1 / POLY(Math.Log10(pres(0)) / Math.Log10(10), 30)
        temp(2) = temp(0) + 0.5
        Fluid_Points(4, 3) = enth(1)
        enth(0) = POLY(temp(0), 48)
        enth(2) = POLY(temp(2), 72)
        temp(1) = temp(0) + (temp(2) - temp(0)) * (enth(1) - enth(0)) / (enth(2) - enth(0))
        Fluid_Points(4, 0) = temp(1) * 100 - 273.15

        volu(0) = 1 / POLY(pres(0) / temp(0), 42)
        volu(2) = 1 / POLY(pres(2) / temp(2), 66)
        volu(1) = volu(0) + (volu(2) - volu(0)) * (temp(1) - temp(0)) / (temp(2) - temp(0))
        Fluid_Points(4, 2) = 1 / volu(1)

        entr(0) = POLY(temp(0), 54)
        entr(2) = POLY(temp(2), 78)
        entr(1) = entr(0) + (entr(2) - entr(0)) * (Math.Log10(temp(1)) - Math.Log10(temp(0))) / (Math.Log10(temp(2)) - Math.Log10(temp(0)))
        Fluid_Points(4, 4) = entr(1)

        kapa(0) = POLY(temp(0), 60)
        kapa(2) = POLY(temp(2), 84)
        kapa(1) = kapa(0) + (kapa(2) - kapa(0)) * (temp(1) - temp(0)) / (temp(2) - temp(0))
        Fluid_Points(4, 5) = kapa(1)

        'evaporatorin Fluid_Points(5,0 - 5)
        pres(1) = (Fluid_Points(4, 1) - Indata(7)) / 10
        pres(0) = pres(1)
        pres(2) = pres(1)
        Fluid_Points(5, 1) = pres(1) * 10
        enth(1) = Fluid_Points(4, 3)

        temp(0) = 1 / POLY(Math.Log10(pres(0)) / Math.Log10(10), 30)
        temp(2) = temp(0) + 0.5
        Fluid_Points(5, 3) = enth(1)
        enth(0) = POLY(temp(0), 48)
        enth(2) = POLY(temp(2), 72)
        temp(1) = temp(0) + (temp(2) - temp(0)) * (enth(1) - enth(0)) / (enth(2) - enth(0))
        Fluid_Points(5, 0) = temp(1) * 100 - 273.15

        volu(0) = 1 / POLY(pres(0) / temp(0), 42)
        volu(2) = 1 / POLY(pres(2) / temp(2), 66)
        volu(1) = volu(0) + (volu(2) - volu(0)) * (temp(1) - temp(0)) / (temp(2) - temp(0))
        Fluid_Points(5, 2) = 1 / volu(1)

        entr(0) = POLY(temp(0), 54)
        entr(2) = POLY(temp(2), 78)
        entr(1) = entr(0) + (entr(2) - entr(0)) * (Math.Log10(temp(1)) - Math.Log10(temp(0))) / (Math.Log10(temp(2)) - Math.Log10(temp(0)))
        Fluid_Points(5, 4) = entr(1)

        kapa(0) = POLY(temp(0), 60)
        kapa(2) = POLY(temp(2), 84)
        kapa(1) = kapa(0) + (kapa(2) - kapa(0)) * (temp(1) - temp(0)) / (temp(2) - temp(0))
        Fluid_Points(5, 5) = kapa(1)

        'valvein  Fluid_Points(6,0 - 5)
        pres(1) = (Fluid_Points(5, 1) - Indata(8)) / 10
        Fluid_Points(6, 1) = pres(1) * 10

        ' Uses the fits at offsets 0, 12, 18 and 24 instead of the vapour ones: the temperature
        ' sits Indata(3) degrees below saturation, and volume, enthalpy and entropy come directly
        ' from temperature without brackets.
        temp(1) = 1 / POLY(Math.Log10(pres(1)) / Math.Log10(10), 0) - Indata(3) / 100
        Fluid_Points(6, 0) = temp(1) * 100 - 273.15

        volu(1) = 1 / POLY(temp(1), 12)
        Fluid_Points(6, 2) = 1 / volu(1)

        enth(1) = POLY(temp(1), 18)
        Fluid_Points(6, 3) = enth(1)

        entr(1) = POLY(temp(1), 24)
        Fluid_Points(6, 4) = entr(1)

        kapa(1) = POLY(temp(1), 60)
        Fluid_Points(6, 5) = kapa(1)

        'subcoolerin  Fluid_Points(7,0-5)
        pres(1) = (Fluid_Points(6, 1) - Indata(9)) / 10 + Fluid_Points(6, 2) * 9.80665 * Indata(13) / 1000000.0
        ' The pressure above adds ρ·g·h, with density from Fluid_Points(6,2) and height
        ' Indata(13), divided by 1e6 to match pres. Example: 1200 × 9.80665 × 2 / 1e6 ≈ 0.0235,
        ' shown as 0.235. All other properties are copied from point 6.
        Fluid_Points(7, 1) = pres(1) * 10
        Fluid_Points(7, 0) = Fluid_Points(6, 0)
        Fluid_Points(7, 2) = Fluid_Points(6, 2)
        Fluid_Points(7, 3) = Fluid_Points(6, 3)
        Fluid_Points(7, 4) = Fluid_Points(6, 4)
        Fluid_Points(7, 5) = Fluid_Points(6, 5)

        'condenserin   Fluid_Points(8,0 - 5)
        pres(1) = (Fluid_Points(0, 1) + Indata(10) + Indata(11)) / 10
        pres(0) = pres(1)
        pres(2) = pres(1)
        Fluid_Points(8, 1) = pres(1) * 10
        enth(1) = Fluid_Points(7, 3)

        ' Here the brackets are the two saturation sides at one pressure, from the fits at offsets
        ' 0 and 30, rather than two temperatures.
        temp(0) = 1 / POLY(Math.Log10(pres(0)) / Math.Log10(10), 0)
        temp(2) = 1 / POLY(Math.Log10(pres(2)) / Math.Log10(10), 30)
        Fluid_Points(8, 3) = enth(1)
        enth(0) = POLY(temp(0), 18)
        enth(2) = POLY(temp(2), 48)
        ' The enthalpy from point 7 fixes a fraction between the two sides. Temperature, volume
        ' and entropy are all interpolated with that same enthalpy fraction.
        temp(1) = temp(0) + (temp(2) - temp(0)) * (enth(1) - enth(0)) / (enth(2) - enth(0))
        Fluid_Points(8, 0) = temp(1) * 100 - 273.15

        volu(0) = 1 / POLY(temp(0), 12)
        volu(2) = 1 / POLY(pres(2) / temp(2), 42)
        volu(1) = volu(0) + (volu(2) - volu(0)) * (enth(1) - enth(0)) / (enth(2) - enth(0))
        Fluid_Points(8, 2) = 1 / volu(1)

        entr(0) = POLY(temp(0), 24)
        entr(2) = POLY(temp(2), 54)
        entr(1) = entr(0) + (entr(2) - entr(0)) * (enth(1) - enth(0)) / (enth(2) - enth(0))
        Fluid_Points(8, 4) = entr(1)

        ' kapa is evaluated directly at the interpolated temperature instead of being
        ' interpolated.
        kapa(1) = POLY(temp(1), 60)
        Fluid_Points(8, 5) = kapa(1)

        'pressor in Fluid_Points(9,0-5)
        pres(1) = (Fluid_Points(0, 1) + Indata(11)) / 10
        pres(0) = pres(1)
        pres(2) = pres(1)
        Fluid_Points(9, 1) = pres(1) * 10
        enth(1) = Fluid_Points(8, 3)

        temp(0) = 1 / POLY(Math.Log10(pres(0)) / Math.Log10(10), 0)
        temp(2) = 1 / POLY(Math.Log10(pres(0)) / Math.Log10(10), 30)
        Fluid_Points(9, 3) = enth(1)
        enth(0) = POLY(temp(0), 18)
        enth(2) = POLY(temp(2), 48)
        temp(1) = temp(0) + (temp(2) - temp(0)) * (enth(1) - enth(0)) / (enth(2) - enth(0))
        Fluid_Points(9, 0) = temp(1) * 100 - 273.15

        volu(0) = 1 / POLY(temp(0), 12)
        volu(2) = 1 / POLY(pres(2) / temp(2), 42)
        volu(1) = volu(0) + (volu(2) - volu(0)) * (enth(1) - enth(0)) / (enth(2) - enth(0))
        Fluid_Points(9, 2) = 1 / volu(1)

        entr(0) = POLY(temp(0), 24)
        entr(2) = POLY(temp(2), 54)
        entr(1) = entr(0) + (entr(2) - entr(0)) * (enth(1) - enth(0)) / (enth(2) - enth(0))
        Fluid_Points(9, 4) = entr(1)

        kapa(1) = POLY(temp(1), 60)
        Fluid_Points(9, 5) = kapa(1)
    End Sub
    ''' <summary>
    ''' Builds Form3's grid from Fluid_Points, so it must run after FILLDATAPOINTS. Each value is
    ''' converted by METRICTOINCH with a per-column code and formatted to two or three decimals.
    ''' </summary>
    Sub FILLPOINTS_TABLE()
        Dim j As Integer
        Dim units_text(20) As String

        ' Headers depend on units matching language entries 136 or 137; if neither matches, the
        ' header texts stay Nothing.
        If units = languages.Item(136) Then
            units_text(1) = "T [°C]"
            units_text(2) = "P [bar]"
            units_text(3) = "1/V [kg/m3]"
            units_text(4) = "H [KJ/kg]"
            units_text(5) = "S [KJ/kg K]"
        End If
        If units = languages.Item(137) Then
            units_text(1) = "T [°F]"
            units_text(2) = "P [psi]"
            units_text(3) = "1/V [Btu/ft3]"
            units_text(4) = "H [Btu/lb]"
            units_text(5) = "S [Btu/lb °F]"
        End If

        Form3.DataGridView1.ColumnCount = 6
        Form3.DataGridView1.Columns(0).HeaderText = "POINT"
        Form3.DataGridView1.Columns(1).HeaderText = units_text(1)
        Form3.DataGridView1.Columns(2).HeaderText = units_text(2)
        Form3.DataGridView1.Columns(3).HeaderText = units_text(3)
        Form3.DataGridView1.Columns(4).HeaderText = units_text(4)
        Form3.DataGridView1.Columns(5).HeaderText = units_text(5)

        ' Rows are appended without clearing the grid, and ReadOnly is applied by index j, so it
        ' reaches the new rows only when the grid starts empty.
        For j = 0 To 9
            With Form3.DataGridView1.Rows
                .Add(j, FormatNumber(METRICTOINCH(Fluid_Points(j, 0), 2), 2), FormatNumber(METRICTOINCH(Fluid_Points(j, 1), 4), 2), FormatNumber(METRICTOINCH(Fluid_Points(j, 2), 6), 3), FormatNumber(METRICTOINCH(Fluid_Points(j, 3), 7), 3), FormatNumber(METRICTOINCH(Fluid_Points(j, 4), 8), 3))
                Form3.DataGridView1.Rows.Item(j).ReadOnly = True
            End With
        Next
    End Sub


End Module
