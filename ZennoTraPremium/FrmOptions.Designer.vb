<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOptions
    Inherits System.Windows.Forms.Form

    'Form remplace la mΘthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procΘdure suivante est requise par le Concepteur Windows Form
    'Elle peut Ωtre modifiΘe ΰ l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas ΰ l'aide de l'Θditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOptions))
        Dim DesignerRectTracker3 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker
        Dim cBlendItems1 As CButtonLib.cBlendItems = New CButtonLib.cBlendItems
        Dim DesignerRectTracker4 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker
        Dim DesignerRectTracker5 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker
        Dim cBlendItems2 As CButtonLib.cBlendItems = New CButtonLib.cBlendItems
        Dim DesignerRectTracker6 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker
        Me.CBTClose = New CButtonLib.CButton
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.BTModifPM = New System.Windows.Forms.Button
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.LblValeur = New System.Windows.Forms.Label
        Me.Lblmn = New System.Windows.Forms.Label
        Me.LblNormalPM = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.LblChanges = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.MacTrackBar1 = New XComponent.SliderBar.MACTrackBar
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.LabelResult_DiskActivity = New System.Windows.Forms.Label
        Me.LabelResult_CPUActivity = New System.Windows.Forms.Label
        Me.LabelResult_NetworkTraffic = New System.Windows.Forms.Label
        Me.LBL_Disks = New System.Windows.Forms.Label
        Me.BTDisks = New System.Windows.Forms.Button
        Me.CBDisks = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.CHKDisks = New System.Windows.Forms.CheckBox
        Me.LBL_Cpu = New System.Windows.Forms.Label
        Me.BTCPU = New System.Windows.Forms.Button
        Me.CBCPU = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.CHKCPU = New System.Windows.Forms.CheckBox
        Me.LBL_Broadband = New System.Windows.Forms.Label
        Me.BTBroadband = New System.Windows.Forms.Button
        Me.CBBroadband = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CHKBroadband = New System.Windows.Forms.CheckBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.CHKBattery = New System.Windows.Forms.CheckBox
        Me.RBHybernate = New System.Windows.Forms.RadioButton
        Me.RBStandby = New System.Windows.Forms.RadioButton
        Me.CHKShutDown = New System.Windows.Forms.CheckBox
        Me.TmBroadband = New System.Windows.Forms.Timer(Me.components)
        Me.TmCPU = New System.Windows.Forms.Timer(Me.components)
        Me.TmDisks = New System.Windows.Forms.Timer(Me.components)
        Me.CButton1 = New CButtonLib.CButton
        Me.TabControl1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'CBTClose
        '
        Me.CBTClose.AccessibleDescription = Nothing
        Me.CBTClose.AccessibleName = Nothing
        resources.ApplyResources(Me.CBTClose, "CBTClose")
        Me.CBTClose.BackgroundImage = Nothing
        Me.CBTClose.BorderColor = System.Drawing.Color.Blue
        Me.CBTClose.BorderShow = False
        DesignerRectTracker3.IsActive = False
        DesignerRectTracker3.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker3.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CBTClose.CenterPtTracker = DesignerRectTracker3
        cBlendItems1.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))}
        cBlendItems1.iPoint = New Single() {0.0!, 0.0358423!, 0.265233!, 0.7706093!, 0.9641577!, 1.0!}
        Me.CBTClose.ColorFillBlend = cBlendItems1
        Me.CBTClose.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.CBTClose.Corners.All = CType(14, Short)
        Me.CBTClose.Corners.LowerLeft = CType(14, Short)
        Me.CBTClose.Corners.LowerRight = CType(14, Short)
        Me.CBTClose.Corners.UpperLeft = CType(14, Short)
        Me.CBTClose.Corners.UpperRight = CType(14, Short)
        Me.CBTClose.FillType = CButtonLib.CButton.eFillType.Gradient
        Me.CBTClose.FillTypeLinear = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.CBTClose.FocalPoints.CenterPtX = 0.5233645!
        Me.CBTClose.FocalPoints.CenterPtY = 0.3448276!
        Me.CBTClose.FocalPoints.FocusPtX = 0.0!
        Me.CBTClose.FocalPoints.FocusPtY = 0.0!
        DesignerRectTracker4.IsActive = False
        DesignerRectTracker4.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker4.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CBTClose.FocusPtTracker = DesignerRectTracker4
        Me.CBTClose.Font = Nothing
        Me.CBTClose.Image = Nothing
        Me.CBTClose.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBTClose.ImageIndex = 0
        Me.CBTClose.ImageSize = New System.Drawing.Size(16, 16)
        Me.CBTClose.Name = "CBTClose"
        Me.CBTClose.Shape = CButtonLib.CButton.eShape.Rounded
        Me.CBTClose.SideImage = Nothing
        Me.CBTClose.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CBTClose.SideImageSize = New System.Drawing.Size(48, 48)
        Me.CBTClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBTClose.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.CBTClose.TextMargin = New System.Windows.Forms.Padding(0)
        Me.CBTClose.TextShadow = System.Drawing.Color.Black
        '
        'TabControl1
        '
        Me.TabControl1.AccessibleDescription = Nothing
        Me.TabControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.BackgroundImage = Nothing
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Font = Nothing
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.AccessibleDescription = Nothing
        Me.TabPage4.AccessibleName = Nothing
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.BackgroundImage = Nothing
        Me.TabPage4.Controls.Add(Me.Label16)
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Controls.Add(Me.PictureBox2)
        Me.TabPage4.Controls.Add(Me.BTModifPM)
        Me.TabPage4.Font = Nothing
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AccessibleDescription = Nothing
        Me.Label16.AccessibleName = Nothing
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Font = Nothing
        Me.Label16.Name = "Label16"
        '
        'Label15
        '
        Me.Label15.AccessibleDescription = Nothing
        Me.Label15.AccessibleName = Nothing
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Font = Nothing
        Me.Label15.Name = "Label15"
        '
        'Label13
        '
        Me.Label13.AccessibleDescription = Nothing
        Me.Label13.AccessibleName = Nothing
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        Me.Label14.AccessibleDescription = Nothing
        Me.Label14.AccessibleName = Nothing
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Font = Nothing
        Me.Label14.Name = "Label14"
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = Nothing
        Me.GroupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackgroundImage = Nothing
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Font = Nothing
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.AccessibleDescription = Nothing
        Me.PictureBox3.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.BackgroundImage = Nothing
        Me.PictureBox3.Font = Nothing
        Me.PictureBox3.ImageLocation = Nothing
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'Label7
        '
        Me.Label7.AccessibleDescription = Nothing
        Me.Label7.AccessibleName = Nothing
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Font = Nothing
        Me.Label7.Name = "Label7"
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Font = Nothing
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Font = Nothing
        Me.Label3.Name = "Label3"
        '
        'PictureBox2
        '
        Me.PictureBox2.AccessibleDescription = Nothing
        Me.PictureBox2.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.BackgroundImage = Nothing
        Me.PictureBox2.Font = Nothing
        Me.PictureBox2.Image = My.Resources.Resources.R3
        Me.PictureBox2.ImageLocation = Nothing
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'BTModifPM
        '
        Me.BTModifPM.AccessibleDescription = Nothing
        Me.BTModifPM.AccessibleName = Nothing
        resources.ApplyResources(Me.BTModifPM, "BTModifPM")
        Me.BTModifPM.BackgroundImage = Nothing
        Me.BTModifPM.Font = Nothing
        Me.BTModifPM.Name = "BTModifPM"
        Me.BTModifPM.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.AccessibleDescription = Nothing
        Me.TabPage1.AccessibleName = Nothing
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.BackgroundImage = Nothing
        Me.TabPage1.Controls.Add(Me.LblValeur)
        Me.TabPage1.Controls.Add(Me.Lblmn)
        Me.TabPage1.Controls.Add(Me.LblNormalPM)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.LblChanges)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.MacTrackBar1)
        Me.TabPage1.Font = Nothing
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'LblValeur
        '
        Me.LblValeur.AccessibleDescription = Nothing
        Me.LblValeur.AccessibleName = Nothing
        resources.ApplyResources(Me.LblValeur, "LblValeur")
        Me.LblValeur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblValeur.Name = "LblValeur"
        '
        'Lblmn
        '
        Me.Lblmn.AccessibleDescription = Nothing
        Me.Lblmn.AccessibleName = Nothing
        resources.ApplyResources(Me.Lblmn, "Lblmn")
        Me.Lblmn.Font = Nothing
        Me.Lblmn.Name = "Lblmn"
        '
        'LblNormalPM
        '
        Me.LblNormalPM.AccessibleDescription = Nothing
        Me.LblNormalPM.AccessibleName = Nothing
        resources.ApplyResources(Me.LblNormalPM, "LblNormalPM")
        Me.LblNormalPM.Font = Nothing
        Me.LblNormalPM.Name = "LblNormalPM"
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = Nothing
        Me.PictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackgroundImage = Nothing
        Me.PictureBox1.Font = Nothing
        Me.PictureBox1.Image = My.Resources.Resources.gradient
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'LblChanges
        '
        Me.LblChanges.AccessibleDescription = Nothing
        Me.LblChanges.AccessibleName = Nothing
        resources.ApplyResources(Me.LblChanges, "LblChanges")
        Me.LblChanges.Font = Nothing
        Me.LblChanges.Name = "LblChanges"
        '
        'Label12
        '
        Me.Label12.AccessibleDescription = Nothing
        Me.Label12.AccessibleName = Nothing
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Name = "Label12"
        '
        'Label11
        '
        Me.Label11.AccessibleDescription = Nothing
        Me.Label11.AccessibleName = Nothing
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        Me.Label10.AccessibleDescription = Nothing
        Me.Label10.AccessibleName = Nothing
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'MacTrackBar1
        '
        Me.MacTrackBar1.AccessibleDescription = Nothing
        Me.MacTrackBar1.AccessibleName = Nothing
        resources.ApplyResources(Me.MacTrackBar1, "MacTrackBar1")
        Me.MacTrackBar1.BackColor = System.Drawing.Color.Transparent
        Me.MacTrackBar1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.MacTrackBar1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.MacTrackBar1.IndentHeight = 20
        Me.MacTrackBar1.Maximum = 6
        Me.MacTrackBar1.Minimum = 0
        Me.MacTrackBar1.Name = "MacTrackBar1"
        Me.MacTrackBar1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.MacTrackBar1.TextTickStyle = System.Windows.Forms.TickStyle.BottomRight
        Me.MacTrackBar1.TickColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.MacTrackBar1.TickHeight = 4
        Me.MacTrackBar1.TickStyle = System.Windows.Forms.TickStyle.BottomRight
        Me.MacTrackBar1.TrackerColor = System.Drawing.Color.Blue
        Me.MacTrackBar1.TrackerSize = New System.Drawing.Size(16, 16)
        Me.MacTrackBar1.TrackLineColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.MacTrackBar1.TrackLineHeight = 3
        Me.MacTrackBar1.Value = 0
        '
        'TabPage2
        '
        Me.TabPage2.AccessibleDescription = Nothing
        Me.TabPage2.AccessibleName = Nothing
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.BackgroundImage = Nothing
        Me.TabPage2.Controls.Add(Me.LabelResult_DiskActivity)
        Me.TabPage2.Controls.Add(Me.LabelResult_CPUActivity)
        Me.TabPage2.Controls.Add(Me.LabelResult_NetworkTraffic)
        Me.TabPage2.Controls.Add(Me.LBL_Disks)
        Me.TabPage2.Controls.Add(Me.BTDisks)
        Me.TabPage2.Controls.Add(Me.CBDisks)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.CHKDisks)
        Me.TabPage2.Controls.Add(Me.LBL_Cpu)
        Me.TabPage2.Controls.Add(Me.BTCPU)
        Me.TabPage2.Controls.Add(Me.CBCPU)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.CHKCPU)
        Me.TabPage2.Controls.Add(Me.LBL_Broadband)
        Me.TabPage2.Controls.Add(Me.BTBroadband)
        Me.TabPage2.Controls.Add(Me.CBBroadband)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.CHKBroadband)
        Me.TabPage2.Font = Nothing
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'LabelResult_DiskActivity
        '
        Me.LabelResult_DiskActivity.AccessibleDescription = Nothing
        Me.LabelResult_DiskActivity.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelResult_DiskActivity, "LabelResult_DiskActivity")
        Me.LabelResult_DiskActivity.Font = Nothing
        Me.LabelResult_DiskActivity.Name = "LabelResult_DiskActivity"
        '
        'LabelResult_CPUActivity
        '
        Me.LabelResult_CPUActivity.AccessibleDescription = Nothing
        Me.LabelResult_CPUActivity.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelResult_CPUActivity, "LabelResult_CPUActivity")
        Me.LabelResult_CPUActivity.Font = Nothing
        Me.LabelResult_CPUActivity.Name = "LabelResult_CPUActivity"
        '
        'LabelResult_NetworkTraffic
        '
        Me.LabelResult_NetworkTraffic.AccessibleDescription = Nothing
        Me.LabelResult_NetworkTraffic.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelResult_NetworkTraffic, "LabelResult_NetworkTraffic")
        Me.LabelResult_NetworkTraffic.Font = Nothing
        Me.LabelResult_NetworkTraffic.Name = "LabelResult_NetworkTraffic"
        '
        'LBL_Disks
        '
        Me.LBL_Disks.AccessibleDescription = Nothing
        Me.LBL_Disks.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_Disks, "LBL_Disks")
        Me.LBL_Disks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBL_Disks.Font = Nothing
        Me.LBL_Disks.Name = "LBL_Disks"
        '
        'BTDisks
        '
        Me.BTDisks.AccessibleDescription = Nothing
        Me.BTDisks.AccessibleName = Nothing
        resources.ApplyResources(Me.BTDisks, "BTDisks")
        Me.BTDisks.BackgroundImage = Nothing
        Me.BTDisks.Font = Nothing
        Me.BTDisks.Name = "BTDisks"
        Me.BTDisks.UseVisualStyleBackColor = True
        '
        'CBDisks
        '
        Me.CBDisks.AccessibleDescription = Nothing
        Me.CBDisks.AccessibleName = Nothing
        resources.ApplyResources(Me.CBDisks, "CBDisks")
        Me.CBDisks.BackgroundImage = Nothing
        Me.CBDisks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBDisks.Font = Nothing
        Me.CBDisks.FormattingEnabled = True
        Me.CBDisks.Items.AddRange(New Object() {resources.GetString("CBDisks.Items"), resources.GetString("CBDisks.Items1"), resources.GetString("CBDisks.Items2"), resources.GetString("CBDisks.Items3"), resources.GetString("CBDisks.Items4"), resources.GetString("CBDisks.Items5"), resources.GetString("CBDisks.Items6"), resources.GetString("CBDisks.Items7"), resources.GetString("CBDisks.Items8")})
        Me.CBDisks.Name = "CBDisks"
        '
        'Label8
        '
        Me.Label8.AccessibleDescription = Nothing
        Me.Label8.AccessibleName = Nothing
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Font = Nothing
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        Me.Label9.AccessibleDescription = Nothing
        Me.Label9.AccessibleName = Nothing
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Font = Nothing
        Me.Label9.Name = "Label9"
        '
        'CHKDisks
        '
        Me.CHKDisks.AccessibleDescription = Nothing
        Me.CHKDisks.AccessibleName = Nothing
        resources.ApplyResources(Me.CHKDisks, "CHKDisks")
        Me.CHKDisks.BackgroundImage = Nothing
        Me.CHKDisks.Checked = True
        Me.CHKDisks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKDisks.Font = Nothing
        Me.CHKDisks.Name = "CHKDisks"
        Me.CHKDisks.UseVisualStyleBackColor = True
        '
        'LBL_Cpu
        '
        Me.LBL_Cpu.AccessibleDescription = Nothing
        Me.LBL_Cpu.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_Cpu, "LBL_Cpu")
        Me.LBL_Cpu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBL_Cpu.Font = Nothing
        Me.LBL_Cpu.Name = "LBL_Cpu"
        '
        'BTCPU
        '
        Me.BTCPU.AccessibleDescription = Nothing
        Me.BTCPU.AccessibleName = Nothing
        resources.ApplyResources(Me.BTCPU, "BTCPU")
        Me.BTCPU.BackgroundImage = Nothing
        Me.BTCPU.Font = Nothing
        Me.BTCPU.Name = "BTCPU"
        Me.BTCPU.UseVisualStyleBackColor = True
        '
        'CBCPU
        '
        Me.CBCPU.AccessibleDescription = Nothing
        Me.CBCPU.AccessibleName = Nothing
        resources.ApplyResources(Me.CBCPU, "CBCPU")
        Me.CBCPU.BackgroundImage = Nothing
        Me.CBCPU.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBCPU.Font = Nothing
        Me.CBCPU.FormattingEnabled = True
        Me.CBCPU.Items.AddRange(New Object() {resources.GetString("CBCPU.Items"), resources.GetString("CBCPU.Items1"), resources.GetString("CBCPU.Items2"), resources.GetString("CBCPU.Items3"), resources.GetString("CBCPU.Items4"), resources.GetString("CBCPU.Items5"), resources.GetString("CBCPU.Items6"), resources.GetString("CBCPU.Items7"), resources.GetString("CBCPU.Items8"), resources.GetString("CBCPU.Items9")})
        Me.CBCPU.Name = "CBCPU"
        '
        'Label5
        '
        Me.Label5.AccessibleDescription = Nothing
        Me.Label5.AccessibleName = Nothing
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Font = Nothing
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        Me.Label6.AccessibleDescription = Nothing
        Me.Label6.AccessibleName = Nothing
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Font = Nothing
        Me.Label6.Name = "Label6"
        '
        'CHKCPU
        '
        Me.CHKCPU.AccessibleDescription = Nothing
        Me.CHKCPU.AccessibleName = Nothing
        resources.ApplyResources(Me.CHKCPU, "CHKCPU")
        Me.CHKCPU.BackgroundImage = Nothing
        Me.CHKCPU.Checked = True
        Me.CHKCPU.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKCPU.Font = Nothing
        Me.CHKCPU.Name = "CHKCPU"
        Me.CHKCPU.UseVisualStyleBackColor = True
        '
        'LBL_Broadband
        '
        Me.LBL_Broadband.AccessibleDescription = Nothing
        Me.LBL_Broadband.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_Broadband, "LBL_Broadband")
        Me.LBL_Broadband.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBL_Broadband.Font = Nothing
        Me.LBL_Broadband.Name = "LBL_Broadband"
        '
        'BTBroadband
        '
        Me.BTBroadband.AccessibleDescription = Nothing
        Me.BTBroadband.AccessibleName = Nothing
        resources.ApplyResources(Me.BTBroadband, "BTBroadband")
        Me.BTBroadband.BackgroundImage = Nothing
        Me.BTBroadband.Font = Nothing
        Me.BTBroadband.Name = "BTBroadband"
        Me.BTBroadband.UseVisualStyleBackColor = True
        '
        'CBBroadband
        '
        Me.CBBroadband.AccessibleDescription = Nothing
        Me.CBBroadband.AccessibleName = Nothing
        resources.ApplyResources(Me.CBBroadband, "CBBroadband")
        Me.CBBroadband.BackgroundImage = Nothing
        Me.CBBroadband.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBBroadband.Font = Nothing
        Me.CBBroadband.FormattingEnabled = True
        Me.CBBroadband.Items.AddRange(New Object() {resources.GetString("CBBroadband.Items"), resources.GetString("CBBroadband.Items1"), resources.GetString("CBBroadband.Items2"), resources.GetString("CBBroadband.Items3"), resources.GetString("CBBroadband.Items4"), resources.GetString("CBBroadband.Items5"), resources.GetString("CBBroadband.Items6"), resources.GetString("CBBroadband.Items7"), resources.GetString("CBBroadband.Items8"), resources.GetString("CBBroadband.Items9"), resources.GetString("CBBroadband.Items10"), resources.GetString("CBBroadband.Items11")})
        Me.CBBroadband.Name = "CBBroadband"
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Font = Nothing
        Me.Label1.Name = "Label1"
        '
        'CHKBroadband
        '
        Me.CHKBroadband.AccessibleDescription = Nothing
        Me.CHKBroadband.AccessibleName = Nothing
        resources.ApplyResources(Me.CHKBroadband, "CHKBroadband")
        Me.CHKBroadband.BackgroundImage = Nothing
        Me.CHKBroadband.Checked = True
        Me.CHKBroadband.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBroadband.Font = Nothing
        Me.CHKBroadband.Name = "CHKBroadband"
        Me.CHKBroadband.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.AccessibleDescription = Nothing
        Me.TabPage3.AccessibleName = Nothing
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.BackgroundImage = Nothing
        Me.TabPage3.Controls.Add(Me.CHKBattery)
        Me.TabPage3.Controls.Add(Me.RBHybernate)
        Me.TabPage3.Controls.Add(Me.RBStandby)
        Me.TabPage3.Controls.Add(Me.CHKShutDown)
        Me.TabPage3.Font = Nothing
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'CHKBattery
        '
        Me.CHKBattery.AccessibleDescription = Nothing
        Me.CHKBattery.AccessibleName = Nothing
        resources.ApplyResources(Me.CHKBattery, "CHKBattery")
        Me.CHKBattery.BackgroundImage = Nothing
        Me.CHKBattery.Checked = True
        Me.CHKBattery.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBattery.Font = Nothing
        Me.CHKBattery.Name = "CHKBattery"
        Me.CHKBattery.UseVisualStyleBackColor = True
        '
        'RBHybernate
        '
        Me.RBHybernate.AccessibleDescription = Nothing
        Me.RBHybernate.AccessibleName = Nothing
        resources.ApplyResources(Me.RBHybernate, "RBHybernate")
        Me.RBHybernate.BackgroundImage = Nothing
        Me.RBHybernate.Font = Nothing
        Me.RBHybernate.Name = "RBHybernate"
        Me.RBHybernate.UseVisualStyleBackColor = True
        '
        'RBStandby
        '
        Me.RBStandby.AccessibleDescription = Nothing
        Me.RBStandby.AccessibleName = Nothing
        resources.ApplyResources(Me.RBStandby, "RBStandby")
        Me.RBStandby.BackgroundImage = Nothing
        Me.RBStandby.Checked = True
        Me.RBStandby.Font = Nothing
        Me.RBStandby.Name = "RBStandby"
        Me.RBStandby.TabStop = True
        Me.RBStandby.UseVisualStyleBackColor = True
        '
        'CHKShutDown
        '
        Me.CHKShutDown.AccessibleDescription = Nothing
        Me.CHKShutDown.AccessibleName = Nothing
        resources.ApplyResources(Me.CHKShutDown, "CHKShutDown")
        Me.CHKShutDown.BackgroundImage = Nothing
        Me.CHKShutDown.Font = Nothing
        Me.CHKShutDown.Name = "CHKShutDown"
        Me.CHKShutDown.UseVisualStyleBackColor = True
        '
        'TmBroadband
        '
        '
        'TmCPU
        '
        '
        'TmDisks
        '
        '
        'CButton1
        '
        Me.CButton1.AccessibleDescription = Nothing
        Me.CButton1.AccessibleName = Nothing
        resources.ApplyResources(Me.CButton1, "CButton1")
        Me.CButton1.BackgroundImage = Nothing
        Me.CButton1.BorderColor = System.Drawing.Color.Blue
        Me.CButton1.BorderShow = False
        DesignerRectTracker5.IsActive = False
        DesignerRectTracker5.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker5.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CButton1.CenterPtTracker = DesignerRectTracker5
        cBlendItems2.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))}
        cBlendItems2.iPoint = New Single() {0.0!, 0.0358423!, 0.265233!, 0.7706093!, 0.9641577!, 1.0!}
        Me.CButton1.ColorFillBlend = cBlendItems2
        Me.CButton1.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.CButton1.Corners.All = CType(14, Short)
        Me.CButton1.Corners.LowerLeft = CType(14, Short)
        Me.CButton1.Corners.LowerRight = CType(14, Short)
        Me.CButton1.Corners.UpperLeft = CType(14, Short)
        Me.CButton1.Corners.UpperRight = CType(14, Short)
        Me.CButton1.FillType = CButtonLib.CButton.eFillType.Gradient
        Me.CButton1.FillTypeLinear = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.CButton1.FocalPoints.CenterPtX = 0.4859813!
        Me.CButton1.FocalPoints.CenterPtY = 0.4827586!
        Me.CButton1.FocalPoints.FocusPtX = 0.0!
        Me.CButton1.FocalPoints.FocusPtY = 0.0!
        DesignerRectTracker6.IsActive = False
        DesignerRectTracker6.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker6.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CButton1.FocusPtTracker = DesignerRectTracker6
        Me.CButton1.Font = Nothing
        Me.CButton1.Image = Nothing
        Me.CButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CButton1.ImageIndex = 0
        Me.CButton1.ImageSize = New System.Drawing.Size(16, 16)
        Me.CButton1.Name = "CButton1"
        Me.CButton1.Shape = CButtonLib.CButton.eShape.Rounded
        Me.CButton1.SideImage = Nothing
        Me.CButton1.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CButton1.SideImageSize = New System.Drawing.Size(48, 48)
        Me.CButton1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.CButton1.TextMargin = New System.Windows.Forms.Padding(0)
        Me.CButton1.TextShadow = System.Drawing.Color.Black
        '
        'FrmOptions
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.CButton1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.CBTClose)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOptions"
        Me.ShowInTaskbar = False
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CBTClose As CButtonLib.CButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents MacTrackBar1 As XComponent.SliderBar.MACTrackBar
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents LBL_Disks As System.Windows.Forms.Label
    Friend WithEvents BTDisks As System.Windows.Forms.Button
    Friend WithEvents CBDisks As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CHKDisks As System.Windows.Forms.CheckBox
    Friend WithEvents LBL_Cpu As System.Windows.Forms.Label
    Friend WithEvents BTCPU As System.Windows.Forms.Button
    Friend WithEvents CBCPU As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CHKCPU As System.Windows.Forms.CheckBox
    Friend WithEvents LBL_Broadband As System.Windows.Forms.Label
    Friend WithEvents BTBroadband As System.Windows.Forms.Button
    Friend WithEvents CBBroadband As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CHKBroadband As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents RBHybernate As System.Windows.Forms.RadioButton
    Friend WithEvents RBStandby As System.Windows.Forms.RadioButton
    Friend WithEvents CHKShutDown As System.Windows.Forms.CheckBox
    Friend WithEvents LabelResult_NetworkTraffic As System.Windows.Forms.Label
    Friend WithEvents LabelResult_CPUActivity As System.Windows.Forms.Label
    Friend WithEvents LabelResult_DiskActivity As System.Windows.Forms.Label
    Friend WithEvents TmBroadband As System.Windows.Forms.Timer
    Friend WithEvents TmCPU As System.Windows.Forms.Timer
    Friend WithEvents TmDisks As System.Windows.Forms.Timer
    Friend WithEvents CHKBattery As System.Windows.Forms.CheckBox
    Friend WithEvents CButton1 As CButtonLib.CButton
    Friend WithEvents LblChanges As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LblNormalPM As System.Windows.Forms.Label
    Friend WithEvents LblValeur As System.Windows.Forms.Label
    Friend WithEvents Lblmn As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents BTModifPM As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class
