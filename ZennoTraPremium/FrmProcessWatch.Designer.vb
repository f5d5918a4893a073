<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProcessWatch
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
        Me.LabelInfo = New System.Windows.Forms.Label
        Me.LVProcess = New System.Windows.Forms.ListView
        Me.ColName = New System.Windows.Forms.ColumnHeader
        Me.ColPID = New System.Windows.Forms.ColumnHeader
        Me.ColCPU = New System.Windows.Forms.ColumnHeader
        Me.ColMemory = New System.Windows.Forms.ColumnHeader
        Me.ColPath = New System.Windows.Forms.ColumnHeader
        Me.BTRefresh = New System.Windows.Forms.Button
        Me.BTClose = New System.Windows.Forms.Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.PWatch
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'LabelInfo
        '
        Me.LabelInfo.Location = New System.Drawing.Point(72, 12)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.Size = New System.Drawing.Size(600, 48)
        Me.LabelInfo.TabIndex = 1
        '
        'LVProcess
        '
        Me.LVProcess.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColName, Me.ColPID, Me.ColCPU, Me.ColMemory, Me.ColPath})
        Me.LVProcess.FullRowSelect = True
        Me.LVProcess.Location = New System.Drawing.Point(12, 68)
        Me.LVProcess.MultiSelect = False
        Me.LVProcess.Name = "LVProcess"
        Me.LVProcess.Size = New System.Drawing.Size(660, 320)
        Me.LVProcess.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.LVProcess.TabIndex = 2
        Me.LVProcess.UseCompatibleStateImageBehavior = False
        Me.LVProcess.View = System.Windows.Forms.View.Details
        '
        'ColName
        '
        Me.ColName.Text = "Process"
        Me.ColName.Width = 140
        '
        'ColPID
        '
        Me.ColPID.Text = "PID"
        Me.ColPID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColPID.Width = 60
        '
        'ColCPU
        '
        Me.ColCPU.Text = "CPU time"
        Me.ColCPU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColCPU.Width = 80
        '
        'ColMemory
        '
        Me.ColMemory.Text = "Memory"
        Me.ColMemory.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColMemory.Width = 90
        '
        'ColPath
        '
        Me.ColPath.Text = "Path"
        Me.ColPath.Width = 270
        '
        'BTRefresh
        '
        Me.BTRefresh.Location = New System.Drawing.Point(498, 396)
        Me.BTRefresh.Name = "BTRefresh"
        Me.BTRefresh.Size = New System.Drawing.Size(84, 26)
        Me.BTRefresh.TabIndex = 3
        Me.BTRefresh.Text = "Refresh"
        Me.BTRefresh.UseVisualStyleBackColor = True
        '
        'BTClose
        '
        Me.BTClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTClose.Location = New System.Drawing.Point(588, 396)
        Me.BTClose.Name = "BTClose"
        Me.BTClose.Size = New System.Drawing.Size(84, 26)
        Me.BTClose.TabIndex = 4
        Me.BTClose.Text = "Close"
        Me.BTClose.UseVisualStyleBackColor = True
        '
        'FrmProcessWatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.BTClose
        Me.ClientSize = New System.Drawing.Size(684, 434)
        Me.Controls.Add(Me.BTClose)
        Me.Controls.Add(Me.BTRefresh)
        Me.Controls.Add(Me.LVProcess)
        Me.Controls.Add(Me.LabelInfo)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmProcessWatch"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Process watch"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelInfo As System.Windows.Forms.Label
    Friend WithEvents LVProcess As System.Windows.Forms.ListView
    Friend WithEvents ColName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColPID As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColCPU As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColMemory As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents BTRefresh As System.Windows.Forms.Button
    Friend WithEvents BTClose As System.Windows.Forms.Button
End Class
