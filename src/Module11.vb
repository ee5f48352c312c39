''' <summary>
''' Sizes an expansion valve from the refrigeration state in Fluid_Points, the global capacity and
''' the rows of output. The mass flow through the valve comes from capacity over the evaporator
''' enthalpy rise. Property polynomials evaluated at the outlet pressure split that flow into liquid
''' and vapour parts, and the two per-phase Kv values are summed into KVS. For each of the righe
''' catalogue rows, EEV_KVS then turns that row's Kv back into a nominal capacity and a load
''' percentage, which it stores in the three public arrays.
''' </summary>
Module Module11

    ''' <summary>
    ''' These arrays run from 0 to 50, so the loop in EEV_KVS needs righe to be at most 51.
    ''' </summary>
    Public Kv_EEV(50) As Double
    Public Nominal_Capacity(50) As Double
    Public EEV_Load_Percentage(50) As Double

    Public Sub EEV_KVS()
        Dim I As Integer
        Dim DP_gas, Flow_EEV, H_out, H_evap_in, H_evap_out, P_in, DP_EEV As Double
        Dim KVS_Nominal_Capacity(50) As Double

        H_evap_out = Fluid_Points(0, 3)
        H_out = Fluid_Points(8, 3)
        H_evap_in = Fluid_Points(9, 3)

        Dim Rho_liquid, Rho_gas, P_out As Double
        P_in = Fluid_Points(7, 1)
        P_out = Fluid_Points(8, 1)

        DP_EEV = P_in - P_out
        ' Mass flow is capacity divided by the enthalpy difference, then multiplied by 3600 to
        ' give an hourly value. For example, 10 over 200 gives 0.05, which becomes 180.
        Flow_EEV = capacity / (H_evap_out - H_evap_in)
        Flow_EEV *= 3600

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

        Dim T_liquid, H_liquid, H_gas As Double
        T_liquid = 1 / POLY(Math.Log10(P_out / 10) / Math.Log10(10), 0)

        H_liquid = POLY(T_liquid, 18)
        Rho_liquid = POLY(T_liquid, 12)

        Dim T_gas As Double
        T_gas = 1 / POLY(Math.Log10(P_out / 10) / Math.Log10(10), 30)

        H_gas = POLY(T_gas, 48)

        Rho_gas = POLY((P_out / 10) / T_gas, 42)

        ' DP_gas ends up as the smaller of the drop and half the inlet pressure.
        If P_out > P_in / 2 Then
            DP_gas = DP_EEV
        End If

        If P_out <= P_in / 2 Then
            DP_gas = (P_in / 2)
        End If

        Dim Liquid_fraction, Flow_liquid, Kv_liquid, Gas_fraction, Flow_gas, Kv_gas As Double

        ' Liquid_fraction and Gas_fraction sum to 1, splitting Flow_EEV between the liquid and
        ' vapour terms.
        Liquid_fraction = (H_out - H_gas) / (H_liquid - H_gas)
        Flow_liquid = (Flow_EEV * Liquid_fraction)

        ' Kv for each phase is its flow over the square root of 1000 times density times pressure
        ' drop. For example, a flow of 180, a density of 1 and a drop of 9 give 180 / √9000, about
        ' 1.9.
        Kv_liquid = Flow_liquid / ((1000 * Rho_liquid * DP_EEV) ^ 0.5)

        Gas_fraction = (H_liquid - H_out) / (H_liquid - H_gas)
        Flow_gas = (Flow_EEV * Gas_fraction)

        Kv_gas = Flow_gas / ((1000 * Rho_gas * DP_gas) ^ 0.5)

        KVS = Kv_liquid + Kv_gas

        For I = 0 To righe - 1

            Kv_EEV(I) = DECIMAL_CONVERSION2(output(I, 3))

            ' The bracket is KVS per unit of Flow_EEV, so the load percentage equals KVS / Kv_EEV *
            ' 100; 0.5 over 1.0 gives 50. A zero Kv_EEV gives an infinite load.
            KVS_Nominal_Capacity(I) = Kv_EEV(I) / (Liquid_fraction / ((1000 * Rho_liquid * DP_EEV) ^ 0.5) + (Gas_fraction / ((1000 * Rho_gas * DP_gas) ^ 0.5)))
            Nominal_Capacity(I) = KVS_Nominal_Capacity(I) * (H_evap_out - H_evap_in) / 3600
            EEV_Load_Percentage(I) = capacity / Nominal_Capacity(I) * 100
        Next

    End Sub

End Module
