<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Belka_qc
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtq1 = New System.Windows.Forms.TextBox()
        Me.txtq2 = New System.Windows.Forms.TextBox()
        Me.txtx1 = New System.Windows.Forms.TextBox()
        Me.txtx2 = New System.Windows.Forms.TextBox()
        Me.txtWsp = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAnuluj = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1 .. Label5, txtq1 .. txtWsp
        '
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Size = New System.Drawing.Size(220, 22)
        Me.Label2.Location = New System.Drawing.Point(20, 50)
        Me.Label2.Size = New System.Drawing.Size(220, 22)
        Me.Label3.Location = New System.Drawing.Point(20, 80)
        Me.Label3.Size = New System.Drawing.Size(220, 22)
        Me.Label4.Location = New System.Drawing.Point(20, 110)
        Me.Label4.Size = New System.Drawing.Size(220, 22)
        Me.Label5.Location = New System.Drawing.Point(20, 140)
        Me.Label5.Size = New System.Drawing.Size(220, 22)
        Me.txtq1.Location = New System.Drawing.Point(250, 20)
        Me.txtq2.Location = New System.Drawing.Point(250, 50)
        Me.txtx1.Location = New System.Drawing.Point(250, 80)
        Me.txtx2.Location = New System.Drawing.Point(250, 110)
        Me.txtWsp.Location = New System.Drawing.Point(250, 140)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(250, 180)
        Me.cmdOK.Size = New System.Drawing.Size(100, 31)
        Me.cmdOK.Text = "OK"
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.Location = New System.Drawing.Point(20, 180)
        Me.cmdAnuluj.Size = New System.Drawing.Size(100, 31)
        '
        'Belka_qc
        '
        Me.AcceptButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(380, 230)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, _
            Me.txtq1, Me.txtq2, Me.txtx1, Me.txtx2, Me.txtWsp, Me.cmdOK, Me.cmdAnuluj})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Belka_qc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtq1 As System.Windows.Forms.TextBox
    Friend WithEvents txtq2 As System.Windows.Forms.TextBox
    Friend WithEvents txtx1 As System.Windows.Forms.TextBox
    Friend WithEvents txtx2 As System.Windows.Forms.TextBox
    Friend WithEvents txtWsp As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdAnuluj As System.Windows.Forms.Button
End Class
