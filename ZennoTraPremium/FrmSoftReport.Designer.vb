<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSoftReport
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
        Me.LVSoft = New System.Windows.Forms.ListView
        Me.ColProgram = New System.Windows.Forms.ColumnHeader
        Me.ColLoad = New System.Windows.Forms.ColumnHeader
        Me.ColMeasures = New System.Windows.Forms.ColumnHeader
        Me.ColDetected = New System.Windows.Forms.ColumnHeader
        Me.ColPath = New System.Windows.Forms.ColumnHeader
        Me.BTPolicy = New System.Windows.Forms.Button
        Me.BTClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LVSoft
        '
        Me.LVSoft.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColProgram, Me.ColLoad, Me.ColMeasures, Me.ColDetected, Me.ColPath})
        Me.LVSoft.FullRowSelect = True
        Me.LVSoft.Location = New System.Drawing.Point(12, 12)
        Me.LVSoft.MultiSelect = False
        Me.LVSoft.Name = "LVSoft"
        Me.LVSoft.Size = New System.Drawing.Size(660, 360)
        Me.LVSoft.TabIndex = 0
        Me.LVSoft.UseCompatibleStateImageBehavior = False
        Me.LVSoft.View = System.Windows.Forms.View.Details
        '
        'ColProgram
        '
        Me.ColProgram.Text = "Program"
        Me.ColProgram.Width = 140
        '
        'ColLoad
        '
        Me.ColLoad.Text = "Average load"
        Me.ColLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColLoad.Width = 90
        '
        'ColMeasures
        '
        Me.ColMeasures.Text = "Measures"
        Me.ColMeasures.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColMeasures.Width = 70
        '
        'ColDetected
        '
        Me.ColDetected.Text = "First detection"
        Me.ColDetected.Width = 130
        '
        'ColPath
        '
        Me.ColPath.Text = "Path"
        Me.ColPath.Width = 220
        '
        'BTPolicy
        '
        Me.BTPolicy.Image = My.Resources.Resources.Policy
        Me.BTPolicy.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTPolicy.Location = New System.Drawing.Point(12, 380)
        Me.BTPolicy.Name = "BTPolicy"
        Me.BTPolicy.Size = New System.Drawing.Size(150, 40)
        Me.BTPolicy.TabIndex = 1
        Me.BTPolicy.Text = "Policy"
        Me.BTPolicy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BTPolicy.UseVisualStyleBackColor = True
        '
        'BTClose
        '
        Me.BTClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTClose.Location = New System.Drawing.Point(588, 387)
        Me.BTClose.Name = "BTClose"
        Me.BTClose.Size = New System.Drawing.Size(84, 26)
        Me.BTClose.TabIndex = 2
        Me.BTClose.Text = "Close"
        Me.BTClose.UseVisualStyleBackColor = True
        '
        'FrmSoftReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.BTClose
        Me.ClientSize = New System.Drawing.Size(684, 430)
        Me.Controls.Add(Me.BTClose)
        Me.Controls.Add(Me.BTPolicy)
        Me.Controls.Add(Me.LVSoft)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSoftReport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Software report"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LVSoft As System.Windows.Forms.ListView
    Friend WithEvents ColProgram As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColLoad As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColMeasures As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColDetected As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents BTPolicy As System.Windows.Forms.Button
    Friend WithEvents BTClose As System.Windows.Forms.Button
End Class
