<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Belkawz_dane
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Belkawz_dane))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.cmdWroc = New System.Windows.Forms.Button()
        Me.cmdDodajq = New System.Windows.Forms.Button()
        Me.cmdEdytq = New System.Windows.Forms.Button()
        Me.cmdDalej = New System.Windows.Forms.Button()
        Me.cmdOdNowa = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(18, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 24)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Label1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(451, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Dlug_cal"
        '
        'Text1
        '
        Me.Text1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Text1.Location = New System.Drawing.Point(588, 10)
        Me.Text1.Name = "Text1"
        Me.Text1.ReadOnly = True
        Me.Text1.Size = New System.Drawing.Size(71, 22)
        Me.Text1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(667, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "mm"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(1382, 204)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(693, 231)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.Location = New System.Drawing.Point(13, 37)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(783, 181)
        Me.Picture1.TabIndex = 5
        Me.Picture1.TabStop = False
        '
        'cmdWroc
        '
        Me.cmdWroc.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdWroc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdWroc.ForeColor = System.Drawing.Color.White
        Me.cmdWroc.Location = New System.Drawing.Point(22, 353)
        Me.cmdWroc.Name = "cmdWroc"
        Me.cmdWroc.Size = New System.Drawing.Size(100, 31)
        Me.cmdWroc.TabIndex = 7
        Me.cmdWroc.Text = "Wroc"
        Me.cmdWroc.UseVisualStyleBackColor = False
        '
        'cmdDodajq
        '
        Me.cmdDodajq.BackColor = System.Drawing.Color.Silver
        Me.cmdDodajq.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdDodajq.ForeColor = System.Drawing.Color.Black
        Me.cmdDodajq.Location = New System.Drawing.Point(86, 299)
        Me.cmdDodajq.Name = "cmdDodajq"
        Me.cmdDodajq.Size = New System.Drawing.Size(201, 46)
        Me.cmdDodajq.TabIndex = 9
        Me.cmdDodajq.Text = "Dodaj q"
        Me.cmdDodajq.UseVisualStyleBackColor = False
        '
        'cmdEdytq
        '
        Me.cmdEdytq.BackColor = System.Drawing.Color.Silver
        Me.cmdEdytq.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdEdytq.ForeColor = System.Drawing.Color.Black
        Me.cmdEdytq.Location = New System.Drawing.Point(518, 299)
        Me.cmdEdytq.Name = "cmdEdytq"
        Me.cmdEdytq.Size = New System.Drawing.Size(201, 48)
        Me.cmdEdytq.TabIndex = 9
        Me.cmdEdytq.Text = "Edycja q"
        Me.cmdEdytq.UseVisualStyleBackColor = False
        '
        'cmdDalej
        '
        Me.cmdDalej.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdDalej.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdDalej.ForeColor = System.Drawing.Color.White
        Me.cmdDalej.Location = New System.Drawing.Point(638, 353)
        Me.cmdDalej.Name = "cmdDalej"
        Me.cmdDalej.Size = New System.Drawing.Size(131, 31)
        Me.cmdDalej.TabIndex = 6
        Me.cmdDalej.Text = "Dalej"
        Me.cmdDalej.UseVisualStyleBackColor = False
        '
        'cmdOdNowa
        '
        Me.cmdOdNowa.BackColor = System.Drawing.Color.Silver
        Me.cmdOdNowa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOdNowa.ForeColor = System.Drawing.Color.Black
        Me.cmdOdNowa.Location = New System.Drawing.Point(293, 336)
        Me.cmdOdNowa.Name = "cmdOdNowa"
        Me.cmdOdNowa.Size = New System.Drawing.Size(201, 48)
        Me.cmdOdNowa.TabIndex = 10
        Me.cmdOdNowa.Text = "Nowe obciążenie"
        Me.cmdOdNowa.UseVisualStyleBackColor = False
        '
        'Belkawz_dane
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(803, 396)
        Me.Controls.Add(Me.cmdOdNowa)
        Me.Controls.Add(Me.cmdEdytq)
        Me.Controls.Add(Me.cmdDodajq)
        Me.Controls.Add(Me.cmdWroc)
        Me.Controls.Add(Me.cmdDalej)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Belkawz_dane"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Belkawz_dane2"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdWroc As System.Windows.Forms.Button
    Friend WithEvents cmdDodajq As System.Windows.Forms.Button
    Friend WithEvents cmdEdytq As System.Windows.Forms.Button
    Friend WithEvents cmdDalej As System.Windows.Forms.Button
    Friend WithEvents cmdOdNowa As System.Windows.Forms.Button
End Class
