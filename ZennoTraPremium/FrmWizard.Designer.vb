<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWizard
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmWizard))
        Dim DesignerRectTracker1 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker
        Dim cBlendItems1 As CButtonLib.cBlendItems = New CButtonLib.cBlendItems
        Dim DesignerRectTracker2 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker
        Dim DesignerRectTracker3 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker
        Dim cBlendItems2 As CButtonLib.cBlendItems = New CButtonLib.cBlendItems
        Dim DesignerRectTracker4 As CButtonLib.DesignerRectTracker = New CButtonLib.DesignerRectTracker
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.RT1 = New System.Windows.Forms.RichTextBox
        Me.PicWait = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LblTalk = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.RB4 = New System.Windows.Forms.RadioButton
        Me.RB0 = New System.Windows.Forms.RadioButton
        Me.RB3 = New System.Windows.Forms.RadioButton
        Me.RB2 = New System.Windows.Forms.RadioButton
        Me.RB1 = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.ND6 = New System.Windows.Forms.NumericUpDown
        Me.ND4 = New System.Windows.Forms.NumericUpDown
        Me.ND2 = New System.Windows.Forms.NumericUpDown
        Me.ND5 = New System.Windows.Forms.NumericUpDown
        Me.ND3 = New System.Windows.Forms.NumericUpDown
        Me.CHK6 = New System.Windows.Forms.CheckBox
        Me.CHK5 = New System.Windows.Forms.CheckBox
        Me.CHK4 = New System.Windows.Forms.CheckBox
        Me.CHK3 = New System.Windows.Forms.CheckBox
        Me.CHK2 = New System.Windows.Forms.CheckBox
        Me.CHK1 = New System.Windows.Forms.CheckBox
        Me.ND1 = New System.Windows.Forms.NumericUpDown
        Me.Lbl22LCD = New System.Windows.Forms.Label
        Me.Lbl19LCD = New System.Windows.Forms.Label
        Me.Lbl17LCD = New System.Windows.Forms.Label
        Me.Lbl15LCD = New System.Windows.Forms.Label
        Me.Lbl21P = New System.Windows.Forms.Label
        Me.Lbl17P = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.NDGC = New System.Windows.Forms.NumericUpDown
        Me.NDHD = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.LBLT = New System.Windows.Forms.Label
        Me.LBLT3 = New System.Windows.Forms.Label
        Me.LBLT2 = New System.Windows.Forms.Label
        Me.LBLT1 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Label3 = New System.Windows.Forms.Label
        Me.CheckBoxPRICENOTSET = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.NUDDayPrice = New System.Windows.Forms.NumericUpDown
        Me.CBCult1 = New System.Windows.Forms.ComboBox
        Me.NUDNightPrice = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.NUDNightToDay = New System.Windows.Forms.NumericUpDown
        Me.NUDDayToNight = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CBTClose = New CButtonLib.CButton
        Me.CBDefault = New CButtonLib.CButton
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PicWait, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.ND6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ND4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ND2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ND5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ND3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ND1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.NDGC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NDHD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.NUDDayPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDNightPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDNightToDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDDayToNight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.AccessibleDescription = Nothing
        Me.TabControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.BackgroundImage = Nothing
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Font = Nothing
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TabPage1
        '
        Me.TabPage1.AccessibleDescription = Nothing
        Me.TabPage1.AccessibleName = Nothing
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.BackgroundImage = Nothing
        Me.TabPage1.Controls.Add(Me.RT1)
        Me.TabPage1.Controls.Add(Me.PicWait)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.LblTalk)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Font = Nothing
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'RT1
        '
        Me.RT1.AccessibleDescription = Nothing
        Me.RT1.AccessibleName = Nothing
        resources.ApplyResources(Me.RT1, "RT1")
        Me.RT1.BackgroundImage = Nothing
        Me.RT1.Font = Nothing
        Me.RT1.Name = "RT1"
        '
        'PicWait
        '
        Me.PicWait.AccessibleDescription = Nothing
        Me.PicWait.AccessibleName = Nothing
        resources.ApplyResources(Me.PicWait, "PicWait")
        Me.PicWait.BackgroundImage = Nothing
        Me.PicWait.Font = Nothing
        Me.PicWait.Image = My.Resources.Resources.Wait
        Me.PicWait.ImageLocation = Nothing
        Me.PicWait.Name = "PicWait"
        Me.PicWait.TabStop = False
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Font = Nothing
        Me.Label1.Name = "Label1"
        '
        'LblTalk
        '
        Me.LblTalk.AccessibleDescription = Nothing
        Me.LblTalk.AccessibleName = Nothing
        resources.ApplyResources(Me.LblTalk, "LblTalk")
        Me.LblTalk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblTalk.Name = "LblTalk"
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = Nothing
        Me.PictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackgroundImage = Nothing
        Me.PictureBox1.Font = Nothing
        Me.PictureBox1.Image = My.Resources.Resources.R5
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.AccessibleDescription = Nothing
        Me.TabPage2.AccessibleName = Nothing
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.BackgroundImage = Nothing
        Me.TabPage2.Controls.Add(Me.RB4)
        Me.TabPage2.Controls.Add(Me.RB0)
        Me.TabPage2.Controls.Add(Me.RB3)
        Me.TabPage2.Controls.Add(Me.RB2)
        Me.TabPage2.Controls.Add(Me.RB1)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Font = Nothing
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'RB4
        '
        Me.RB4.AccessibleDescription = Nothing
        Me.RB4.AccessibleName = Nothing
        resources.ApplyResources(Me.RB4, "RB4")
        Me.RB4.BackgroundImage = Nothing
        Me.RB4.Name = "RB4"
        Me.RB4.UseVisualStyleBackColor = True
        '
        'RB0
        '
        Me.RB0.AccessibleDescription = Nothing
        Me.RB0.AccessibleName = Nothing
        resources.ApplyResources(Me.RB0, "RB0")
        Me.RB0.BackgroundImage = Nothing
        Me.RB0.Name = "RB0"
        Me.RB0.UseVisualStyleBackColor = True
        '
        'RB3
        '
        Me.RB3.AccessibleDescription = Nothing
        Me.RB3.AccessibleName = Nothing
        resources.ApplyResources(Me.RB3, "RB3")
        Me.RB3.BackgroundImage = Nothing
        Me.RB3.Name = "RB3"
        Me.RB3.UseVisualStyleBackColor = True
        '
        'RB2
        '
        Me.RB2.AccessibleDescription = Nothing
        Me.RB2.AccessibleName = Nothing
        resources.ApplyResources(Me.RB2, "RB2")
        Me.RB2.BackgroundImage = Nothing
        Me.RB2.Name = "RB2"
        Me.RB2.UseVisualStyleBackColor = True
        '
        'RB1
        '
        Me.RB1.AccessibleDescription = Nothing
        Me.RB1.AccessibleName = Nothing
        resources.ApplyResources(Me.RB1, "RB1")
        Me.RB1.BackgroundImage = Nothing
        Me.RB1.Checked = True
        Me.RB1.Name = "RB1"
        Me.RB1.TabStop = True
        Me.RB1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'TabPage3
        '
        Me.TabPage3.AccessibleDescription = Nothing
        Me.TabPage3.AccessibleName = Nothing
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.BackgroundImage = Nothing
        Me.TabPage3.Controls.Add(Me.ND6)
        Me.TabPage3.Controls.Add(Me.ND4)
        Me.TabPage3.Controls.Add(Me.ND2)
        Me.TabPage3.Controls.Add(Me.ND5)
        Me.TabPage3.Controls.Add(Me.ND3)
        Me.TabPage3.Controls.Add(Me.CHK6)
        Me.TabPage3.Controls.Add(Me.CHK5)
        Me.TabPage3.Controls.Add(Me.CHK4)
        Me.TabPage3.Controls.Add(Me.CHK3)
        Me.TabPage3.Controls.Add(Me.CHK2)
        Me.TabPage3.Controls.Add(Me.CHK1)
        Me.TabPage3.Controls.Add(Me.ND1)
        Me.TabPage3.Controls.Add(Me.Lbl22LCD)
        Me.TabPage3.Controls.Add(Me.Lbl19LCD)
        Me.TabPage3.Controls.Add(Me.Lbl17LCD)
        Me.TabPage3.Controls.Add(Me.Lbl15LCD)
        Me.TabPage3.Controls.Add(Me.Lbl21P)
        Me.TabPage3.Controls.Add(Me.Lbl17P)
        Me.TabPage3.Font = Nothing
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ND6
        '
        Me.ND6.AccessibleDescription = Nothing
        Me.ND6.AccessibleName = Nothing
        resources.ApplyResources(Me.ND6, "ND6")
        Me.ND6.Font = Nothing
        Me.ND6.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.ND6.Name = "ND6"
        '
        'ND4
        '
        Me.ND4.AccessibleDescription = Nothing
        Me.ND4.AccessibleName = Nothing
        resources.ApplyResources(Me.ND4, "ND4")
        Me.ND4.Font = Nothing
        Me.ND4.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.ND4.Name = "ND4"
        '
        'ND2
        '
        Me.ND2.AccessibleDescription = Nothing
        Me.ND2.AccessibleName = Nothing
        resources.ApplyResources(Me.ND2, "ND2")
        Me.ND2.Font = Nothing
        Me.ND2.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.ND2.Name = "ND2"
        '
        'ND5
        '
        Me.ND5.AccessibleDescription = Nothing
        Me.ND5.AccessibleName = Nothing
        resources.ApplyResources(Me.ND5, "ND5")
        Me.ND5.Font = Nothing
        Me.ND5.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.ND5.Name = "ND5"
        '
        'ND3
        '
        Me.ND3.AccessibleDescription = Nothing
        Me.ND3.AccessibleName = Nothing
        resources.ApplyResources(Me.ND3, "ND3")
        Me.ND3.Font = Nothing
        Me.ND3.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.ND3.Name = "ND3"
        '
        'CHK6
        '
        Me.CHK6.AccessibleDescription = Nothing
        Me.CHK6.AccessibleName = Nothing
        resources.ApplyResources(Me.CHK6, "CHK6")
        Me.CHK6.BackgroundImage = Nothing
        Me.CHK6.Font = Nothing
        Me.CHK6.Name = "CHK6"
        Me.CHK6.UseVisualStyleBackColor = True
        '
        'CHK5
        '
        Me.CHK5.AccessibleDescription = Nothing
        Me.CHK5.AccessibleName = Nothing
        resources.ApplyResources(Me.CHK5, "CHK5")
        Me.CHK5.BackgroundImage = Nothing
        Me.CHK5.Font = Nothing
        Me.CHK5.Name = "CHK5"
        Me.CHK5.UseVisualStyleBackColor = True
        '
        'CHK4
        '
        Me.CHK4.AccessibleDescription = Nothing
        Me.CHK4.AccessibleName = Nothing
        resources.ApplyResources(Me.CHK4, "CHK4")
        Me.CHK4.BackgroundImage = Nothing
        Me.CHK4.Font = Nothing
        Me.CHK4.Name = "CHK4"
        Me.CHK4.UseVisualStyleBackColor = True
        '
        'CHK3
        '
        Me.CHK3.AccessibleDescription = Nothing
        Me.CHK3.AccessibleName = Nothing
        resources.ApplyResources(Me.CHK3, "CHK3")
        Me.CHK3.BackgroundImage = Nothing
        Me.CHK3.Font = Nothing
        Me.CHK3.Name = "CHK3"
        Me.CHK3.UseVisualStyleBackColor = True
        '
        'CHK2
        '
        Me.CHK2.AccessibleDescription = Nothing
        Me.CHK2.AccessibleName = Nothing
        resources.ApplyResources(Me.CHK2, "CHK2")
        Me.CHK2.BackgroundImage = Nothing
        Me.CHK2.Font = Nothing
        Me.CHK2.Name = "CHK2"
        Me.CHK2.UseVisualStyleBackColor = True
        '
        'CHK1
        '
        Me.CHK1.AccessibleDescription = Nothing
        Me.CHK1.AccessibleName = Nothing
        resources.ApplyResources(Me.CHK1, "CHK1")
        Me.CHK1.BackgroundImage = Nothing
        Me.CHK1.Font = Nothing
        Me.CHK1.Name = "CHK1"
        Me.CHK1.UseVisualStyleBackColor = True
        '
        'ND1
        '
        Me.ND1.AccessibleDescription = Nothing
        Me.ND1.AccessibleName = Nothing
        resources.ApplyResources(Me.ND1, "ND1")
        Me.ND1.Font = Nothing
        Me.ND1.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.ND1.Name = "ND1"
        '
        'Lbl22LCD
        '
        Me.Lbl22LCD.AccessibleDescription = Nothing
        Me.Lbl22LCD.AccessibleName = Nothing
        resources.ApplyResources(Me.Lbl22LCD, "Lbl22LCD")
        Me.Lbl22LCD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl22LCD.Font = Nothing
        Me.Lbl22LCD.Name = "Lbl22LCD"
        '
        'Lbl19LCD
        '
        Me.Lbl19LCD.AccessibleDescription = Nothing
        Me.Lbl19LCD.AccessibleName = Nothing
        resources.ApplyResources(Me.Lbl19LCD, "Lbl19LCD")
        Me.Lbl19LCD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl19LCD.Font = Nothing
        Me.Lbl19LCD.Name = "Lbl19LCD"
        '
        'Lbl17LCD
        '
        Me.Lbl17LCD.AccessibleDescription = Nothing
        Me.Lbl17LCD.AccessibleName = Nothing
        resources.ApplyResources(Me.Lbl17LCD, "Lbl17LCD")
        Me.Lbl17LCD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl17LCD.Font = Nothing
        Me.Lbl17LCD.Name = "Lbl17LCD"
        '
        'Lbl15LCD
        '
        Me.Lbl15LCD.AccessibleDescription = Nothing
        Me.Lbl15LCD.AccessibleName = Nothing
        resources.ApplyResources(Me.Lbl15LCD, "Lbl15LCD")
        Me.Lbl15LCD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl15LCD.Font = Nothing
        Me.Lbl15LCD.Name = "Lbl15LCD"
        '
        'Lbl21P
        '
        Me.Lbl21P.AccessibleDescription = Nothing
        Me.Lbl21P.AccessibleName = Nothing
        resources.ApplyResources(Me.Lbl21P, "Lbl21P")
        Me.Lbl21P.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl21P.Font = Nothing
        Me.Lbl21P.Name = "Lbl21P"
        '
        'Lbl17P
        '
        Me.Lbl17P.AccessibleDescription = Nothing
        Me.Lbl17P.AccessibleName = Nothing
        resources.ApplyResources(Me.Lbl17P, "Lbl17P")
        Me.Lbl17P.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl17P.Font = Nothing
        Me.Lbl17P.Name = "Lbl17P"
        '
        'TabPage4
        '
        Me.TabPage4.AccessibleDescription = Nothing
        Me.TabPage4.AccessibleName = Nothing
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.BackgroundImage = Nothing
        Me.TabPage4.Controls.Add(Me.NDGC)
        Me.TabPage4.Controls.Add(Me.NDHD)
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Font = Nothing
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'NDGC
        '
        Me.NDGC.AccessibleDescription = Nothing
        Me.NDGC.AccessibleName = Nothing
        resources.ApplyResources(Me.NDGC, "NDGC")
        Me.NDGC.Font = Nothing
        Me.NDGC.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NDGC.Name = "NDGC"
        '
        'NDHD
        '
        Me.NDHD.AccessibleDescription = Nothing
        Me.NDHD.AccessibleName = Nothing
        resources.ApplyResources(Me.NDHD, "NDHD")
        Me.NDHD.Font = Nothing
        Me.NDHD.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NDHD.Name = "NDHD"
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label6
        '
        Me.Label6.AccessibleDescription = Nothing
        Me.Label6.AccessibleName = Nothing
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'TabPage5
        '
        Me.TabPage5.AccessibleDescription = Nothing
        Me.TabPage5.AccessibleName = Nothing
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.BackColor = System.Drawing.Color.White
        Me.TabPage5.BackgroundImage = Nothing
        Me.TabPage5.Controls.Add(Me.Label20)
        Me.TabPage5.Controls.Add(Me.Label19)
        Me.TabPage5.Controls.Add(Me.Label18)
        Me.TabPage5.Controls.Add(Me.Label17)
        Me.TabPage5.Controls.Add(Me.LBLT)
        Me.TabPage5.Controls.Add(Me.LBLT3)
        Me.TabPage5.Controls.Add(Me.LBLT2)
        Me.TabPage5.Controls.Add(Me.LBLT1)
        Me.TabPage5.Controls.Add(Me.Label12)
        Me.TabPage5.Controls.Add(Me.Label11)
        Me.TabPage5.Controls.Add(Me.Label10)
        Me.TabPage5.Controls.Add(Me.Label9)
        Me.TabPage5.Controls.Add(Me.Label8)
        Me.TabPage5.Font = Nothing
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AccessibleDescription = Nothing
        Me.Label20.AccessibleName = Nothing
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label19
        '
        Me.Label19.AccessibleDescription = Nothing
        Me.Label19.AccessibleName = Nothing
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label18
        '
        Me.Label18.AccessibleDescription = Nothing
        Me.Label18.AccessibleName = Nothing
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label17
        '
        Me.Label17.AccessibleDescription = Nothing
        Me.Label17.AccessibleName = Nothing
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'LBLT
        '
        Me.LBLT.AccessibleDescription = Nothing
        Me.LBLT.AccessibleName = Nothing
        resources.ApplyResources(Me.LBLT, "LBLT")
        Me.LBLT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBLT.Name = "LBLT"
        '
        'LBLT3
        '
        Me.LBLT3.AccessibleDescription = Nothing
        Me.LBLT3.AccessibleName = Nothing
        resources.ApplyResources(Me.LBLT3, "LBLT3")
        Me.LBLT3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBLT3.Name = "LBLT3"
        '
        'LBLT2
        '
        Me.LBLT2.AccessibleDescription = Nothing
        Me.LBLT2.AccessibleName = Nothing
        resources.ApplyResources(Me.LBLT2, "LBLT2")
        Me.LBLT2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBLT2.Name = "LBLT2"
        '
        'LBLT1
        '
        Me.LBLT1.AccessibleDescription = Nothing
        Me.LBLT1.AccessibleName = Nothing
        resources.ApplyResources(Me.LBLT1, "LBLT1")
        Me.LBLT1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBLT1.Name = "LBLT1"
        '
        'Label12
        '
        Me.Label12.AccessibleDescription = Nothing
        Me.Label12.AccessibleName = Nothing
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label11
        '
        Me.Label11.AccessibleDescription = Nothing
        Me.Label11.AccessibleName = Nothing
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        Me.Label10.AccessibleDescription = Nothing
        Me.Label10.AccessibleName = Nothing
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        Me.Label9.AccessibleDescription = Nothing
        Me.Label9.AccessibleName = Nothing
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        Me.Label8.AccessibleDescription = Nothing
        Me.Label8.AccessibleName = Nothing
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'TabPage6
        '
        Me.TabPage6.AccessibleDescription = Nothing
        Me.TabPage6.AccessibleName = Nothing
        resources.ApplyResources(Me.TabPage6, "TabPage6")
        Me.TabPage6.BackColor = System.Drawing.Color.White
        Me.TabPage6.BackgroundImage = Nothing
        Me.TabPage6.Controls.Add(Me.Label3)
        Me.TabPage6.Controls.Add(Me.CheckBoxPRICENOTSET)
        Me.TabPage6.Controls.Add(Me.Label21)
        Me.TabPage6.Controls.Add(Me.Label13)
        Me.TabPage6.Controls.Add(Me.NUDDayPrice)
        Me.TabPage6.Controls.Add(Me.CBCult1)
        Me.TabPage6.Controls.Add(Me.NUDNightPrice)
        Me.TabPage6.Controls.Add(Me.Label14)
        Me.TabPage6.Controls.Add(Me.Label16)
        Me.TabPage6.Controls.Add(Me.NUDNightToDay)
        Me.TabPage6.Controls.Add(Me.NUDDayToNight)
        Me.TabPage6.Controls.Add(Me.Label15)
        Me.TabPage6.Font = Nothing
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Font = Nothing
        Me.Label3.Name = "Label3"
        '
        'CheckBoxPRICENOTSET
        '
        Me.CheckBoxPRICENOTSET.AccessibleDescription = Nothing
        Me.CheckBoxPRICENOTSET.AccessibleName = Nothing
        resources.ApplyResources(Me.CheckBoxPRICENOTSET, "CheckBoxPRICENOTSET")
        Me.CheckBoxPRICENOTSET.BackgroundImage = Nothing
        Me.CheckBoxPRICENOTSET.Checked = True
        Me.CheckBoxPRICENOTSET.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxPRICENOTSET.Font = Nothing
        Me.CheckBoxPRICENOTSET.Name = "CheckBoxPRICENOTSET"
        Me.CheckBoxPRICENOTSET.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AccessibleDescription = Nothing
        Me.Label21.AccessibleName = Nothing
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Font = Nothing
        Me.Label21.Name = "Label21"
        '
        'Label13
        '
        Me.Label13.AccessibleDescription = Nothing
        Me.Label13.AccessibleName = Nothing
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Font = Nothing
        Me.Label13.Name = "Label13"
        '
        'NUDDayPrice
        '
        Me.NUDDayPrice.AccessibleDescription = Nothing
        Me.NUDDayPrice.AccessibleName = Nothing
        resources.ApplyResources(Me.NUDDayPrice, "NUDDayPrice")
        Me.NUDDayPrice.DecimalPlaces = 2
        Me.NUDDayPrice.Font = Nothing
        Me.NUDDayPrice.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUDDayPrice.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUDDayPrice.Name = "NUDDayPrice"
        Me.NUDDayPrice.Value = New Decimal(New Integer() {1, 0, 0, 131072})
        '
        'CBCult1
        '
        Me.CBCult1.AccessibleDescription = Nothing
        Me.CBCult1.AccessibleName = Nothing
        resources.ApplyResources(Me.CBCult1, "CBCult1")
        Me.CBCult1.BackgroundImage = Nothing
        Me.CBCult1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBCult1.Font = Nothing
        Me.CBCult1.FormattingEnabled = True
        Me.CBCult1.Name = "CBCult1"
        Me.CBCult1.Sorted = True
        '
        'NUDNightPrice
        '
        Me.NUDNightPrice.AccessibleDescription = Nothing
        Me.NUDNightPrice.AccessibleName = Nothing
        resources.ApplyResources(Me.NUDNightPrice, "NUDNightPrice")
        Me.NUDNightPrice.DecimalPlaces = 2
        Me.NUDNightPrice.Font = Nothing
        Me.NUDNightPrice.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUDNightPrice.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUDNightPrice.Name = "NUDNightPrice"
        Me.NUDNightPrice.Value = New Decimal(New Integer() {1, 0, 0, 131072})
        '
        'Label14
        '
        Me.Label14.AccessibleDescription = Nothing
        Me.Label14.AccessibleName = Nothing
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Font = Nothing
        Me.Label14.Name = "Label14"
        '
        'Label16
        '
        Me.Label16.AccessibleDescription = Nothing
        Me.Label16.AccessibleName = Nothing
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Font = Nothing
        Me.Label16.Name = "Label16"
        '
        'NUDNightToDay
        '
        Me.NUDNightToDay.AccessibleDescription = Nothing
        Me.NUDNightToDay.AccessibleName = Nothing
        resources.ApplyResources(Me.NUDNightToDay, "NUDNightToDay")
        Me.NUDNightToDay.Font = Nothing
        Me.NUDNightToDay.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.NUDNightToDay.Name = "NUDNightToDay"
        '
        'NUDDayToNight
        '
        Me.NUDDayToNight.AccessibleDescription = Nothing
        Me.NUDDayToNight.AccessibleName = Nothing
        resources.ApplyResources(Me.NUDDayToNight, "NUDDayToNight")
        Me.NUDDayToNight.Font = Nothing
        Me.NUDDayToNight.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.NUDDayToNight.Name = "NUDDayToNight"
        '
        'Label15
        '
        Me.Label15.AccessibleDescription = Nothing
        Me.Label15.AccessibleName = Nothing
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Font = Nothing
        Me.Label15.Name = "Label15"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'CBTClose
        '
        Me.CBTClose.AccessibleDescription = Nothing
        Me.CBTClose.AccessibleName = Nothing
        resources.ApplyResources(Me.CBTClose, "CBTClose")
        Me.CBTClose.BackgroundImage = Nothing
        Me.CBTClose.BorderColor = System.Drawing.Color.Blue
        Me.CBTClose.BorderShow = False
        DesignerRectTracker1.IsActive = True
        DesignerRectTracker1.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker1.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CBTClose.CenterPtTracker = DesignerRectTracker1
        cBlendItems1.iColor = New System.Drawing.Color(5) {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))}
        cBlendItems1.iPoint = New Single() {0!, 0.0358423!, 0.265233!, 0.7706093!, 0.9641577!, 1.0!}
        Me.CBTClose.ColorFillBlend = cBlendItems1
        Me.CBTClose.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.CBTClose.Corners.All = CType(14, Short)
        Me.CBTClose.Corners.LowerLeft = CType(14, Short)
        Me.CBTClose.Corners.LowerRight = CType(14, Short)
        Me.CBTClose.Corners.UpperLeft = CType(14, Short)
        Me.CBTClose.Corners.UpperRight = CType(14, Short)
        Me.CBTClose.FillType = CButtonLib.CButton.eFillType.GradientLinear
        Me.CBTClose.FillTypeLinear = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.CBTClose.FocalPoints.CenterPtX = 1.0!
        Me.CBTClose.FocalPoints.CenterPtY = 0.3793103!
        Me.CBTClose.FocalPoints.FocusPtX = 0!
        Me.CBTClose.FocalPoints.FocusPtY = 0!
        DesignerRectTracker2.IsActive = False
        DesignerRectTracker2.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker2.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CBTClose.FocusPtTracker = DesignerRectTracker2
        Me.CBTClose.Font = Nothing
        Me.CBTClose.Image = Nothing
        Me.CBTClose.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBTClose.ImageIndex = 0
        Me.CBTClose.ImageSize = New System.Drawing.Size(16, 16)
        Me.CBTClose.Name = "CBTClose"
        Me.CBTClose.Shape = CButtonLib.CButton.eShape.Rectangle
        Me.CBTClose.SideImage = Nothing
        Me.CBTClose.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CBTClose.SideImageSize = New System.Drawing.Size(48, 48)
        Me.CBTClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBTClose.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.CBTClose.TextMargin = New System.Windows.Forms.Padding(0)
        Me.CBTClose.TextShadow = System.Drawing.Color.Black
        '
        'CBDefault
        '
        Me.CBDefault.AccessibleDescription = Nothing
        Me.CBDefault.AccessibleName = Nothing
        resources.ApplyResources(Me.CBDefault, "CBDefault")
        Me.CBDefault.BackgroundImage = Nothing
        Me.CBDefault.BorderColor = System.Drawing.Color.Blue
        Me.CBDefault.BorderShow = False
        DesignerRectTracker3.IsActive = False
        DesignerRectTracker3.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker3.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CBDefault.CenterPtTracker = DesignerRectTracker3
        cBlendItems2.iColor = New System.Drawing.Color(5) {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))}
        cBlendItems2.iPoint = New Single() {0!, 0.0358423!, 0.265233!, 0.7706093!, 0.9641577!, 1.0!}
        Me.CBDefault.ColorFillBlend = cBlendItems2
        Me.CBDefault.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.CBDefault.Corners.All = CType(14, Short)
        Me.CBDefault.Corners.LowerLeft = CType(14, Short)
        Me.CBDefault.Corners.LowerRight = CType(14, Short)
        Me.CBDefault.Corners.UpperLeft = CType(14, Short)
        Me.CBDefault.Corners.UpperRight = CType(14, Short)
        Me.CBDefault.FillType = CButtonLib.CButton.eFillType.GradientLinear
        Me.CBDefault.FillTypeLinear = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.CBDefault.FocalPoints.CenterPtX = 1.0!
        Me.CBDefault.FocalPoints.CenterPtY = 0.3793103!
        Me.CBDefault.FocalPoints.FocusPtX = 0!
        Me.CBDefault.FocalPoints.FocusPtY = 0!
        DesignerRectTracker4.IsActive = False
        DesignerRectTracker4.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker4.TrackerRectangle"), System.Drawing.RectangleF)
        Me.CBDefault.FocusPtTracker = DesignerRectTracker4
        Me.CBDefault.Font = Nothing
        Me.CBDefault.Image = Nothing
        Me.CBDefault.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBDefault.ImageIndex = 0
        Me.CBDefault.ImageSize = New System.Drawing.Size(16, 16)
        Me.CBDefault.Name = "CBDefault"
        Me.CBDefault.Shape = CButtonLib.CButton.eShape.Rectangle
        Me.CBDefault.SideImage = Nothing
        Me.CBDefault.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CBDefault.SideImageSize = New System.Drawing.Size(48, 48)
        Me.CBDefault.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBDefault.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.CBDefault.TextMargin = New System.Windows.Forms.Padding(0)
        Me.CBDefault.TextShadow = System.Drawing.Color.Black
        '
        'FrmWizard
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Nothing
        Me.ControlBox = False
        Me.Controls.Add(Me.CBDefault)
        Me.Controls.Add(Me.CBTClose)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmWizard"
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PicWait, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.ND6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ND4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ND2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ND5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ND3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ND1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.NDGC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NDHD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.NUDDayPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDNightPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDNightToDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDDayToNight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents LblTalk As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents RB3 As System.Windows.Forms.RadioButton
    Friend WithEvents RB2 As System.Windows.Forms.RadioButton
    Friend WithEvents RB1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Lbl21P As System.Windows.Forms.Label
    Friend WithEvents Lbl17P As System.Windows.Forms.Label
    Friend WithEvents Lbl22LCD As System.Windows.Forms.Label
    Friend WithEvents Lbl19LCD As System.Windows.Forms.Label
    Friend WithEvents Lbl17LCD As System.Windows.Forms.Label
    Friend WithEvents Lbl15LCD As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ND6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ND4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ND2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ND5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ND3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CHK6 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK5 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK4 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK3 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK2 As System.Windows.Forms.CheckBox
    Friend WithEvents CHK1 As System.Windows.Forms.CheckBox
    Friend WithEvents ND1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NDGC As System.Windows.Forms.NumericUpDown
    Friend WithEvents NDHD As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LBLT1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents LBLT As System.Windows.Forms.Label
    Friend WithEvents LBLT3 As System.Windows.Forms.Label
    Friend WithEvents LBLT2 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RB0 As System.Windows.Forms.RadioButton
    Friend WithEvents PicWait As System.Windows.Forms.PictureBox
    Friend WithEvents RB4 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CBTClose As CButtonLib.CButton
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CBCult1 As System.Windows.Forms.ComboBox
    Friend WithEvents NUDNightToDay As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDDayToNight As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDNightPrice As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDDayPrice As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxPRICENOTSET As System.Windows.Forms.CheckBox
    Friend WithEvents RT1 As System.Windows.Forms.RichTextBox
    Friend WithEvents CBDefault As CButtonLib.CButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
