<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmStandBy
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
        Me.components = New System.ComponentModel.Container
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.LabelMessage = New System.Windows.Forms.Label
        Me.LabelCount = New System.Windows.Forms.Label
        Me.ProgressBarCount = New System.Windows.Forms.ProgressBar
        Me.BTCancel = New System.Windows.Forms.Button
        Me.TMRCount = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.RobotHead
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'LabelMessage
        '
        Me.LabelMessage.Location = New System.Drawing.Point(88, 12)
        Me.LabelMessage.Name = "LabelMessage"
        Me.LabelMessage.Size = New System.Drawing.Size(280, 48)
        Me.LabelMessage.TabIndex = 1
        '
        'LabelCount
        '
        Me.LabelCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCount.Location = New System.Drawing.Point(88, 60)
        Me.LabelCount.Name = "LabelCount"
        Me.LabelCount.Size = New System.Drawing.Size(280, 28)
        Me.LabelCount.TabIndex = 2
        Me.LabelCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBarCount
        '
        Me.ProgressBarCount.Location = New System.Drawing.Point(12, 92)
        Me.ProgressBarCount.Name = "ProgressBarCount"
        Me.ProgressBarCount.Size = New System.Drawing.Size(356, 16)
        Me.ProgressBarCount.TabIndex = 3
        '
        'BTCancel
        '
        Me.BTCancel.Location = New System.Drawing.Point(148, 116)
        Me.BTCancel.Name = "BTCancel"
        Me.BTCancel.Size = New System.Drawing.Size(84, 26)
        Me.BTCancel.TabIndex = 4
        Me.BTCancel.Text = "Cancel"
        Me.BTCancel.UseVisualStyleBackColor = True
        '
        'TMRCount
        '
        Me.TMRCount.Interval = 1000
        '
        'FrmStandBy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.BTCancel
        Me.ClientSize = New System.Drawing.Size(380, 160)
        Me.ControlBox = False
        Me.Controls.Add(Me.BTCancel)
        Me.Controls.Add(Me.ProgressBarCount)
        Me.Controls.Add(Me.LabelCount)
        Me.Controls.Add(Me.LabelMessage)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmStandBy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZennoTra"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelMessage As System.Windows.Forms.Label
    Friend WithEvents LabelCount As System.Windows.Forms.Label
    Friend WithEvents ProgressBarCount As System.Windows.Forms.ProgressBar
    Friend WithEvents BTCancel As System.Windows.Forms.Button
    Friend WithEvents TMRCount As System.Windows.Forms.Timer
End Class
