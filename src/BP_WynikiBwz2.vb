' The results: each support's design reaction against the sheet's resistance, and the largest moments and deflection.
Public Class BP_WynikiBwz2

    Private Sub BP_WynikiBwz2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s As String, n As Integer, VR, gam, Mp, Ms, U As Single

        Me.Text = Msgtxt(0) & ": " & Msgtxt(113)
        cmdWroc.Text = "<< " & Msgtxt(75)
        s = Belkawz_dane.Label3.Text & vbCrLf & vbCrLf & Msgtxt(114) & "   R [kN/m]   VR,Rd   VR,Rd/gammaP   R/(VR,Rd/gammaP)" & vbCrLf

        ' a support of a span with a second layer takes VRRd3, of a span with the thicker sheet VRRd2
        For n = 1 To NR
            VR = VRRd : gam = gammaP
            If GBtak(n - 1) = 1 Or GBtak(Math.Min(n, 8)) = 1 Then VR = VRRd2 : gam = gammaP2
            If DWtak(n - 1) = 1 Or DWtak(Math.Min(n, 8)) = 1 Then VR = VRRd3 : gam = gammaP3
            s = s & CStr(n).PadLeft(4) & NaszFor(MG_RE(1, n), "0.00").PadLeft(13) & NaszFor(VR, "0.00").PadLeft(9) & _
                NaszFor(VR / gam, "0.00").PadLeft(15) & NaszFor(MG_RE(1, n) / (VR / gam), "0.00").PadLeft(19) & vbCrLf
        Next n

        Mp = -1.0E+30 : Ms = 0 : U = -1.0E+30
        For n = 1 To NLlok
            Mp = Math.Max(Mp, MG_MPP(1, n))
            U = Math.Max(U, MG_UGP(0, n))
        Next n
        For n = 1 To Liczba_wezlowK
            If (Wez_p(n) = 1 Or Wez_p(n) = 2) And Math.Abs(MG_MP(1, n)) > Math.Abs(Ms) Then Ms = MG_MP(1, n)
        Next n
        s = s & vbCrLf & Msgtxt(115) & ": " & NaszFor(Mp, "0.00") & vbCrLf & Msgtxt(116) & ": " & NaszFor(Ms, "0.00") & _
            vbCrLf & Msgtxt(117) & ": " & NaszFor(U, "0.0")
        Text1.Text = s
    End Sub

    Private Sub cmdWroc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWroc.Click
        BP_Wzmoc.Visible = True
        Me.Close()
    End Sub

End Class
