' The message of style DL14Styl: 11 the most loads are given, 14 there is no load to compute with.
Public Class BP_DL14

    Private Sub BP_DL14_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Msgtxt(0)
        Label1.Text = Msgtxt(DL14Styl)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Close()
    End Sub

End Class
