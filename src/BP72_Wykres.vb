' The bending moment of the design loads and the deflection line of the characteristic loads along the beam.
Public Class BP72_Wykres

    Private Sub BP72_Wykres_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim bmp As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)

        Me.Text = Msgtxt(0)
        cmdDalej.Text = Msgtxt(74) & " >>"
        g.Clear(Color.White)
        Wykres(g, 0, Msgtxt(108), Wyk_M, 1, MG_MP)
        Wykres(g, 210, Msgtxt(109), Wyk_U, 0, MG_UG)
        g.Dispose()
        PictureBox1.Image = bmp
    End Sub

    ' One diagram in a band 200 px high from y0, positive values below the axis; the nodes Wspol_W are marked, the
    ' value is written at each support and at each span's largest value.
    Private Sub Wykres(ByVal g As Graphics, ByVal y0 As Integer, ByVal Tytul As String, ByVal W(,) As Single, ByVal k As Integer, ByVal MG(,) As Single)
        Dim j, n, jm As Integer, sx, sy, yb, wmax As Single, xp As Single = -1
        Dim pts(Ile_wyk - 1) As PointF

        sx = (PictureBox1.Width - 60) / Wspol_W(NLlok)
        yb = y0 + 110
        wmax = 0.000001
        For j = 0 To Ile_wyk - 1
            wmax = Math.Max(wmax, Math.Abs(W(k, j)))
        Next j
        sy = 70 / wmax
        g.DrawString(Tytul, Font, Brushes.Black, 5, y0 + 5)
        g.DrawLine(Pens.Black, 30, yb, 30 + Wspol_W(NLlok) * sx, yb)
        For n = 0 To NLlok
            g.DrawLine(Pens.Gray, 30 + Wspol_W(n) * sx, yb - 4, 30 + Wspol_W(n) * sx, yb + 4)
        Next n
        For j = 0 To Ile_wyk - 1
            pts(j) = New PointF(30 + Wyk_x(j) * sx, yb + W(k, j) * sy)
        Next j
        g.DrawLines(Pens.Blue, pts)

        For n = 1 To Ile_wez
            If Wez_p(n) = 1 Or Wez_p(n) = 2 Then
                g.DrawString(NaszFor(MG(k, n), "0.00"), Font, Brushes.Black, 30 + Wez_x(n) * sx, yb + MG(k, n) * sy)
                If xp >= 0 Then
                    jm = -1
                    For j = 0 To Ile_wyk - 1
                        If Wyk_x(j) > xp And Wyk_x(j) < Wez_x(n) Then
                            If jm < 0 OrElse W(k, j) > W(k, jm) Then jm = j
                        End If
                    Next j
                    If jm >= 0 Then g.DrawString(NaszFor(W(k, jm), "0.00"), Font, Brushes.Blue, pts(jm))
                End If
                xp = Wez_x(n)
            End If
        Next n
    End Sub

    Private Sub cmdDalej_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDalej.Click
        Close()
    End Sub

End Class
