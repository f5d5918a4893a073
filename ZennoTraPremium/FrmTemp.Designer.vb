<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTemp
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.LstTemp = New System.Windows.Forms.ListBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ChkAlert = New System.Windows.Forms.CheckBox
        Me.NUDAlert = New System.Windows.Forms.NumericUpDown
        Me.ChkSleep = New System.Windows.Forms.CheckBox
        Me.NUDSleep = New System.Windows.Forms.NumericUpDown
        Me.BTSave = New System.Windows.Forms.Button
        Me.BTClose = New System.Windows.Forms.Button
        Me.TMRTemp = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NUDAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDSleep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.TempAlert
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(72, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "CPU temperatures"
        '
        'LstTemp
        '
        Me.LstTemp.Location = New System.Drawing.Point(72, 30)
        Me.LstTemp.Name = "LstTemp"
        Me.LstTemp.Size = New System.Drawing.Size(260, 82)
        Me.LstTemp.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkAlert)
        Me.GroupBox1.Controls.Add(Me.NUDAlert)
        Me.GroupBox1.Controls.Add(Me.ChkSleep)
        Me.GroupBox1.Controls.Add(Me.NUDSleep)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 122)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 80)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thresholds (°C)"
        '
        'ChkAlert
        '
        Me.ChkAlert.Location = New System.Drawing.Point(12, 20)
        Me.ChkAlert.Name = "ChkAlert"
        Me.ChkAlert.Size = New System.Drawing.Size(200, 20)
        Me.ChkAlert.TabIndex = 0
        Me.ChkAlert.Text = "Alert above"
        Me.ChkAlert.UseVisualStyleBackColor = True
        '
        'NUDAlert
        '
        Me.NUDAlert.Location = New System.Drawing.Point(230, 20)
        Me.NUDAlert.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.NUDAlert.Name = "NUDAlert"
        Me.NUDAlert.Size = New System.Drawing.Size(70, 20)
        Me.NUDAlert.TabIndex = 1
        Me.NUDAlert.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'ChkSleep
        '
        Me.ChkSleep.Location = New System.Drawing.Point(12, 48)
        Me.ChkSleep.Name = "ChkSleep"
        Me.ChkSleep.Size = New System.Drawing.Size(200, 20)
        Me.ChkSleep.TabIndex = 2
        Me.ChkSleep.Text = "Put the computer to sleep above"
        Me.ChkSleep.UseVisualStyleBackColor = True
        '
        'NUDSleep
        '
        Me.NUDSleep.Location = New System.Drawing.Point(230, 48)
        Me.NUDSleep.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.NUDSleep.Name = "NUDSleep"
        Me.NUDSleep.Size = New System.Drawing.Size(70, 20)
        Me.NUDSleep.TabIndex = 3
        Me.NUDSleep.Value = New Decimal(New Integer() {85, 0, 0, 0})
        '
        'BTSave
        '
        Me.BTSave.Location = New System.Drawing.Point(158, 212)
        Me.BTSave.Name = "BTSave"
        Me.BTSave.Size = New System.Drawing.Size(84, 26)
        Me.BTSave.TabIndex = 4
        Me.BTSave.Text = "Save"
        Me.BTSave.UseVisualStyleBackColor = True
        '
        'BTClose
        '
        Me.BTClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTClose.Location = New System.Drawing.Point(248, 212)
        Me.BTClose.Name = "BTClose"
        Me.BTClose.Size = New System.Drawing.Size(84, 26)
        Me.BTClose.TabIndex = 5
        Me.BTClose.Text = "Close"
        Me.BTClose.UseVisualStyleBackColor = True
        '
        'TMRTemp
        '
        Me.TMRTemp.Interval = 2000
        '
        'FrmTemp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.BTClose
        Me.ClientSize = New System.Drawing.Size(344, 250)
        Me.Controls.Add(Me.BTClose)
        Me.Controls.Add(Me.BTSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LstTemp)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTemp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Temperature"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.NUDAlert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDSleep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LstTemp As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkAlert As System.Windows.Forms.CheckBox
    Friend WithEvents NUDAlert As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChkSleep As System.Windows.Forms.CheckBox
    Friend WithEvents NUDSleep As System.Windows.Forms.NumericUpDown
    Friend WithEvents BTSave As System.Windows.Forms.Button
    Friend WithEvents BTClose As System.Windows.Forms.Button
    Friend WithEvents TMRTemp As System.Windows.Forms.Timer
End Class
