' The continuous beam: its layout in Configs\Wzmoc.cfg, its loads and the statically indeterminate calculation.
Module BelkaWzm

    ' spans (mm), cantilevers, support kinds (-3 clamped end), laps around supports (support, reach each side in mm)
    Public Liczba_p, Lpd, Ile_zaK As Integer
    Public Wspo_l, Wspo_p, TotalLbw As Single
    Public Lbw(8), Dl_zaK(8) As Single
    Public Uzu(9), NzaK(8) As Integer
    Public Uw_cwl, Uw_cwl_old As Integer
    Public GammaCwla As Single
    ' nodes (mm from the beam's start) and the elements between them
    Public Np, Nl As Integer
    Public xx(22), yy(22), Ws As Single
    Public NN(2, 22), Pr_prz(22) As Integer
    ' loads in slots 1..Ile_qc: kN/m2 at the start and end, metres from the beam's start, factor
    Public Ile_qc As Integer
    Public q1c(12), q2c(12), x1q(12), x2q(12), Wspqc(12), q1chc(12), q2chc(12) As Single

    Public Liczba_wezlowK, NLlok, NR, Ile_q, i_ana As Integer
    Public Podpar(22), ListaPocZK(22), TypPodp(9), Npd(2, 9) As Integer
    Public Jy(8), Wspol_W(22), aa(8), c1 As Single
    Public aobc(11), bobc(11), qL(11), qP(11), qL_ch(11), qP_ch(11) As Single
    ' k = 0 characteristic, 1 design; kN, kNm, mm: MG_RR reaction at node, MG_RE of the n-th support, MG_MP moment, MG_SW shear (right of the node) and MG_UG deflection at node; within segment: MG_MPP largest moment, MG_DS largest shear, MG_UGP largest deflection
    Public MG_RR(1, 22), MG_RE(1, 22), MG_MP(1, 22), MG_SW(1, 22), MG_UG(1, 22), MG_MPP(1, 22), MG_DS(1, 22), MG_UGP(1, 22) As Single

    ' the calculation's input: nodes of Dostat.cfg (m, support code, inertia cm4/m) and trapezoid loads (m, kN/m2)
    Public Ile_wez, Ile_obc As Integer
    Public Wez_x(22), Wez_J(22) As Single
    Public Wez_p(22) As Integer
    Public Obc_x1(30), Obc_x2(30), Obc_q1(1, 30), Obc_q2(1, 30) As Single
    ' the diagrams at the calculation's points: x (m), moment and deflection for each k
    Public Ile_wyk As Integer
    Public Wyk_x(), Wyk_M(,), Wyk_U(,) As Single

    Sub Czytaj_cfg()
        Dim k, s As Integer, xs, q(4) As Single

        FileOpen(1, Application.StartupPath & "\Configs\Wzmoc.cfg", OpenMode.Input)
        Input(1, Liczba_p) : Input(1, Wspo_l) : Input(1, Wspo_p) : Input(1, Uw_cwl) : Input(1, GammaCwla)
        For k = 1 To Liczba_p
            Input(1, Lbw(k)) : Input(1, GBtak(k)) : Input(1, DWtak(k))
        Next k
        Lpd = Liczba_p + 1
        For k = 1 To Lpd
            Input(1, Uzu(k))
        Next k
        Input(1, Ile_zaK)
        For k = 1 To Ile_zaK
            Input(1, NzaK(k)) : Input(1, Dl_zaK(k))
        Next k
        Input(1, Ile_qc)
        For k = 1 To Ile_qc
            For s = 0 To 4
                Input(1, q(s))
            Next s
            Wpisz_q(k, q(0), q(1), q(2), q(3), q(4))
        Next k
        FileClose(1)
        If Ile_qc = 0 Then Ile_qc = -1

        ' nodes: the free end of each cantilever, the supports and both ends of each lap
        Np = 0
        xs = Wspo_l
        If Wspo_l > 0 Then Dodaj_wezel(0)
        For s = 1 To Lpd
            Dodaj_wezel(xs)
            For k = 1 To Ile_zaK
                If NzaK(k) = s Then Dodaj_wezel(xs - Dl_zaK(k)) : Dodaj_wezel(xs + Dl_zaK(k))
            Next k
            If s <= Liczba_p Then xs = xs + Lbw(s)
        Next s
        TotalLbw = xs + Wspo_p
        If Wspo_p > 0 Then Dodaj_wezel(TotalLbw)
        Array.Sort(xx, 1, Np)

        Nl = Np - 1
        Ws = 1
        For k = 1 To Nl
            NN(1, k) = k : NN(2, k) = k + 1
            Pr_prz(k) = 1
            xs = Wspo_l
            For s = 1 To Liczba_p - 1
                xs = xs + Lbw(s)
                If xx(k) >= xs - 1 Then Pr_prz(k) = s + 1
            Next s
        Next k
    End Sub

    ' Puts a load into slot n, with its intensities times its factor.
    Sub Wpisz_q(ByVal n As Integer, ByVal q1 As Single, ByVal q2 As Single, ByVal x1 As Single, ByVal x2 As Single, ByVal Wsp As Single)
        q1c(n) = q1 : q2c(n) = q2
        x1q(n) = x1 : x2q(n) = x2
        Wspqc(n) = Wsp
        q1chc(n) = q1 * Wsp
        q2chc(n) = q2 * Wsp
    End Sub

    Private Sub Dodaj_wezel(ByVal x As Single)
        Np = Np + 1
        xx(Np) = x
        yy(Np) = 0
    End Sub

    ' Writes the beam and its loads in the layout that Czytaj_cfg reads.
    Sub Zapisz_cfg()
        Dim k As Integer

        FileOpen(1, Application.StartupPath & "\Configs\Wzmoc.cfg", OpenMode.Output)
        PrintLine(1, Liczba_p & ", " & NaszFor(Wspo_l, "0.#") & ", " & NaszFor(Wspo_p, "0.#") & ", " & Uw_cwl & ", " & NaszFor(GammaCwla, "0.###"))
        For k = 1 To Liczba_p
            PrintLine(1, NaszFor(Lbw(k), "0.#") & ", " & GBtak(k) & ", " & DWtak(k))
        Next k
        For k = 1 To Lpd
            PrintLine(1, CStr(Uzu(k)))
        Next k
        PrintLine(1, CStr(Ile_zaK))
        For k = 1 To Ile_zaK
            PrintLine(1, NzaK(k) & ", " & NaszFor(Dl_zaK(k), "0.#"))
        Next k
        PrintLine(1, CStr(Ile_qc))
        For k = 1 To Ile_qc
            PrintLine(1, NaszFor(q1c(k), "0.####") & ", " & NaszFor(q2c(k), "0.####") & ", " & NaszFor(x1q(k), "0.####") & ", " & _
                      NaszFor(x2q(k), "0.####") & ", " & NaszFor(Wspqc(k), "0.####"))
        Next k
        FileClose(1)
    End Sub

    ' Reads Dostat.cfg and LoadsK.cfg into the calculation's input.
    Sub Belka_Intrf()
        Dim n, s, uw, ile As Integer
        Dim xp(9), g, gam, dg, x1, x2, q(3) As Single

        FileOpen(1, Application.StartupPath & "\Configs\Dostat.cfg", OpenMode.Input)
        Ile_wez = 0 : s = 0
        Do Until EOF(1)
            Ile_wez = Ile_wez + 1
            Input(1, n) : Input(1, Wez_x(Ile_wez)) : Input(1, Wez_p(Ile_wez)) : Input(1, Wez_J(Ile_wez))
            If Wez_p(Ile_wez) = 1 Or Wez_p(Ile_wez) = 2 Then s = s + 1 : xp(s) = Wez_x(Ile_wez)
        Loop
        FileClose(1)

        ' self-weight over the whole beam, then a line a span: the extra of a thicker sheet or of a second layer
        FileOpen(1, Application.StartupPath & "\Configs\LoadsK.cfg", OpenMode.Input)
        Input(1, g) : Input(1, gam) : Input(1, uw)
        Ile_obc = 0
        If uw = 1 Then Dodaj_obc(Wez_x(1), Wez_x(Ile_wez), g, g, g * gam, g * gam)
        For s = 1 To 8
            If GBtak(s) = 0 And DWtak(s) = 0 Then Input(1, dg)
            For n = 1 To GBtak(s) + DWtak(s)
                Input(1, dg)
                If uw = 1 Then Dodaj_obc(xp(s), xp(s + 1), dg, dg, dg * gam, dg * gam)
            Next n
        Next s
        Input(1, ile)
        For n = 1 To ile
            For s = 0 To 3
                Input(1, q(s))
            Next s
            Input(1, x1) : Input(1, x2)
            Dodaj_obc(x1 / 1000, x2 / 1000, q(0), q(1), q(2), q(3))
        Next n
        FileClose(1)
    End Sub

    Private Sub Dodaj_obc(ByVal x1 As Single, ByVal x2 As Single, ByVal q1 As Single, ByVal q2 As Single, ByVal q1d As Single, ByVal q2d As Single)
        Ile_obc = Ile_obc + 1
        Obc_x1(Ile_obc) = x1 : Obc_x2(Ile_obc) = x2
        Obc_q1(0, Ile_obc) = q1 : Obc_q2(0, Ile_obc) = q2
        Obc_q1(1, Ile_obc) = q1d : Obc_q2(1, Ile_obc) = q2d
    End Sub

    ' A plane Euler-Bernoulli beam on the nodes of Belka_Intrf, loaded with k's intensities (k = 0 characteristic,
    ' 1 design). Each segment is cut at the loads' ends and into elements of at most 5 cm, so that the load on every
    ' element is linear; steel E = 210 GPa, a strip 1 m wide.
    Sub BelkaRK(ByVal k As Integer, ByVal Lw As Integer, ByVal Le As Integer, ByRef NR As Integer, _
                ByVal MG_RR(,) As Single, ByVal MG_SW(,) As Single, ByVal MG_DS(,) As Single, ByVal MG_MP(,) As Single, _
                ByVal MG_RE(,) As Single, ByVal MG_UG(,) As Single, ByVal MG_UGP(,) As Single, ByVal MG_MPP(,) As Single)
        Dim pkt As New List(Of Double), el_seg As New List(Of Integer)
        Dim wz(23) As Integer, e, j, m, c, r, nd As Integer
        Dim f As Double

        For e = 1 To Le
            Dim ciecia As New List(Of Double) From {Wez_x(e), Wez_x(e + 1)}
            For j = 1 To Ile_obc
                For Each x As Double In {Obc_x1(j), Obc_x2(j)}
                    If x > Wez_x(e) + 0.001 And x < Wez_x(e + 1) - 0.001 Then ciecia.Add(x)
                Next
            Next j
            ciecia.Sort()
            wz(e) = pkt.Count
            For c = 0 To ciecia.Count - 2
                m = Math.Max(1, CInt(Math.Ceiling((ciecia(c + 1) - ciecia(c)) / 0.05)))
                For j = 0 To m - 1
                    pkt.Add(ciecia(c) + (ciecia(c + 1) - ciecia(c)) * j / m)
                    el_seg.Add(e)
                Next j
            Next c
        Next e
        wz(Lw) = pkt.Count
        pkt.Add(Wez_x(Lw))

        ' stiffness in a band of width 4 (upper half) and nodal loads; a support holds its DOF with a large spring
        nd = 2 * pkt.Count
        Dim A(nd - 1, 3), Fn(nd - 1), u(nd - 1), ke(3, 3), fe(3) As Double
        For e = 0 To el_seg.Count - 1
            Elem(k, pkt(e), pkt(e + 1), Wez_J(el_seg(e)), ke, fe)
            For r = 0 To 3
                Fn(2 * e + r) = Fn(2 * e + r) + fe(r)
                For c = r To 3
                    A(2 * e + r, c - r) = A(2 * e + r, c - r) + ke(r, c)
                Next c
            Next r
        Next e
        For e = 1 To Lw
            If Wez_p(e) = 1 Or Wez_p(e) = 2 Then A(2 * wz(e), 0) = A(2 * wz(e), 0) + 1.0E+20
            If Wez_p(e) = 2 Then A(2 * wz(e) + 1, 0) = A(2 * wz(e) + 1, 0) + 1.0E+20
        Next e
        For c = 0 To nd - 1
            For r = c + 1 To Math.Min(c + 3, nd - 1)
                f = A(c, r - c) / A(c, 0)
                For j = r To Math.Min(c + 3, nd - 1)
                    A(r, j - r) = A(r, j - r) - f * A(c, j - c)
                Next j
                Fn(r) = Fn(r) - f * Fn(c)
            Next r
        Next c
        For r = nd - 1 To 0 Step -1
            f = Fn(r)
            For j = r + 1 To Math.Min(r + 3, nd - 1)
                f = f - A(r, j - r) * u(j)
            Next j
            u(r) = f / A(r, 0)
        Next r

        ' end forces of each element: V and M (sagging positive) at the points, the reaction of each supported node
        Ile_wyk = pkt.Count
        If k = 0 Then ReDim Wyk_x(Ile_wyk), Wyk_M(1, Ile_wyk), Wyk_U(1, Ile_wyk)
        Dim V(Ile_wyk), Vl(Ile_wyk), Rn(Ile_wyk) As Double
        For e = 0 To el_seg.Count - 1
            Elem(k, pkt(e), pkt(e + 1), Wez_J(el_seg(e)), ke, fe)
            For r = 0 To 3
                f = -fe(r)
                For c = 0 To 3
                    f = f + ke(r, c) * u(2 * e + c)
                Next c
                fe(r) = f
            Next r
            Wyk_M(k, e) = -fe(1) : V(e) = fe(0)
            Wyk_M(k, e + 1) = fe(3) : Vl(e + 1) = -fe(2)
            Rn(e) = Rn(e) + fe(0) : Rn(e + 1) = Rn(e + 1) + fe(2)
        Next e
        For j = 0 To Ile_wyk - 1
            Wyk_x(j) = pkt(j)
            Wyk_U(k, j) = -u(2 * j) * 1000
        Next j

        NR = 0
        For e = 1 To Lw
            MG_MP(k, e) = Wyk_M(k, wz(e)) : MG_SW(k, e) = V(wz(e)) : MG_UG(k, e) = Wyk_U(k, wz(e))
            MG_RR(k, e) = 0
            If Wez_p(e) = 1 Or Wez_p(e) = 2 Then
                NR = NR + 1
                MG_RR(k, e) = Rn(wz(e))
                MG_RE(k, NR) = Rn(wz(e))
            End If
            If e <= Le Then
                MG_MPP(k, e) = -1.0E+30 : MG_DS(k, e) = 0 : MG_UGP(k, e) = -1.0E+30
                For j = wz(e) To wz(e + 1)
                    MG_MPP(k, e) = Math.Max(MG_MPP(k, e), Wyk_M(k, j))
                    MG_UGP(k, e) = Math.Max(MG_UGP(k, e), Wyk_U(k, j))
                    If j > wz(e) And Math.Abs(Vl(j)) > Math.Abs(MG_DS(k, e)) Then MG_DS(k, e) = Vl(j)
                    If j < wz(e + 1) And Math.Abs(V(j)) > Math.Abs(MG_DS(k, e)) Then MG_DS(k, e) = V(j)
                Next j
            End If
        Next e
    End Sub

    ' Stiffness and nodal loads (upward positive) of an element from x1 to x2 (m), inertia J in cm4/m.
    Private Sub Elem(ByVal k As Integer, ByVal x1 As Double, ByVal x2 As Double, ByVal J As Double, ByVal ke(,) As Double, ByVal fe() As Double)
        Dim L, EI, qa, qb, xm As Double, n As Integer
        L = x2 - x1
        EI = 210000000.0 * J * 0.00000001
        Dim w() As Double = {12 * EI / L ^ 3, 6 * EI / L ^ 2, 4 * EI / L, 2 * EI / L}
        ke(0, 0) = w(0) : ke(0, 1) = w(1) : ke(0, 2) = -w(0) : ke(0, 3) = w(1)
        ke(1, 1) = w(2) : ke(1, 2) = -w(1) : ke(1, 3) = w(3)
        ke(2, 2) = w(0) : ke(2, 3) = -w(1)
        ke(3, 3) = w(2)
        For n = 0 To 15
            If n Mod 4 < n \ 4 Then ke(n \ 4, n Mod 4) = ke(n Mod 4, n \ 4)
        Next n
        qa = 0 : qb = 0
        xm = (x1 + x2) / 2
        For n = 1 To Ile_obc
            If xm > Obc_x1(n) And xm < Obc_x2(n) Then
                qa = qa - Obc_q(k, n, x1)
                qb = qb - Obc_q(k, n, x2)
            End If
        Next n
        fe(0) = L * (7 * qa + 3 * qb) / 20
        fe(1) = L * L * (3 * qa + 2 * qb) / 60
        fe(2) = L * (3 * qa + 7 * qb) / 20
        fe(3) = -L * L * (2 * qa + 3 * qb) / 60
    End Sub

    Private Function Obc_q(ByVal k As Integer, ByVal n As Integer, ByVal x As Double) As Double
        Return Obc_q1(k, n) + (Obc_q2(k, n) - Obc_q1(k, n)) * (x - Obc_x1(n)) / (Obc_x2(n) - Obc_x1(n))
    End Function

End Module
