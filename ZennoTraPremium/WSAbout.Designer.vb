<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WSAbout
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.LabelProduct = New System.Windows.Forms.Label
        Me.LabelVersion = New System.Windows.Forms.Label
        Me.LabelDatabase = New System.Windows.Forms.Label
        Me.BTOk = New System.Windows.Forms.Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.RobotHead
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(96, 96)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'LabelProduct
        '
        Me.LabelProduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelProduct.Location = New System.Drawing.Point(120, 16)
        Me.LabelProduct.Name = "LabelProduct"
        Me.LabelProduct.Size = New System.Drawing.Size(240, 24)
        Me.LabelProduct.TabIndex = 1
        '
        'LabelVersion
        '
        Me.LabelVersion.Location = New System.Drawing.Point(120, 48)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(240, 18)
        Me.LabelVersion.TabIndex = 2
        '
        'LabelDatabase
        '
        Me.LabelDatabase.Location = New System.Drawing.Point(120, 70)
        Me.LabelDatabase.Name = "LabelDatabase"
        Me.LabelDatabase.Size = New System.Drawing.Size(240, 18)
        Me.LabelDatabase.TabIndex = 3
        '
        'BTOk
        '
        Me.BTOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BTOk.Location = New System.Drawing.Point(276, 116)
        Me.BTOk.Name = "BTOk"
        Me.BTOk.Size = New System.Drawing.Size(84, 26)
        Me.BTOk.TabIndex = 4
        Me.BTOk.Text = "OK"
        Me.BTOk.UseVisualStyleBackColor = True
        '
        'WSAbout
        '
        Me.AcceptButton = Me.BTOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.BTOk
        Me.ClientSize = New System.Drawing.Size(372, 154)
        Me.Controls.Add(Me.BTOk)
        Me.Controls.Add(Me.LabelDatabase)
        Me.Controls.Add(Me.LabelVersion)
        Me.Controls.Add(Me.LabelProduct)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WSAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelProduct As System.Windows.Forms.Label
    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents LabelDatabase As System.Windows.Forms.Label
    Friend WithEvents BTOk As System.Windows.Forms.Button
End Class
