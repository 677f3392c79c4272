''' <summary>
''' The start form shows the beam's length as its cantilevers and spans added up and ties the
''' self-weight checkbox to Uw_cwl. Its Dalej runs BP_Wybblachy as a dialog, which can clear
''' Kontynuacja to stop. It then reads the chosen sheet's self-weights gk and the inertia of each of
''' the three chosen thicknesses, hides itself and opens Belkawz_dane. Sche_Rys writes the beam's
''' outline into a drawing file that the caller has opened, and Pkt formats each point.
''' </summary>
Public Class BP_Wzmoc

    Private Sub BP_Wzmoc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim k As Integer, s As String = ""

        Me.Text = Msgtxt(0)
        If Wspo_l > 0 Then s = Wspo_l & " + "
        For k = 1 To Liczba_p
            s = s & "[" & Lbw(k) & "] + "
        Next k
        If Wspo_p > 0 Then s = s & Wspo_p & " + "
        ' Mid drops the trailing " + ": with no cantilevers and two 6000 mm spans, s is "[6000] +
        ' [6000] + " and the label shows "[6000] + [6000]".
        Label1.Text = Msgtxt(100) & ": " & Mid(s, 1, Len(s) - 3) & " = " & Format(TotalLbw, "### ### ##0") & " mm"
        chkUw_cwl.Text = Msgtxt(101)
        chkUw_cwl.Checked = (Uw_cwl = 1)
        cmdDalej.Text = Msgtxt(74) & " >>"
    End Sub

    Private Sub chkUw_cwl_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUw_cwl.CheckedChanged
        If chkUw_cwl.Checked Then Uw_cwl = 1 Else Uw_cwl = 0
    End Sub

    Private Sub cmdDalej_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDalej.Click
        Dim t As Integer, tl As Single, Jx(13) As Single, sx As String

        Kontynuacja = True
        BP_Wybblachy.ShowDialog()
        ' Under Mono a dialog that ends with Hide, as BP_Wybblachy's Dalej does, leaves this form disabled.
        Me.Enabled = True
        If Not Kontynuacja Then Exit Sub

        ' the sheet's rows hold the thickness and its self-weight gk [kN/m2]; the JX file the inertia [cm4/m]
        If Produkt = 0 Then sx = P3S & "B2B" Else sx = P3S & "B2I"
        ' The sheet number is offset by 9 and padded to two digits, so Nr_wybr_blachy = 3 opens
        ' B2B12.dan, or B2I12.dan when Produkt is not 0.
        FileOpen(1, sx & Format(9 + Nr_wybr_blachy, "00") & ".dan", OpenMode.Input)
        ' Skips one header line, reads the row count, then skips four more lines before the rows.
        LineInput(1)
        Input(1, Ile_trob)
        For t = 1 To 4
            LineInput(1)
        Next t
        For t = 1 To Ile_trob
            ' The thickness tl is read only to move past it; only gk is kept, in row order.
            Input(1, tl) : Input(1, gk(t))
        Next t
        FileClose(1)

        FileOpen(1, sx & "JX" & Format(9 + Nr_wybr_blachy, "00") & ".dan", OpenMode.Input)
        For t = 1 To Ile_trob
            Input(1, Jx(t))
        Next t
        FileClose(1)
        ' Each thickness index picks its row of Jx, so the JX file must have at least as many
        ' values as the sheet file has rows.
        Jxbelki = Jx(Wybr_tnr) : Jxbelki2 = Jx(Wybr_tnr2) : Jxbelki3 = Jx(Wybr_tnr3)

        Me.Hide()
        Belkawz_dane.Show()
    End Sub

    ' Writes the beam's outline into the open file n: its elements, and a mark under each support.
    Public Sub Sche_Rys(ByVal dx As Single, ByVal dy As Single, ByVal x_r As Single, ByVal WysOb As Single, ByVal n As Integer)
        Dim k As Integer, xs As Single

        For k = 1 To Nl
            ' An element record with two points in colour 1, each point on its own line below.
            PrintLine(n, "2,2,1")
            PrintLine(n, Pkt(xx(NN(1, k)) * dx + x_r, WysOb - yy(NN(1, k)) * dy))
            PrintLine(n, Pkt(xx(NN(2, k)) * dx + x_r, WysOb - yy(NN(2, k)) * dy))
        Next k
        ' The first support mark sits at the left cantilever's length, and each following mark
        ' moves one span further.
        xs = Wspo_l * dx + x_r
        For k = 1 To Lpd
            PrintLine(n, "2,4,1")
            PrintLine(n, Pkt(xs, WysOb))
            ' A triangle under the support, closed by repeating its apex, which gives four points.
            PrintLine(n, Pkt(xs - 2, WysOb + 4))
            PrintLine(n, Pkt(xs + 2, WysOb + 4))
            PrintLine(n, Pkt(xs, WysOb))
            If k <= Liczba_p Then xs = xs + Lbw(k) * dx
        Next k
    End Sub

    Private Function Pkt(ByVal x As Single, ByVal y As Single) As String
        ' Two decimals with "." as the separator, so the drawing file reads the same in any
        ' culture.
        Return NaszFor(x, "###0.00") & "," & NaszFor(y, "###0.00")
    End Function

End Class
