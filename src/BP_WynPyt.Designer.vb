<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BP_WynPyt
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdTak = New System.Windows.Forms.Button()
        Me.cmdNie = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 30)
        '
        'cmdTak
        '
        Me.cmdTak.Location = New System.Drawing.Point(20, 60)
        Me.cmdTak.Name = "cmdTak"
        Me.cmdTak.Size = New System.Drawing.Size(100, 31)
        '
        'cmdNie
        '
        Me.cmdNie.Location = New System.Drawing.Point(220, 60)
        Me.cmdNie.Name = "cmdNie"
        Me.cmdNie.Size = New System.Drawing.Size(100, 31)
        '
        'BP_WynPyt
        '
        Me.ClientSize = New System.Drawing.Size(340, 110)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdTak)
        Me.Controls.Add(Me.cmdNie)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "BP_WynPyt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdTak As System.Windows.Forms.Button
    Friend WithEvents cmdNie As System.Windows.Forms.Button
End Class
