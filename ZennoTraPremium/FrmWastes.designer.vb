<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWastes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmWastes))
        Dim DesignerRectTracker2 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker
        Dim cBlendItems2 As CButtonLib.cBlendItems = New CButtonLib.cBlendItems
        Dim DesignerRectTracker1 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.CBNBMonth = New System.Windows.Forms.ComboBox
        Me.CBTClose = New CButtonLib.CButton
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = Nothing
        Me.PictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackgroundImage = Nothing
        Me.PictureBox1.Font = Nothing
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'CBNBMonth
        '
        Me.CBNBMonth.AccessibleDescription = Nothing
        Me.CBNBMonth.AccessibleName = Nothing
        resources.ApplyResources(Me.CBNBMonth, "CBNBMonth")
        Me.CBNBMonth.BackgroundImage = Nothing
        Me.CBNBMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBNBMonth.Font = Nothing
        Me.CBNBMonth.FormattingEnabled = True
        Me.CBNBMonth.Items.AddRange(New Object() {resources.GetString("CBNBMonth.Items"), resources.GetString("CBNBMonth.Items1"), resources.GetString("CBNBMonth.Items2")})
        Me.CBNBMonth.Name = "CBNBMonth"
        '
        'CBTClose
        '
        Me.CBTClose.AccessibleDescription = Nothing
        Me.CBTClose.AccessibleName = Nothing
        resources.ApplyResources(Me.CBTClose, "CBTClose")
        Me.CBTClose.BackgroundImage = Nothing
        Me.CBTClose.BorderColor = System.Drawing.Color.Blue
        Me.CBTClose.BorderShow = False
        DesignerRectTracker2.IsActive = False
        DesignerRectTracker2.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker1.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CBTClose.CenterPtTracker = DesignerRectTracker2
        cBlendItems2.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))}
        cBlendItems2.iPoint = New Single() {0.0!, 0.0358423!, 0.265233!, 0.7706093!, 0.9641577!, 1.0!}
        Me.CBTClose.ColorFillBlend = cBlendItems2
        Me.CBTClose.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.CBTClose.Corners.All = CType(14, Short)
        Me.CBTClose.Corners.LowerLeft = CType(14, Short)
        Me.CBTClose.Corners.LowerRight = CType(14, Short)
        Me.CBTClose.Corners.UpperLeft = CType(14, Short)
        Me.CBTClose.Corners.UpperRight = CType(14, Short)
        Me.CBTClose.FillType = CButtonLib.CButton.eFillType.GradientLinear
        Me.CBTClose.FillTypeLinear = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.CBTClose.FocalPoints.CenterPtX = 0.8411215!
        Me.CBTClose.FocalPoints.CenterPtY = 0.4827586!
        Me.CBTClose.FocalPoints.FocusPtX = 0.0!
        Me.CBTClose.FocalPoints.FocusPtY = 0.0!
        DesignerRectTracker1.IsActive = False
        DesignerRectTracker1.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker2.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CBTClose.FocusPtTracker = DesignerRectTracker1
        Me.CBTClose.Font = Nothing
        Me.CBTClose.Image = Nothing
        Me.CBTClose.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBTClose.ImageIndex = 0
        Me.CBTClose.ImageSize = New System.Drawing.Size(16, 16)
        Me.CBTClose.Name = "CBTClose"
        Me.CBTClose.Shape = CButtonLib.CButton.eShape.Ellipse
        Me.CBTClose.SideImage = Nothing
        Me.CBTClose.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CBTClose.SideImageSize = New System.Drawing.Size(48, 48)
        Me.CBTClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBTClose.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.CBTClose.TextMargin = New System.Windows.Forms.Padding(0)
        Me.CBTClose.TextShadow = System.Drawing.Color.Black
        '
        'FrmWastes
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.CBTClose)
        Me.Controls.Add(Me.CBNBMonth)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmWastes"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CBNBMonth As System.Windows.Forms.ComboBox
    Friend WithEvents CBTClose As CButtonLib.CButton
End Class
