<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFeedback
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFeedback))
        Dim DesignerRectTracker1 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker
        Dim cBlendItems1 As CButtonLib.cBlendItems = New CButtonLib.cBlendItems
        Dim DesignerRectTracker2 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBoxNAME = New System.Windows.Forms.TextBox
        Me.TextBoxMSG = New System.Windows.Forms.TextBox
        Me.CheckBoxHD = New System.Windows.Forms.CheckBox
        Me.CBTSend = New CButtonLib.CButton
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
        Me.PictureBox1.Image = My.Resources.Resources.R6
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Font = Nothing
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Font = Nothing
        Me.Label4.Name = "Label4"
        '
        'TextBoxNAME
        '
        Me.TextBoxNAME.AccessibleDescription = Nothing
        Me.TextBoxNAME.AccessibleName = Nothing
        resources.ApplyResources(Me.TextBoxNAME, "TextBoxNAME")
        Me.TextBoxNAME.BackgroundImage = Nothing
        Me.TextBoxNAME.Font = Nothing
        Me.TextBoxNAME.Name = "TextBoxNAME"
        '
        'TextBoxMSG
        '
        Me.TextBoxMSG.AccessibleDescription = Nothing
        Me.TextBoxMSG.AccessibleName = Nothing
        resources.ApplyResources(Me.TextBoxMSG, "TextBoxMSG")
        Me.TextBoxMSG.BackgroundImage = Nothing
        Me.TextBoxMSG.Font = Nothing
        Me.TextBoxMSG.Name = "TextBoxMSG"
        '
        'CheckBoxHD
        '
        Me.CheckBoxHD.AccessibleDescription = Nothing
        Me.CheckBoxHD.AccessibleName = Nothing
        resources.ApplyResources(Me.CheckBoxHD, "CheckBoxHD")
        Me.CheckBoxHD.BackgroundImage = Nothing
        Me.CheckBoxHD.Font = Nothing
        Me.CheckBoxHD.Name = "CheckBoxHD"
        Me.CheckBoxHD.UseVisualStyleBackColor = True
        '
        'CBTSend
        '
        Me.CBTSend.AccessibleDescription = Nothing
        Me.CBTSend.AccessibleName = Nothing
        resources.ApplyResources(Me.CBTSend, "CBTSend")
        Me.CBTSend.BackgroundImage = Nothing
        Me.CBTSend.BorderColor = System.Drawing.Color.Blue
        Me.CBTSend.BorderShow = False
        DesignerRectTracker1.IsActive = False
        DesignerRectTracker1.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker1.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CBTSend.CenterPtTracker = DesignerRectTracker1
        cBlendItems1.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))}
        cBlendItems1.iPoint = New Single() {0.0!, 0.0358423!, 0.265233!, 0.7706093!, 0.9641577!, 1.0!}
        Me.CBTSend.ColorFillBlend = cBlendItems1
        Me.CBTSend.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.CBTSend.Corners.All = CType(14, Short)
        Me.CBTSend.Corners.LowerLeft = CType(14, Short)
        Me.CBTSend.Corners.LowerRight = CType(14, Short)
        Me.CBTSend.Corners.UpperLeft = CType(14, Short)
        Me.CBTSend.Corners.UpperRight = CType(14, Short)
        Me.CBTSend.FillType = CButtonLib.CButton.eFillType.GradientLinear
        Me.CBTSend.FillTypeLinear = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.CBTSend.FocalPoints.CenterPtX = 1.0!
        Me.CBTSend.FocalPoints.CenterPtY = 1.0!
        Me.CBTSend.FocalPoints.FocusPtX = 0.0!
        Me.CBTSend.FocalPoints.FocusPtY = 0.0!
        DesignerRectTracker2.IsActive = False
        DesignerRectTracker2.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker2.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CBTSend.FocusPtTracker = DesignerRectTracker2
        Me.CBTSend.Font = Nothing
        Me.CBTSend.Image = Nothing
        Me.CBTSend.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBTSend.ImageIndex = 0
        Me.CBTSend.ImageSize = New System.Drawing.Size(16, 16)
        Me.CBTSend.Name = "CBTSend"
        Me.CBTSend.Shape = CButtonLib.CButton.eShape.Ellipse
        Me.CBTSend.SideImage = Nothing
        Me.CBTSend.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CBTSend.SideImageSize = New System.Drawing.Size(48, 48)
        Me.CBTSend.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBTSend.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.CBTSend.TextMargin = New System.Windows.Forms.Padding(0)
        Me.CBTSend.TextShadow = System.Drawing.Color.Black
        '
        'FrmFeedback
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.CheckBoxHD)
        Me.Controls.Add(Me.CBTSend)
        Me.Controls.Add(Me.TextBoxMSG)
        Me.Controls.Add(Me.TextBoxNAME)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFeedback"
        Me.ShowInTaskbar = False
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxNAME As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMSG As System.Windows.Forms.TextBox
    Friend WithEvents CBTSend As CButtonLib.CButton
    Friend WithEvents CheckBoxHD As System.Windows.Forms.CheckBox
End Class
