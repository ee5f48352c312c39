''' <summary>
''' Computes valve flow coefficients and pressure drops for liquid, vapour and gas flow from a heat
''' load, an enthalpy difference, pressures and a density. FLOWPAR picks either the critical-ratio
''' parameters or the actual-ratio parameters. KV_VAP and KV_GAS each read one element of its result
''' into the shared FP. FINDTHEBEST scans a Kv table and writes the index of the entry nearest KVS
''' into indice.
''' </summary>
Module Module2

    ''' <summary>
    ''' Each call to KV_GAS or KV_VAP overwrites FP with the FLOWPAR element it used.
    ''' </summary>
    Dim FP As Double

    Function DT_VALVE(P)
        ' Parameters without ByRef are ByVal, so scaling P here leaves the caller's value
        ' unchanged.
        P = P / 10
        DT_VALVE = 1 / POLY(Math.Log10(P) / Math.Log10(10), 30)
    End Function

    Function DP_VALVE(Q, Hx, Hy, KV, Re)
        flow = Q / (Hx - Hy) * 3600 / Re
        ' This is the inverse of KV_FORMULA. With a flow of 2, KV 1 and Re 1000, DP comes out as
        ' 4, and KV_FORMULA(…, 4, 1000) returns 1.
        DP_VALVE = Re / 1000 * (flow / KV) ^ 2
    End Function

    Function KV_TXV(Q, Hx, Hy, Pe, Po, Re)
        DP_TXV = Pe - Po
        flow = Q / (Hx - Hy) * 3600 / Re
        KV_TXV = (3600 * Q / (Hx - Hy)) / (1000 * Re * DP_TXV) ^ 0.5
    End Function

    '* KV_FORMULA
    Function KV_FORMULA(Q, Hx, Hy, DP, Re)
        flow = Q / (Hx - Hy) * 3600 / Re
        KV_FORMULA = flow * ((Re / DP) / 1000) ^ 0.5
    End Function
    Function KV_GAS(Q, Hx, Hy, Pe, Po, Re, Ke)
        Dim X
        X = FLOWPAR(Pe, Po, Ke)
        FP = X(1)
        KV_GAS = Q / (Hx - Hy) / (FP * (2 * Pe * 100000 * Re) ^ 0.5) * 14.142135623730951 * 3600
    End Function

    Function KV_VAP(Q, Hx, Hy, Pe, Po, Re, Ke)
        Dim X
        X = FLOWPAR(Pe, Po, Ke)
        FP = X(0)
        KV_VAP = Q / (Hx - Hy) / (2 * (Pe - FP) * 100000 * Re) ^ 0.5 * 14.142135623730951 * 3600
    End Function

    Function KV_LIQ(Q, Hx, Hy, Pe, Po, Re)
        KV_LIQ = Q / (Hx - Hy) / (2 * (Pe - Po) * 100000 * Re) ^ 0.5 * 14.142135623730951 * 3600
    End Function

    Function FLOWPAR(Pe, Po, Ke)
        'This function calculates two parameters  moltiplier and exponent of the gas flow function. 
        'When P2/P1>Fp the parameters make the function  a square root function slightly modified, 
        'when P2/P1<Fp the parameters linearize the function. 
        ' _____________________________________________________________________________ 

        Dim Fp, x(1), FPx, EXPx, X0 As Double


        Fp = Po / Pe
        ' A Ke of exactly 1 would divide by zero in Ke/(Ke-1), so a 1e-8 tolerance switches to
        ' fixed constants.
        If Math.Abs(Ke - 1) < 0.00000001 Then
            X0 = 0.31622776601683794
            EXPx = 0.22360679774997896
            FPx = Fp * Math.Log10(1 / Fp) ^ 0.5
        Else
            X0 = (2 / (Ke + 1)) ^ (Ke / (Ke - 1))
            EXPx = (2 / (Ke + 1)) ^ (1 / (Ke - 1)) * (Ke / (Ke + 1)) ^ 0.5
            FPx = ((Ke / (Ke - 1)) * ((Fp ^ (2 / Ke)) - (Fp ^ ((Ke + 1) / Ke)))) ^ 0.5
        End If

        ' Below the ratio X0, KV_VAP uses a drop of Pe - X0*Pe instead of Pe - Po. For example,
        ' with Pe 10, Po 2 and Ke 1, the drop is about 6.84 rather than 8.
        If Fp < X0 Then
            x(0) = X0 * Pe
            x(1) = EXPx
        Else
            x(0) = Po
            x(1) = FPx
        End If

        FLOWPAR = x
    End Function

    Function FLASHGAS(Pe)
        FLASHGAS = 100 / POLY(Math.Log10(Pe / 10) / Math.Log10(10), 0) - 273.15
    End Function

    Public Function TRUNC(X, ByVal d) As Double
        ' Math.Round uses banker's rounding by default. For example, TRUNC(1.25, 1) rounds 12.5 to
        ' 12 and returns 1.2.
        TRUNC = Math.Round(X * 10 ^ d) / 10 ^ d
    End Function

    Public Sub FINDTHEBEST(y, KVS, KV_aux)

        Dim i As Integer
        Dim scarto, scarto_i As Double

        indice = 0

        ' The search starts from element 0 and checks indices 0 to y inclusive, so KV_aux needs
        ' y+1 entries. The strict < keeps the earliest index when two entries tie.
        scarto = Math.Abs(KVS - KV_aux(i))

        For i = 0 To y
            scarto_i = Math.Abs(KVS - KV_aux(i))
            If scarto_i < scarto Then
                scarto = scarto_i
                indice = i
            End If
        Next

    End Sub

End Module
