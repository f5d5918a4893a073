<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTESTS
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
        Me.TXTResult = New System.Windows.Forms.TextBox
        Me.BTThink = New System.Windows.Forms.Button
        Me.BTClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TXTResult
        '
        Me.TXTResult.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTResult.Location = New System.Drawing.Point(12, 12)
        Me.TXTResult.Multiline = True
        Me.TXTResult.Name = "TXTResult"
        Me.TXTResult.ReadOnly = True
        Me.TXTResult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TXTResult.Size = New System.Drawing.Size(460, 260)
        Me.TXTResult.TabIndex = 2
        '
        'BTThink
        '
        Me.BTThink.Location = New System.Drawing.Point(298, 282)
        Me.BTThink.Name = "BTThink"
        Me.BTThink.Size = New System.Drawing.Size(84, 26)
        Me.BTThink.TabIndex = 0
        Me.BTThink.Text = "Think"
        Me.BTThink.UseVisualStyleBackColor = True
        '
        'BTClose
        '
        Me.BTClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTClose.Location = New System.Drawing.Point(388, 282)
        Me.BTClose.Name = "BTClose"
        Me.BTClose.Size = New System.Drawing.Size(84, 26)
        Me.BTClose.TabIndex = 1
        Me.BTClose.Text = "Close"
        Me.BTClose.UseVisualStyleBackColor = True
        '
        'FrmTESTS
        '
        Me.AcceptButton = Me.BTThink
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.BTClose
        Me.ClientSize = New System.Drawing.Size(484, 320)
        Me.Controls.Add(Me.BTClose)
        Me.Controls.Add(Me.BTThink)
        Me.Controls.Add(Me.TXTResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTESTS"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Think"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TXTResult As System.Windows.Forms.TextBox
    Friend WithEvents BTThink As System.Windows.Forms.Button
    Friend WithEvents BTClose As System.Windows.Forms.Button
End Class
