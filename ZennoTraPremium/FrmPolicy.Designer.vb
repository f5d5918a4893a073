<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPolicy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPolicy))
        Dim DesignerRectTracker1 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker()
        Dim cBlendItems1 As CButtonLib.cBlendItems = New CButtonLib.cBlendItems()
        Dim DesignerRectTracker2 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker()
        Dim DesignerRectTracker3 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker()
        Dim cBlendItems2 As CButtonLib.cBlendItems = New CButtonLib.cBlendItems()
        Dim DesignerRectTracker4 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker()
        Dim DesignerRectTracker5 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker()
        Dim cBlendItems3 As CButtonLib.cBlendItems = New CButtonLib.cBlendItems()
        Dim DesignerRectTracker6 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker()
        Dim DesignerRectTracker7 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker()
        Dim cBlendItems4 As CButtonLib.cBlendItems = New CButtonLib.cBlendItems()
        Dim DesignerRectTracker8 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Lstview = New System.Windows.Forms.ListBox()
        Me.LstPolicy = New System.Windows.Forms.ListBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.CBTClose = New CButtonLib.CButton()
        Me.CBTRefresh = New CButtonLib.CButton()
        Me.CBTRemove = New CButtonLib.CButton()
        Me.CBTAdd = New CButtonLib.CButton()
        Me.SuspendLayout()
        '
        'Label24
        '
        Me.Label24.AccessibleDescription = Nothing
        Me.Label24.AccessibleName = Nothing
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Font = Nothing
        Me.Label24.Name = "Label24"
        '
        'Lstview
        '
        Me.Lstview.AccessibleDescription = Nothing
        Me.Lstview.AccessibleName = Nothing
        resources.ApplyResources(Me.Lstview, "Lstview")
        Me.Lstview.BackgroundImage = Nothing
        Me.Lstview.Font = Nothing
        Me.Lstview.FormattingEnabled = True
        Me.Lstview.Name = "Lstview"
        '
        'LstPolicy
        '
        Me.LstPolicy.AccessibleDescription = Nothing
        Me.LstPolicy.AccessibleName = Nothing
        resources.ApplyResources(Me.LstPolicy, "LstPolicy")
        Me.LstPolicy.BackgroundImage = Nothing
        Me.LstPolicy.Font = Nothing
        Me.LstPolicy.FormattingEnabled = True
        Me.LstPolicy.Name = "LstPolicy"
        '
        'Label21
        '
        Me.Label21.AccessibleDescription = Nothing
        Me.Label21.AccessibleName = Nothing
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Font = Nothing
        Me.Label21.Name = "Label21"
        '
        'Label23
        '
        Me.Label23.AccessibleDescription = Nothing
        Me.Label23.AccessibleName = Nothing
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Font = Nothing
        Me.Label23.Name = "Label23"
        '
        'CBTClose
        '
        Me.CBTClose.AccessibleDescription = Nothing
        Me.CBTClose.AccessibleName = Nothing
        resources.ApplyResources(Me.CBTClose, "CBTClose")
        Me.CBTClose.BackgroundImage = Nothing
        Me.CBTClose.BorderColor = System.Drawing.Color.Blue
        Me.CBTClose.BorderShow = False
        DesignerRectTracker1.IsActive = False
        DesignerRectTracker1.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker1.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CBTClose.CenterPtTracker = DesignerRectTracker1
        cBlendItems1.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))}
        cBlendItems1.iPoint = New Single() {0.0!, 0.0358423!, 0.265233!, 0.7706093!, 0.9641577!, 1.0!}
        Me.CBTClose.ColorFillBlend = cBlendItems1
        Me.CBTClose.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.CBTClose.Corners.All = CType(14, Short)
        Me.CBTClose.Corners.LowerLeft = CType(14, Short)
        Me.CBTClose.Corners.LowerRight = CType(14, Short)
        Me.CBTClose.Corners.UpperLeft = CType(14, Short)
        Me.CBTClose.Corners.UpperRight = CType(14, Short)
        Me.CBTClose.FillType = CButtonLib.CButton.eFillType.GradientLinear
        Me.CBTClose.FillTypeLinear = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.CBTClose.FocalPoints.CenterPtX = 0.5!
        Me.CBTClose.FocalPoints.CenterPtY = 0.5!
        Me.CBTClose.FocalPoints.FocusPtX = 0.0!
        Me.CBTClose.FocalPoints.FocusPtY = 0.0!
        DesignerRectTracker2.IsActive = False
        DesignerRectTracker2.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker2.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CBTClose.FocusPtTracker = DesignerRectTracker2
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
        'CBTRefresh
        '
        Me.CBTRefresh.AccessibleDescription = Nothing
        Me.CBTRefresh.AccessibleName = Nothing
        resources.ApplyResources(Me.CBTRefresh, "CBTRefresh")
        Me.CBTRefresh.BackgroundImage = Nothing
        Me.CBTRefresh.BorderShow = False
        DesignerRectTracker3.IsActive = False
        DesignerRectTracker3.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker3.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CBTRefresh.CenterPtTracker = DesignerRectTracker3
        cBlendItems2.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))}
        cBlendItems2.iPoint = New Single() {0.0!, 0.0358423!, 0.265233!, 0.7706093!, 0.9641577!, 1.0!}
        Me.CBTRefresh.ColorFillBlend = cBlendItems2
        Me.CBTRefresh.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.CBTRefresh.Corners.All = CType(14, Short)
        Me.CBTRefresh.Corners.LowerLeft = CType(14, Short)
        Me.CBTRefresh.Corners.LowerRight = CType(14, Short)
        Me.CBTRefresh.Corners.UpperLeft = CType(14, Short)
        Me.CBTRefresh.Corners.UpperRight = CType(14, Short)
        Me.CBTRefresh.FillType = CButtonLib.CButton.eFillType.GradientLinear
        Me.CBTRefresh.FillTypeLinear = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.CBTRefresh.FocalPoints.CenterPtX = 0.5887851!
        Me.CBTRefresh.FocalPoints.CenterPtY = 0.3793103!
        Me.CBTRefresh.FocalPoints.FocusPtX = 0.0!
        Me.CBTRefresh.FocalPoints.FocusPtY = 0.0!
        DesignerRectTracker4.IsActive = False
        DesignerRectTracker4.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker4.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CBTRefresh.FocusPtTracker = DesignerRectTracker4
        Me.CBTRefresh.Font = Nothing
        Me.CBTRefresh.Image = Nothing
        Me.CBTRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBTRefresh.ImageIndex = 0
        Me.CBTRefresh.ImageSize = New System.Drawing.Size(16, 16)
        Me.CBTRefresh.Name = "CBTRefresh"
        Me.CBTRefresh.Shape = CButtonLib.CButton.eShape.Ellipse
        Me.CBTRefresh.SideImage = Nothing
        Me.CBTRefresh.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CBTRefresh.SideImageSize = New System.Drawing.Size(48, 48)
        Me.CBTRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBTRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.CBTRefresh.TextMargin = New System.Windows.Forms.Padding(0)
        Me.CBTRefresh.TextShadow = System.Drawing.Color.Black
        '
        'CBTRemove
        '
        Me.CBTRemove.AccessibleDescription = Nothing
        Me.CBTRemove.AccessibleName = Nothing
        resources.ApplyResources(Me.CBTRemove, "CBTRemove")
        Me.CBTRemove.BackgroundImage = Nothing
        Me.CBTRemove.BorderShow = False
        DesignerRectTracker5.IsActive = False
        DesignerRectTracker5.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker5.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CBTRemove.CenterPtTracker = DesignerRectTracker5
        cBlendItems3.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))}
        cBlendItems3.iPoint = New Single() {0.0!, 0.0358423!, 0.265233!, 0.7706093!, 0.9641577!, 1.0!}
        Me.CBTRemove.ColorFillBlend = cBlendItems3
        Me.CBTRemove.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.CBTRemove.Corners.All = CType(14, Short)
        Me.CBTRemove.Corners.LowerLeft = CType(14, Short)
        Me.CBTRemove.Corners.LowerRight = CType(14, Short)
        Me.CBTRemove.Corners.UpperLeft = CType(14, Short)
        Me.CBTRemove.Corners.UpperRight = CType(14, Short)
        Me.CBTRemove.FillType = CButtonLib.CButton.eFillType.GradientLinear
        Me.CBTRemove.FillTypeLinear = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.CBTRemove.FocalPoints.CenterPtX = 0.5514019!
        Me.CBTRemove.FocalPoints.CenterPtY = 0.0!
        Me.CBTRemove.FocalPoints.FocusPtX = 0.0!
        Me.CBTRemove.FocalPoints.FocusPtY = 0.0!
        DesignerRectTracker6.IsActive = False
        DesignerRectTracker6.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker6.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CBTRemove.FocusPtTracker = DesignerRectTracker6
        Me.CBTRemove.Font = Nothing
        Me.CBTRemove.Image = Nothing
        Me.CBTRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBTRemove.ImageIndex = 0
        Me.CBTRemove.ImageSize = New System.Drawing.Size(16, 16)
        Me.CBTRemove.Name = "CBTRemove"
        Me.CBTRemove.Shape = CButtonLib.CButton.eShape.Ellipse
        Me.CBTRemove.SideImage = Nothing
        Me.CBTRemove.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CBTRemove.SideImageSize = New System.Drawing.Size(48, 48)
        Me.CBTRemove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBTRemove.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.CBTRemove.TextMargin = New System.Windows.Forms.Padding(0)
        Me.CBTRemove.TextShadow = System.Drawing.Color.Black
        '
        'CBTAdd
        '
        Me.CBTAdd.AccessibleDescription = Nothing
        Me.CBTAdd.AccessibleName = Nothing
        resources.ApplyResources(Me.CBTAdd, "CBTAdd")
        Me.CBTAdd.BackgroundImage = Nothing
        Me.CBTAdd.BorderShow = False
        DesignerRectTracker7.IsActive = False
        DesignerRectTracker7.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker7.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CBTAdd.CenterPtTracker = DesignerRectTracker7
        cBlendItems4.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))}
        cBlendItems4.iPoint = New Single() {0.0!, 0.0358423!, 0.265233!, 0.7706093!, 0.9641577!, 1.0!}
        Me.CBTAdd.ColorFillBlend = cBlendItems4
        Me.CBTAdd.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.CBTAdd.Corners.All = CType(14, Short)
        Me.CBTAdd.Corners.LowerLeft = CType(14, Short)
        Me.CBTAdd.Corners.LowerRight = CType(14, Short)
        Me.CBTAdd.Corners.UpperLeft = CType(14, Short)
        Me.CBTAdd.Corners.UpperRight = CType(14, Short)
        Me.CBTAdd.FillType = CButtonLib.CButton.eFillType.GradientLinear
        Me.CBTAdd.FillTypeLinear = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.CBTAdd.FocalPoints.CenterPtX = 0.5514019!
        Me.CBTAdd.FocalPoints.CenterPtY = 0.0!
        Me.CBTAdd.FocalPoints.FocusPtX = 0.0!
        Me.CBTAdd.FocalPoints.FocusPtY = 0.0!
        DesignerRectTracker8.IsActive = False
        DesignerRectTracker8.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker8.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CBTAdd.FocusPtTracker = DesignerRectTracker8
        Me.CBTAdd.Font = Nothing
        Me.CBTAdd.Image = Nothing
        Me.CBTAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBTAdd.ImageIndex = 0
        Me.CBTAdd.ImageSize = New System.Drawing.Size(16, 16)
        Me.CBTAdd.Name = "CBTAdd"
        Me.CBTAdd.Shape = CButtonLib.CButton.eShape.Ellipse
        Me.CBTAdd.SideImage = Nothing
        Me.CBTAdd.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CBTAdd.SideImageSize = New System.Drawing.Size(48, 48)
        Me.CBTAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBTAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.CBTAdd.TextMargin = New System.Windows.Forms.Padding(0)
        Me.CBTAdd.TextShadow = System.Drawing.Color.Black
        '
        'FrmPolicy
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.CBTAdd)
        Me.Controls.Add(Me.CBTRemove)
        Me.Controls.Add(Me.CBTRefresh)
        Me.Controls.Add(Me.CBTClose)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Lstview)
        Me.Controls.Add(Me.LstPolicy)
        Me.Controls.Add(Me.Label21)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPolicy"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Lstview As System.Windows.Forms.ListBox
    Friend WithEvents LstPolicy As System.Windows.Forms.ListBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents CBTClose As CButtonLib.CButton
    Friend WithEvents CBTRefresh As CButtonLib.CButton
    Friend WithEvents CBTRemove As CButtonLib.CButton
    Friend WithEvents CBTAdd As CButtonLib.CButton
End Class
