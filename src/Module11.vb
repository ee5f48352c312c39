Module Module11

    Public Kv_EEV(50) As Double
    Public Nominal_Capacity(50) As Double
    Public EEV_Load_Percentage(50) As Double

    Public Sub EEV_KVS()
        Dim I As Integer
        Dim kv_min, Cap_EEV, kvh, kvo, Hx, ht, Dhx As Double
        Dim KVS_Nominal_Capacity(50) As Double

        Hx = Fluid_Points(0, 3) 'condensation enthalpy
        kvh = Fluid_Points(8, 3)
        kvo = Fluid_Points(9, 3)

        Dim Tt, Hsatg, Hsatl, Hsatl3, P3 As Double
        ht = Fluid_Points(7, 1)
        P3 = Fluid_Points(8, 1)
        Tt = Fluid_Points(7, 0)
        Tt += 273.15
        Hsatl3 = Fluid_Points(8, 2)

        Dhx = ht - P3
        ' Converts to an hourly flow: capacity 10 over an enthalpy difference of 200 gives 180.
        Cap_EEV = capacity / (Hx - kvo)
        Cap_EEV *= 3600

        Dim Fluid_Coefficient As Double

        If fluid = "R410A" Then
            Fluid_Coefficient = 3.294784
        End If
        If fluid = "R134a" Then
            Fluid_Coefficient = 4.698807
        End If
        If fluid = "R22" Then
            Fluid_Coefficient = 3.939024
        End If
        If fluid = "R407C" Then
            Fluid_Coefficient = 3.925571
        End If
        If fluid = "R404A" Then
            Fluid_Coefficient = 4.451171
        End If

        If fluid = "R507" Then
            Fluid_Coefficient = 4.510396
        End If

        Dim T3Tt, T3, hsat34, hsatl34 As Double
        T3Tt = 1 / POLY(Math.Log10(P3 / 10) / Math.Log10(10), 0)
        T3 = T3Tt * 100 - 273.15

        hsat34 = POLY(T3Tt, 18)
        Hsatg = POLY(T3Tt, 12)

        Dim Tt34, T4 As Double
        Tt34 = 1 / POLY(Math.Log10(P3 / 10) / Math.Log10(10), 30)

        T4 = Tt34 * 100 - 273.15

        hsatl34 = POLY(Tt34, 48) 'saturated liquid enthalpy at the outlet pressure

        Hsatl = POLY((P3 / 10) / Tt34, 42)

        ' kv_min ends up as the smaller of ht - P3 and ht / 2.
        If P3 > ht / 2 Then
            kv_min = Dhx
        End If

        If P3 <= ht / 2 Then
            kv_min = (ht / 2)
        End If

        Dim Quality3, Flow_Cm3s3_Min, Kv3_min, Quality4, Flow_Cm3s4_Max, Kv4_max As Double

        ' Quality3 and Quality4 sum to 1, splitting Cap_EEV between the vapour and liquid terms.
        Quality3 = (kvh - hsatl34) / (hsat34 - hsatl34)
        Flow_Cm3s3_Min = (Cap_EEV * Quality3)

        Kv3_min = Flow_Cm3s3_Min / ((1000 * Hsatg * Dhx) ^ 0.5)

        Quality4 = (hsat34 - kvh) / (hsat34 - hsatl34)
        Flow_Cm3s4_Max = (Cap_EEV * Quality4)

        Kv4_max = Flow_Cm3s4_Max / ((1000 * Hsatl * kv_min) ^ 0.5)

        KVS = Kv3_min + Kv4_max

        ' The arrays hold 51 entries, so righe must not exceed 51.
        For I = 0 To righe - 1

            Kv_EEV(I) = DECIMAL_CONVERSION2(output(I, 3))

            ' The bracket is KVS per unit of Cap_EEV, so the load percentage equals KVS / Kv_EEV *
            ' 100; 0.5 over 1.0 gives 50. A zero Kv_EEV gives an infinite load.
            KVS_Nominal_Capacity(I) = Kv_EEV(I) / (Quality3 / ((1000 * Hsatg * Dhx) ^ 0.5) + (Quality4 / ((1000 * Hsatl * kv_min) ^ 0.5)))
            Nominal_Capacity(I) = KVS_Nominal_Capacity(I) * (Hx - kvo) / 3600
            EEV_Load_Percentage(I) = capacity / Nominal_Capacity(I) * 100
        Next

    End Sub

End Module
