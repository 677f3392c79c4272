' A new load in slot Ile_qc, which Belkawz_dane's cmdDodajq has already counted; cancelling takes the count back.
Public Class Belka_qc
    ''' <summary>
    ''' Set only by OK, so FormClosed can tell a saved load from a cancelled one.
    ''' </summary>
    Dim Zapisano As Boolean

    Private Sub Belka_qc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Msgtxt(98)
        Label1.Text = Msgtxt(102) : Label2.Text = Msgtxt(103) : Label3.Text = Msgtxt(104)
        Label4.Text = Msgtxt(105) : Label5.Text = Msgtxt(106)
        cmdAnuluj.Text = Msgtxt(118)
        txtq1.Text = "" : txtq2.Text = "" : txtWsp.Text = ""
        txtx1.Text = "0"
        ' By default the load covers the whole beam, in metres: TotalLbw = 12000 mm gives "12".
        txtx2.Text = NaszFor(TotalLbw / 1000, "0.###")
        Zapisano = False
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Wpisz_q(Ile_qc, Val(txtq1.Text), Val(txtq2.Text), Val(txtx1.Text), Val(txtx2.Text), Val(txtWsp.Text))
        Zapisano = True
        ' There is now at least one load to edit or to clear.
        Belkawz_dane.cmdEdytq.Enabled = True
        Belkawz_dane.cmdOdNowa.Enabled = True
        Belkawz_dane.Rys_Bel(Ile_qc)
        Close()
    End Sub

    Private Sub cmdAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click
        Close()
    End Sub

    Private Sub Belka_qc_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Any close other than OK, whether Anuluj or the window's close box, takes back the slot
        ' counted in advance.
        If Not Zapisano Then Ile_qc = Ile_qc - 1
    End Sub

End Class
