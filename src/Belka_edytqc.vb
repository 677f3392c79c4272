' Edits one of the loads; the self-weight slot 1 is not offered when Uw_cwl = 1.
Public Class Belka_edytqc

    Private Sub Belka_edytqc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim k As Integer

        Me.Text = Msgtxt(99)
        Label6.Text = Msgtxt(107)
        Label1.Text = Msgtxt(102) : Label2.Text = Msgtxt(103) : Label3.Text = Msgtxt(104)
        Label4.Text = Msgtxt(105) : Label5.Text = Msgtxt(106)
        cmdAnuluj.Text = Msgtxt(118)
        cmbNr.Items.Clear()
        ' With Uw_cwl = 1 the list starts at slot 2, so Ile_qc = 3 offers 2 and 3. When Ile_qc is
        ' 0 or -1 the list stays empty.
        For k = 1 + Uw_cwl To Ile_qc
            cmbNr.Items.Add(CStr(k))
        Next k
        If cmbNr.Items.Count > 0 Then cmbNr.SelectedIndex = 0
    End Sub

    Private Sub cmbNr_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNr.SelectedIndexChanged
        ' The combo's text is the slot number itself, not its index, because slot 1 may be
        ' missing.
        Dim n As Integer = CInt(cmbNr.Text)

        txtq1.Text = NaszFor(q1c(n), "0.###")
        txtq2.Text = NaszFor(q2c(n), "0.###")
        txtx1.Text = NaszFor(x1q(n), "0.###")
        txtx2.Text = NaszFor(x2q(n), "0.###")
        txtWsp.Text = NaszFor(Wspqc(n), "0.###")
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If cmbNr.SelectedIndex >= 0 Then
            ' Val reads "." as the decimal sign in any culture and gives 0 for non-numeric text.
            ' Wpisz_q recomputes the factored intensities.
            Wpisz_q(CInt(cmbNr.Text), Val(txtq1.Text), Val(txtq2.Text), Val(txtx1.Text), Val(txtx2.Text), Val(txtWsp.Text))
            Belkawz_dane.Rys_Bel(Ile_qc)
        End If
        Close()
    End Sub

    Private Sub cmdAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click
        Close()
    End Sub

End Class
