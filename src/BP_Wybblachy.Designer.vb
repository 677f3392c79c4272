<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BP_Wybblachy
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BP_Wybblachy))
        Me.icbBlachy = New System.Windows.Forms.ComboBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmbGrubosci = New System.Windows.Forms.ComboBox()
        Me.cmdDalej = New System.Windows.Forms.Button()
        Me.cmdWroc = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbGrubosci2 = New System.Windows.Forms.ComboBox()
        Me.LabelGB = New System.Windows.Forms.Label()
        Me.LabelDW = New System.Windows.Forms.Label()
        Me.cmbGrubosci3 = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'icbBlachy
        '
        Me.icbBlachy.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.icbBlachy.FormattingEnabled = True
        Me.icbBlachy.Location = New System.Drawing.Point(25, 57)
        Me.icbBlachy.Name = "icbBlachy"
        Me.icbBlachy.Size = New System.Drawing.Size(164, 26)
        Me.icbBlachy.TabIndex = 1
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "T50_320.bmp")
        Me.ImageList1.Images.SetKeyName(1, "T55_320.bmp")
        Me.ImageList1.Images.SetKeyName(2, "T60P_320.bmp")
        Me.ImageList1.Images.SetKeyName(3, "T80_320.bmp")
        Me.ImageList1.Images.SetKeyName(4, "T92_320.bmp")
        Me.ImageList1.Images.SetKeyName(5, "T130_320.bmp")
        Me.ImageList1.Images.SetKeyName(6, "T135_320.bmp")
        Me.ImageList1.Images.SetKeyName(7, "T150_320.bmp")
        Me.ImageList1.Images.SetKeyName(8, "T160_320.bmp")
        Me.ImageList1.Images.SetKeyName(9, "T50_350.bmp")
        Me.ImageList1.Images.SetKeyName(10, "T60P_350.bmp")
        Me.ImageList1.Images.SetKeyName(11, "T80_350.bmp")
        Me.ImageList1.Images.SetKeyName(12, "T92_350.bmp")
        Me.ImageList1.Images.SetKeyName(13, "T130_350.bmp")
        Me.ImageList1.Images.SetKeyName(14, "T135_350.bmp")
        Me.ImageList1.Images.SetKeyName(15, "T150_350.bmp")
        Me.ImageList1.Images.SetKeyName(16, "T160_350.bmp")
        '
        'cmbGrubosci
        '
        Me.cmbGrubosci.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbGrubosci.FormattingEnabled = True
        Me.cmbGrubosci.Location = New System.Drawing.Point(216, 54)
        Me.cmbGrubosci.Name = "cmbGrubosci"
        Me.cmbGrubosci.Size = New System.Drawing.Size(62, 28)
        Me.cmbGrubosci.TabIndex = 2
        '
        'cmdDalej
        '
        Me.cmdDalej.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdDalej.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdDalej.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.cmdDalej.Location = New System.Drawing.Point(404, 184)
        Me.cmdDalej.Name = "cmdDalej"
        Me.cmdDalej.Size = New System.Drawing.Size(130, 31)
        Me.cmdDalej.TabIndex = 4
        Me.cmdDalej.Text = "Dalej"
        Me.cmdDalej.UseVisualStyleBackColor = False
        '
        'cmdWroc
        '
        Me.cmdWroc.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdWroc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold)
        Me.cmdWroc.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.cmdWroc.Location = New System.Drawing.Point(25, 184)
        Me.cmdWroc.Name = "cmdWroc"
        Me.cmdWroc.Size = New System.Drawing.Size(100, 31)
        Me.cmdWroc.TabIndex = 6
        Me.cmdWroc.Text = "Wroc"
        Me.cmdWroc.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Wybierz..."
        '
        'cmbGrubosci2
        '
        Me.cmbGrubosci2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbGrubosci2.ForeColor = System.Drawing.Color.Green
        Me.cmbGrubosci2.FormattingEnabled = True
        Me.cmbGrubosci2.Location = New System.Drawing.Point(472, 94)
        Me.cmbGrubosci2.Name = "cmbGrubosci2"
        Me.cmbGrubosci2.Size = New System.Drawing.Size(62, 28)
        Me.cmbGrubosci2.TabIndex = 8
        '
        'LabelGB
        '
        Me.LabelGB.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LabelGB.ForeColor = System.Drawing.Color.Green
        Me.LabelGB.Location = New System.Drawing.Point(25, 94)
        Me.LabelGB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabelGB.Name = "LabelGB"
        Me.LabelGB.Size = New System.Drawing.Size(442, 23)
        Me.LabelGB.TabIndex = 9
        Me.LabelGB.Text = "Wskaż grubszą blachę"
        Me.LabelGB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelDW
        '
        Me.LabelDW.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LabelDW.ForeColor = System.Drawing.Color.Red
        Me.LabelDW.Location = New System.Drawing.Point(11, 130)
        Me.LabelDW.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabelDW.Name = "LabelDW"
        Me.LabelDW.Size = New System.Drawing.Size(288, 28)
        Me.LabelDW.TabIndex = 11
        Me.LabelDW.Text = "Wskaż grubośc drugiej warstwy"
        Me.LabelDW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbGrubosci3
        '
        Me.cmbGrubosci3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmbGrubosci3.ForeColor = System.Drawing.Color.Red
        Me.cmbGrubosci3.FormattingEnabled = True
        Me.cmbGrubosci3.Location = New System.Drawing.Point(304, 130)
        Me.cmbGrubosci3.Name = "cmbGrubosci3"
        Me.cmbGrubosci3.Size = New System.Drawing.Size(62, 28)
        Me.cmbGrubosci3.TabIndex = 10
        '
        'BP_Wybblachy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(550, 236)
        Me.Controls.Add(Me.LabelDW)
        Me.Controls.Add(Me.cmbGrubosci3)
        Me.Controls.Add(Me.LabelGB)
        Me.Controls.Add(Me.cmbGrubosci2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdWroc)
        Me.Controls.Add(Me.cmdDalej)
        Me.Controls.Add(Me.cmbGrubosci)
        Me.Controls.Add(Me.icbBlachy)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "BP_Wybblachy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BP_Wybblachy"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents icbBlachy As System.Windows.Forms.ComboBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmbGrubosci As System.Windows.Forms.ComboBox
    Friend WithEvents cmdDalej As System.Windows.Forms.Button
    Friend WithEvents cmdWroc As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbGrubosci2 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelGB As System.Windows.Forms.Label
    Friend WithEvents LabelDW As System.Windows.Forms.Label
    Friend WithEvents cmbGrubosci3 As System.Windows.Forms.ComboBox
End Class
