<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BP_Wzmoc
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkUw_cwl = New System.Windows.Forms.CheckBox()
        Me.cmdDalej = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(22, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(420, 40)
        '
        'chkUw_cwl
        '
        Me.chkUw_cwl.Location = New System.Drawing.Point(22, 70)
        Me.chkUw_cwl.Name = "chkUw_cwl"
        Me.chkUw_cwl.Size = New System.Drawing.Size(420, 24)
        '
        'cmdDalej
        '
        Me.cmdDalej.Location = New System.Drawing.Point(312, 110)
        Me.cmdDalej.Name = "cmdDalej"
        Me.cmdDalej.Size = New System.Drawing.Size(130, 31)
        '
        'BP_Wzmoc
        '
        Me.ClientSize = New System.Drawing.Size(464, 160)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkUw_cwl)
        Me.Controls.Add(Me.cmdDalej)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "BP_Wzmoc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkUw_cwl As System.Windows.Forms.CheckBox
    Friend WithEvents cmdDalej As System.Windows.Forms.Button
End Class
