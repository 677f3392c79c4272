' Asks whether to show the results: yes sets DrukBwz, no leaves it -1.
Public Class BP_WynPyt

    Private Sub BP_WynPyt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Msgtxt(0)
        Label1.Text = Msgtxt(110)
        cmdTak.Text = Msgtxt(111)
        cmdNie.Text = Msgtxt(112)
    End Sub

    Private Sub cmdTak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTak.Click
        DrukBwz = 1
        Close()
    End Sub

    Private Sub cmdNie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNie.Click
        Close()
    End Sub

End Class
