<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmQuestionType1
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
        Me.LabelQuestion = New System.Windows.Forms.Label
        Me.NUDTimeEx = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.BTOk = New System.Windows.Forms.Button
        Me.BTCancel = New System.Windows.Forms.Button
        CType(Me.NUDTimeEx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelQuestion
        '
        Me.LabelQuestion.Location = New System.Drawing.Point(12, 12)
        Me.LabelQuestion.Name = "LabelQuestion"
        Me.LabelQuestion.Size = New System.Drawing.Size(330, 44)
        Me.LabelQuestion.TabIndex = 0
        '
        'NUDTimeEx
        '
        Me.NUDTimeEx.Location = New System.Drawing.Point(12, 62)
        Me.NUDTimeEx.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.NUDTimeEx.Name = "NUDTimeEx"
        Me.NUDTimeEx.Size = New System.Drawing.Size(70, 20)
        Me.NUDTimeEx.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(88, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "mn (0 = no limit)"
        '
        'BTOk
        '
        Me.BTOk.Location = New System.Drawing.Point(168, 96)
        Me.BTOk.Name = "BTOk"
        Me.BTOk.Size = New System.Drawing.Size(84, 26)
        Me.BTOk.TabIndex = 3
        Me.BTOk.Text = "OK"
        Me.BTOk.UseVisualStyleBackColor = True
        '
        'BTCancel
        '
        Me.BTCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTCancel.Location = New System.Drawing.Point(258, 96)
        Me.BTCancel.Name = "BTCancel"
        Me.BTCancel.Size = New System.Drawing.Size(84, 26)
        Me.BTCancel.TabIndex = 4
        Me.BTCancel.Text = "Cancel"
        Me.BTCancel.UseVisualStyleBackColor = True
        '
        'FrmQuestionType1
        '
        Me.AcceptButton = Me.BTOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.BTCancel
        Me.ClientSize = New System.Drawing.Size(354, 134)
        Me.Controls.Add(Me.BTCancel)
        Me.Controls.Add(Me.BTOk)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NUDTimeEx)
        Me.Controls.Add(Me.LabelQuestion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmQuestionType1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ZennoTra"
        CType(Me.NUDTimeEx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelQuestion As System.Windows.Forms.Label
    Friend WithEvents NUDTimeEx As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BTOk As System.Windows.Forms.Button
    Friend WithEvents BTCancel As System.Windows.Forms.Button
End Class
