<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WSCentral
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WSCentral))
        Me.Nicon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SleepMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HybernateMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ReduceZennoTraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.WastesMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.DActivityMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GActivityMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.SoftReportMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WizardMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProcessMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TemperatureMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ThinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator
        Me.AIOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WSOnlineMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.RegistrationMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FeedbackMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TMRActivity = New System.Windows.Forms.Timer(Me.components)
        Me.Lbl0C = New System.Windows.Forms.Label
        Me.Lbl1C = New System.Windows.Forms.Label
        Me.Lbl2C = New System.Windows.Forms.Label
        Me.Lbl3C = New System.Windows.Forms.Label
        Me.Lbl4C = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CBNBMonth = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RTFactsN = New System.Windows.Forms.RichTextBox
        Me.RTFacts = New System.Windows.Forms.RichTextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RTFacts1N = New System.Windows.Forms.RichTextBox
        Me.RTFacts1 = New System.Windows.Forms.RichTextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.RTFacts2N = New System.Windows.Forms.RichTextBox
        Me.RTFacts2 = New System.Windows.Forms.RichTextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.RTFacts3N = New System.Windows.Forms.RichTextBox
        Me.RTFacts3 = New System.Windows.Forms.RichTextBox
        Me.CtxMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.SleepMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.HybernateMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ViewMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.WastesMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DActivityMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.GActivityMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SoftReportMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.WizardMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ProcessMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TemperatureMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.AIOptionsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.WSOnlineMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.RegistrationMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.FeedBackMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PicWastes = New System.Windows.Forms.PictureBox
        Me.PicTemp = New System.Windows.Forms.PictureBox
        Me.PicProcess = New System.Windows.Forms.PictureBox
        Me.PicGActivity = New System.Windows.Forms.PictureBox
        Me.PicDActivity = New System.Windows.Forms.PictureBox
        Me.PicWizard = New System.Windows.Forms.PictureBox
        Me.PicSoftReport = New System.Windows.Forms.PictureBox
        Me.PicRufus = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.CtxMenu.SuspendLayout()
        CType(Me.PicWastes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicProcess, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicGActivity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDActivity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicWizard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSoftReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicRufus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Nicon
        '
        Me.Nicon.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        resources.ApplyResources(Me.Nicon, "Nicon")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AccessibleDescription = Nothing
        Me.MenuStrip1.AccessibleName = Nothing
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.BackgroundImage = Nothing
        Me.MenuStrip1.Font = Nothing
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.ToolTip1.SetToolTip(Me.MenuStrip1, resources.GetString("MenuStrip1.ToolTip"))
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.AccessibleDescription = Nothing
        Me.FileToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        Me.FileToolStripMenuItem.BackgroundImage = Nothing
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SleepMenuItem, Me.HybernateMenuItem, Me.ToolStripSeparator1, Me.ReduceZennoTraToolStripMenuItem, Me.ExitMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'SleepMenuItem
        '
        Me.SleepMenuItem.AccessibleDescription = Nothing
        Me.SleepMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.SleepMenuItem, "SleepMenuItem")
        Me.SleepMenuItem.BackgroundImage = Nothing
        Me.SleepMenuItem.Name = "SleepMenuItem"
        Me.SleepMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'HybernateMenuItem
        '
        Me.HybernateMenuItem.AccessibleDescription = Nothing
        Me.HybernateMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.HybernateMenuItem, "HybernateMenuItem")
        Me.HybernateMenuItem.BackgroundImage = Nothing
        Me.HybernateMenuItem.Name = "HybernateMenuItem"
        Me.HybernateMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AccessibleDescription = Nothing
        Me.ToolStripSeparator1.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ReduceZennoTraToolStripMenuItem
        '
        Me.ReduceZennoTraToolStripMenuItem.AccessibleDescription = Nothing
        Me.ReduceZennoTraToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.ReduceZennoTraToolStripMenuItem, "ReduceZennoTraToolStripMenuItem")
        Me.ReduceZennoTraToolStripMenuItem.BackgroundImage = Nothing
        Me.ReduceZennoTraToolStripMenuItem.Name = "ReduceZennoTraToolStripMenuItem"
        Me.ReduceZennoTraToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.AccessibleDescription = Nothing
        Me.ExitMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.ExitMenuItem, "ExitMenuItem")
        Me.ExitMenuItem.BackgroundImage = Nothing
        Me.ExitMenuItem.Name = "ExitMenuItem"
        Me.ExitMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.AccessibleDescription = Nothing
        Me.ToolStripMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        Me.ToolStripMenuItem1.BackgroundImage = Nothing
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WastesMenuItem, Me.ToolStripMenuItem9, Me.DActivityMenuItem, Me.GActivityMenuItem, Me.ToolStripMenuItem3, Me.SoftReportMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'WastesMenuItem
        '
        Me.WastesMenuItem.AccessibleDescription = Nothing
        Me.WastesMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.WastesMenuItem, "WastesMenuItem")
        Me.WastesMenuItem.BackgroundImage = Nothing
        Me.WastesMenuItem.Name = "WastesMenuItem"
        Me.WastesMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.AccessibleDescription = Nothing
        Me.ToolStripMenuItem9.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripMenuItem9, "ToolStripMenuItem9")
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        '
        'DActivityMenuItem
        '
        Me.DActivityMenuItem.AccessibleDescription = Nothing
        Me.DActivityMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.DActivityMenuItem, "DActivityMenuItem")
        Me.DActivityMenuItem.BackgroundImage = Nothing
        Me.DActivityMenuItem.Name = "DActivityMenuItem"
        Me.DActivityMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'GActivityMenuItem
        '
        Me.GActivityMenuItem.AccessibleDescription = Nothing
        Me.GActivityMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.GActivityMenuItem, "GActivityMenuItem")
        Me.GActivityMenuItem.BackgroundImage = Nothing
        Me.GActivityMenuItem.Name = "GActivityMenuItem"
        Me.GActivityMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.AccessibleDescription = Nothing
        Me.ToolStripMenuItem3.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        '
        'SoftReportMenuItem
        '
        Me.SoftReportMenuItem.AccessibleDescription = Nothing
        Me.SoftReportMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.SoftReportMenuItem, "SoftReportMenuItem")
        Me.SoftReportMenuItem.BackgroundImage = Nothing
        Me.SoftReportMenuItem.Name = "SoftReportMenuItem"
        Me.SoftReportMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.AccessibleDescription = Nothing
        Me.ToolsToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolsToolStripMenuItem, "ToolsToolStripMenuItem")
        Me.ToolsToolStripMenuItem.BackgroundImage = Nothing
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WizardMenuItem, Me.ProcessMenuItem, Me.TemperatureMenuItem, Me.ThinkToolStripMenuItem, Me.ToolStripMenuItem10, Me.AIOptionsToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'WizardMenuItem
        '
        Me.WizardMenuItem.AccessibleDescription = Nothing
        Me.WizardMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.WizardMenuItem, "WizardMenuItem")
        Me.WizardMenuItem.BackgroundImage = Nothing
        Me.WizardMenuItem.Name = "WizardMenuItem"
        Me.WizardMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'ProcessMenuItem
        '
        Me.ProcessMenuItem.AccessibleDescription = Nothing
        Me.ProcessMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.ProcessMenuItem, "ProcessMenuItem")
        Me.ProcessMenuItem.BackgroundImage = Nothing
        Me.ProcessMenuItem.Name = "ProcessMenuItem"
        Me.ProcessMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'TemperatureMenuItem
        '
        Me.TemperatureMenuItem.AccessibleDescription = Nothing
        Me.TemperatureMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.TemperatureMenuItem, "TemperatureMenuItem")
        Me.TemperatureMenuItem.BackgroundImage = Nothing
        Me.TemperatureMenuItem.Name = "TemperatureMenuItem"
        Me.TemperatureMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'ThinkToolStripMenuItem
        '
        Me.ThinkToolStripMenuItem.AccessibleDescription = Nothing
        Me.ThinkToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.ThinkToolStripMenuItem, "ThinkToolStripMenuItem")
        Me.ThinkToolStripMenuItem.BackgroundImage = Nothing
        Me.ThinkToolStripMenuItem.Name = "ThinkToolStripMenuItem"
        Me.ThinkToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.AccessibleDescription = Nothing
        Me.ToolStripMenuItem10.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripMenuItem10, "ToolStripMenuItem10")
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        '
        'AIOptionsToolStripMenuItem
        '
        Me.AIOptionsToolStripMenuItem.AccessibleDescription = Nothing
        Me.AIOptionsToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.AIOptionsToolStripMenuItem, "AIOptionsToolStripMenuItem")
        Me.AIOptionsToolStripMenuItem.BackgroundImage = Nothing
        Me.AIOptionsToolStripMenuItem.Name = "AIOptionsToolStripMenuItem"
        Me.AIOptionsToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.AccessibleDescription = Nothing
        Me.HelpToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        Me.HelpToolStripMenuItem.BackgroundImage = Nothing
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WSOnlineMenuItem, Me.UpdateMenuItem, Me.ToolStripMenuItem2, Me.RegistrationMenuItem, Me.ToolStripMenuItem5, Me.AboutMenuItem, Me.FeedbackMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'WSOnlineMenuItem
        '
        Me.WSOnlineMenuItem.AccessibleDescription = Nothing
        Me.WSOnlineMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.WSOnlineMenuItem, "WSOnlineMenuItem")
        Me.WSOnlineMenuItem.BackgroundImage = Nothing
        Me.WSOnlineMenuItem.Name = "WSOnlineMenuItem"
        Me.WSOnlineMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'UpdateMenuItem
        '
        Me.UpdateMenuItem.AccessibleDescription = Nothing
        Me.UpdateMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.UpdateMenuItem, "UpdateMenuItem")
        Me.UpdateMenuItem.BackgroundImage = Nothing
        Me.UpdateMenuItem.Name = "UpdateMenuItem"
        Me.UpdateMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.AccessibleDescription = Nothing
        Me.ToolStripMenuItem2.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'RegistrationMenuItem
        '
        Me.RegistrationMenuItem.AccessibleDescription = Nothing
        Me.RegistrationMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.RegistrationMenuItem, "RegistrationMenuItem")
        Me.RegistrationMenuItem.BackgroundImage = Nothing
        Me.RegistrationMenuItem.Name = "RegistrationMenuItem"
        Me.RegistrationMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.AccessibleDescription = Nothing
        Me.ToolStripMenuItem5.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.AccessibleDescription = Nothing
        Me.AboutMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.AboutMenuItem, "AboutMenuItem")
        Me.AboutMenuItem.BackgroundImage = Nothing
        Me.AboutMenuItem.Name = "AboutMenuItem"
        Me.AboutMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'FeedbackMenuItem
        '
        Me.FeedbackMenuItem.AccessibleDescription = Nothing
        Me.FeedbackMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.FeedbackMenuItem, "FeedbackMenuItem")
        Me.FeedbackMenuItem.BackgroundImage = Nothing
        Me.FeedbackMenuItem.Name = "FeedbackMenuItem"
        Me.FeedbackMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'TMRActivity
        '
        Me.TMRActivity.Interval = 10000
        '
        'Lbl0C
        '
        Me.Lbl0C.AccessibleDescription = Nothing
        Me.Lbl0C.AccessibleName = Nothing
        resources.ApplyResources(Me.Lbl0C, "Lbl0C")
        Me.Lbl0C.BackColor = System.Drawing.Color.Black
        Me.Lbl0C.ForeColor = System.Drawing.Color.White
        Me.Lbl0C.Name = "Lbl0C"
        Me.ToolTip1.SetToolTip(Me.Lbl0C, resources.GetString("Lbl0C.ToolTip"))
        '
        'Lbl1C
        '
        Me.Lbl1C.AccessibleDescription = Nothing
        Me.Lbl1C.AccessibleName = Nothing
        resources.ApplyResources(Me.Lbl1C, "Lbl1C")
        Me.Lbl1C.BackColor = System.Drawing.Color.Black
        Me.Lbl1C.ForeColor = System.Drawing.Color.White
        Me.Lbl1C.Name = "Lbl1C"
        Me.ToolTip1.SetToolTip(Me.Lbl1C, resources.GetString("Lbl1C.ToolTip"))
        '
        'Lbl2C
        '
        Me.Lbl2C.AccessibleDescription = Nothing
        Me.Lbl2C.AccessibleName = Nothing
        resources.ApplyResources(Me.Lbl2C, "Lbl2C")
        Me.Lbl2C.BackColor = System.Drawing.Color.Black
        Me.Lbl2C.ForeColor = System.Drawing.Color.White
        Me.Lbl2C.Name = "Lbl2C"
        Me.ToolTip1.SetToolTip(Me.Lbl2C, resources.GetString("Lbl2C.ToolTip"))
        '
        'Lbl3C
        '
        Me.Lbl3C.AccessibleDescription = Nothing
        Me.Lbl3C.AccessibleName = Nothing
        resources.ApplyResources(Me.Lbl3C, "Lbl3C")
        Me.Lbl3C.BackColor = System.Drawing.Color.Black
        Me.Lbl3C.ForeColor = System.Drawing.Color.White
        Me.Lbl3C.Name = "Lbl3C"
        Me.ToolTip1.SetToolTip(Me.Lbl3C, resources.GetString("Lbl3C.ToolTip"))
        '
        'Lbl4C
        '
        Me.Lbl4C.AccessibleDescription = Nothing
        Me.Lbl4C.AccessibleName = Nothing
        resources.ApplyResources(Me.Lbl4C, "Lbl4C")
        Me.Lbl4C.BackColor = System.Drawing.Color.Black
        Me.Lbl4C.ForeColor = System.Drawing.Color.White
        Me.Lbl4C.Name = "Lbl4C"
        Me.ToolTip1.SetToolTip(Me.Lbl4C, resources.GetString("Lbl4C.ToolTip"))
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = Nothing
        Me.GroupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackgroundImage = Nothing
        Me.GroupBox1.Font = Nothing
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox1, resources.GetString("GroupBox1.ToolTip"))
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
        Me.CBNBMonth.Name = "CBNBMonth"
        Me.ToolTip1.SetToolTip(Me.CBNBMonth, resources.GetString("CBNBMonth.ToolTip"))
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'GroupBox2
        '
        Me.GroupBox2.AccessibleDescription = Nothing
        Me.GroupBox2.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.BackgroundImage = Nothing
        Me.GroupBox2.Controls.Add(Me.RTFactsN)
        Me.GroupBox2.Controls.Add(Me.RTFacts)
        Me.GroupBox2.Font = Nothing
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox2, resources.GetString("GroupBox2.ToolTip"))
        '
        'RTFactsN
        '
        Me.RTFactsN.AccessibleDescription = Nothing
        Me.RTFactsN.AccessibleName = Nothing
        resources.ApplyResources(Me.RTFactsN, "RTFactsN")
        Me.RTFactsN.BackgroundImage = Nothing
        Me.RTFactsN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTFactsN.Name = "RTFactsN"
        Me.ToolTip1.SetToolTip(Me.RTFactsN, resources.GetString("RTFactsN.ToolTip"))
        '
        'RTFacts
        '
        Me.RTFacts.AccessibleDescription = Nothing
        Me.RTFacts.AccessibleName = Nothing
        resources.ApplyResources(Me.RTFacts, "RTFacts")
        Me.RTFacts.BackgroundImage = Nothing
        Me.RTFacts.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTFacts.Name = "RTFacts"
        Me.ToolTip1.SetToolTip(Me.RTFacts, resources.GetString("RTFacts.ToolTip"))
        '
        'GroupBox3
        '
        Me.GroupBox3.AccessibleDescription = Nothing
        Me.GroupBox3.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.BackgroundImage = Nothing
        Me.GroupBox3.Controls.Add(Me.RTFacts1N)
        Me.GroupBox3.Controls.Add(Me.RTFacts1)
        Me.GroupBox3.Font = Nothing
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox3, resources.GetString("GroupBox3.ToolTip"))
        '
        'RTFacts1N
        '
        Me.RTFacts1N.AccessibleDescription = Nothing
        Me.RTFacts1N.AccessibleName = Nothing
        resources.ApplyResources(Me.RTFacts1N, "RTFacts1N")
        Me.RTFacts1N.BackgroundImage = Nothing
        Me.RTFacts1N.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTFacts1N.Name = "RTFacts1N"
        Me.ToolTip1.SetToolTip(Me.RTFacts1N, resources.GetString("RTFacts1N.ToolTip"))
        '
        'RTFacts1
        '
        Me.RTFacts1.AccessibleDescription = Nothing
        Me.RTFacts1.AccessibleName = Nothing
        resources.ApplyResources(Me.RTFacts1, "RTFacts1")
        Me.RTFacts1.BackgroundImage = Nothing
        Me.RTFacts1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTFacts1.Name = "RTFacts1"
        Me.ToolTip1.SetToolTip(Me.RTFacts1, resources.GetString("RTFacts1.ToolTip"))
        '
        'GroupBox4
        '
        Me.GroupBox4.AccessibleDescription = Nothing
        Me.GroupBox4.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.BackgroundImage = Nothing
        Me.GroupBox4.Controls.Add(Me.RTFacts2N)
        Me.GroupBox4.Controls.Add(Me.RTFacts2)
        Me.GroupBox4.Font = Nothing
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox4, resources.GetString("GroupBox4.ToolTip"))
        '
        'RTFacts2N
        '
        Me.RTFacts2N.AccessibleDescription = Nothing
        Me.RTFacts2N.AccessibleName = Nothing
        resources.ApplyResources(Me.RTFacts2N, "RTFacts2N")
        Me.RTFacts2N.BackgroundImage = Nothing
        Me.RTFacts2N.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTFacts2N.Name = "RTFacts2N"
        Me.ToolTip1.SetToolTip(Me.RTFacts2N, resources.GetString("RTFacts2N.ToolTip"))
        '
        'RTFacts2
        '
        Me.RTFacts2.AccessibleDescription = Nothing
        Me.RTFacts2.AccessibleName = Nothing
        resources.ApplyResources(Me.RTFacts2, "RTFacts2")
        Me.RTFacts2.BackgroundImage = Nothing
        Me.RTFacts2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTFacts2.Name = "RTFacts2"
        Me.ToolTip1.SetToolTip(Me.RTFacts2, resources.GetString("RTFacts2.ToolTip"))
        '
        'GroupBox5
        '
        Me.GroupBox5.AccessibleDescription = Nothing
        Me.GroupBox5.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.BackgroundImage = Nothing
        Me.GroupBox5.Controls.Add(Me.RTFacts3N)
        Me.GroupBox5.Controls.Add(Me.RTFacts3)
        Me.GroupBox5.Font = Nothing
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox5, resources.GetString("GroupBox5.ToolTip"))
        '
        'RTFacts3N
        '
        Me.RTFacts3N.AccessibleDescription = Nothing
        Me.RTFacts3N.AccessibleName = Nothing
        resources.ApplyResources(Me.RTFacts3N, "RTFacts3N")
        Me.RTFacts3N.BackgroundImage = Nothing
        Me.RTFacts3N.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTFacts3N.Name = "RTFacts3N"
        Me.ToolTip1.SetToolTip(Me.RTFacts3N, resources.GetString("RTFacts3N.ToolTip"))
        '
        'RTFacts3
        '
        Me.RTFacts3.AccessibleDescription = Nothing
        Me.RTFacts3.AccessibleName = Nothing
        resources.ApplyResources(Me.RTFacts3, "RTFacts3")
        Me.RTFacts3.BackgroundImage = Nothing
        Me.RTFacts3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTFacts3.Name = "RTFacts3"
        Me.ToolTip1.SetToolTip(Me.RTFacts3, resources.GetString("RTFacts3.ToolTip"))
        '
        'CtxMenu
        '
        Me.CtxMenu.AccessibleDescription = Nothing
        Me.CtxMenu.AccessibleName = Nothing
        resources.ApplyResources(Me.CtxMenu, "CtxMenu")
        Me.CtxMenu.BackgroundImage = Nothing
        Me.CtxMenu.Font = Nothing
        Me.CtxMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenMenuItem1, Me.ToolStripMenuItem4, Me.SleepMenuItem1, Me.HybernateMenuItem1, Me.ToolsToolStripMenuItem1, Me.ViewMenuItem1, Me.ToolsMenuItem1, Me.HelpMenuItem1, Me.ToolStripMenuItem6, Me.ExitMenuItem1})
        Me.CtxMenu.Name = "CtxMenu"
        Me.ToolTip1.SetToolTip(Me.CtxMenu, resources.GetString("CtxMenu.ToolTip"))
        '
        'OpenMenuItem1
        '
        Me.OpenMenuItem1.AccessibleDescription = Nothing
        Me.OpenMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.OpenMenuItem1, "OpenMenuItem1")
        Me.OpenMenuItem1.BackgroundImage = Nothing
        Me.OpenMenuItem1.Name = "OpenMenuItem1"
        Me.OpenMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.AccessibleDescription = Nothing
        Me.ToolStripMenuItem4.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        '
        'SleepMenuItem1
        '
        Me.SleepMenuItem1.AccessibleDescription = Nothing
        Me.SleepMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.SleepMenuItem1, "SleepMenuItem1")
        Me.SleepMenuItem1.BackgroundImage = Nothing
        Me.SleepMenuItem1.Name = "SleepMenuItem1"
        Me.SleepMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'HybernateMenuItem1
        '
        Me.HybernateMenuItem1.AccessibleDescription = Nothing
        Me.HybernateMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.HybernateMenuItem1, "HybernateMenuItem1")
        Me.HybernateMenuItem1.BackgroundImage = Nothing
        Me.HybernateMenuItem1.Name = "HybernateMenuItem1"
        Me.HybernateMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'ToolsToolStripMenuItem1
        '
        Me.ToolsToolStripMenuItem1.AccessibleDescription = Nothing
        Me.ToolsToolStripMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolsToolStripMenuItem1, "ToolsToolStripMenuItem1")
        Me.ToolsToolStripMenuItem1.Name = "ToolsToolStripMenuItem1"
        '
        'ViewMenuItem1
        '
        Me.ViewMenuItem1.AccessibleDescription = Nothing
        Me.ViewMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.ViewMenuItem1, "ViewMenuItem1")
        Me.ViewMenuItem1.BackgroundImage = Nothing
        Me.ViewMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WastesMenuItem1, Me.DActivityMenuItem1, Me.GActivityMenuItem1, Me.SoftReportMenuItem1})
        Me.ViewMenuItem1.Name = "ViewMenuItem1"
        Me.ViewMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'WastesMenuItem1
        '
        Me.WastesMenuItem1.AccessibleDescription = Nothing
        Me.WastesMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.WastesMenuItem1, "WastesMenuItem1")
        Me.WastesMenuItem1.BackgroundImage = Nothing
        Me.WastesMenuItem1.Name = "WastesMenuItem1"
        Me.WastesMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'DActivityMenuItem1
        '
        Me.DActivityMenuItem1.AccessibleDescription = Nothing
        Me.DActivityMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.DActivityMenuItem1, "DActivityMenuItem1")
        Me.DActivityMenuItem1.BackgroundImage = Nothing
        Me.DActivityMenuItem1.Name = "DActivityMenuItem1"
        Me.DActivityMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'GActivityMenuItem1
        '
        Me.GActivityMenuItem1.AccessibleDescription = Nothing
        Me.GActivityMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.GActivityMenuItem1, "GActivityMenuItem1")
        Me.GActivityMenuItem1.BackgroundImage = Nothing
        Me.GActivityMenuItem1.Name = "GActivityMenuItem1"
        Me.GActivityMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'SoftReportMenuItem1
        '
        Me.SoftReportMenuItem1.AccessibleDescription = Nothing
        Me.SoftReportMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.SoftReportMenuItem1, "SoftReportMenuItem1")
        Me.SoftReportMenuItem1.BackgroundImage = Nothing
        Me.SoftReportMenuItem1.Name = "SoftReportMenuItem1"
        Me.SoftReportMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'ToolsMenuItem1
        '
        Me.ToolsMenuItem1.AccessibleDescription = Nothing
        Me.ToolsMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolsMenuItem1, "ToolsMenuItem1")
        Me.ToolsMenuItem1.BackgroundImage = Nothing
        Me.ToolsMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WizardMenuItem1, Me.ProcessMenuItem1, Me.TemperatureMenuItem1, Me.ToolStripMenuItem11, Me.AIOptionsToolStripMenuItem1})
        Me.ToolsMenuItem1.Name = "ToolsMenuItem1"
        Me.ToolsMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'WizardMenuItem1
        '
        Me.WizardMenuItem1.AccessibleDescription = Nothing
        Me.WizardMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.WizardMenuItem1, "WizardMenuItem1")
        Me.WizardMenuItem1.BackgroundImage = Nothing
        Me.WizardMenuItem1.Name = "WizardMenuItem1"
        Me.WizardMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'ProcessMenuItem1
        '
        Me.ProcessMenuItem1.AccessibleDescription = Nothing
        Me.ProcessMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.ProcessMenuItem1, "ProcessMenuItem1")
        Me.ProcessMenuItem1.BackgroundImage = Nothing
        Me.ProcessMenuItem1.Name = "ProcessMenuItem1"
        Me.ProcessMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'TemperatureMenuItem1
        '
        Me.TemperatureMenuItem1.AccessibleDescription = Nothing
        Me.TemperatureMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.TemperatureMenuItem1, "TemperatureMenuItem1")
        Me.TemperatureMenuItem1.BackgroundImage = Nothing
        Me.TemperatureMenuItem1.Name = "TemperatureMenuItem1"
        Me.TemperatureMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.AccessibleDescription = Nothing
        Me.ToolStripMenuItem11.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripMenuItem11, "ToolStripMenuItem11")
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        '
        'AIOptionsToolStripMenuItem1
        '
        Me.AIOptionsToolStripMenuItem1.AccessibleDescription = Nothing
        Me.AIOptionsToolStripMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.AIOptionsToolStripMenuItem1, "AIOptionsToolStripMenuItem1")
        Me.AIOptionsToolStripMenuItem1.BackgroundImage = Nothing
        Me.AIOptionsToolStripMenuItem1.Name = "AIOptionsToolStripMenuItem1"
        Me.AIOptionsToolStripMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'HelpMenuItem1
        '
        Me.HelpMenuItem1.AccessibleDescription = Nothing
        Me.HelpMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.HelpMenuItem1, "HelpMenuItem1")
        Me.HelpMenuItem1.BackgroundImage = Nothing
        Me.HelpMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WSOnlineMenuItem1, Me.UpdateMenuItem1, Me.ToolStripMenuItem7, Me.RegistrationMenuItem1, Me.ToolStripMenuItem8, Me.AboutMenuItem1, Me.FeedBackMenuItem1})
        Me.HelpMenuItem1.Name = "HelpMenuItem1"
        Me.HelpMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'WSOnlineMenuItem1
        '
        Me.WSOnlineMenuItem1.AccessibleDescription = Nothing
        Me.WSOnlineMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.WSOnlineMenuItem1, "WSOnlineMenuItem1")
        Me.WSOnlineMenuItem1.BackgroundImage = Nothing
        Me.WSOnlineMenuItem1.Name = "WSOnlineMenuItem1"
        Me.WSOnlineMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'UpdateMenuItem1
        '
        Me.UpdateMenuItem1.AccessibleDescription = Nothing
        Me.UpdateMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.UpdateMenuItem1, "UpdateMenuItem1")
        Me.UpdateMenuItem1.BackgroundImage = Nothing
        Me.UpdateMenuItem1.Name = "UpdateMenuItem1"
        Me.UpdateMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.AccessibleDescription = Nothing
        Me.ToolStripMenuItem7.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripMenuItem7, "ToolStripMenuItem7")
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        '
        'RegistrationMenuItem1
        '
        Me.RegistrationMenuItem1.AccessibleDescription = Nothing
        Me.RegistrationMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.RegistrationMenuItem1, "RegistrationMenuItem1")
        Me.RegistrationMenuItem1.BackgroundImage = Nothing
        Me.RegistrationMenuItem1.Name = "RegistrationMenuItem1"
        Me.RegistrationMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.AccessibleDescription = Nothing
        Me.ToolStripMenuItem8.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripMenuItem8, "ToolStripMenuItem8")
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        '
        'AboutMenuItem1
        '
        Me.AboutMenuItem1.AccessibleDescription = Nothing
        Me.AboutMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.AboutMenuItem1, "AboutMenuItem1")
        Me.AboutMenuItem1.BackgroundImage = Nothing
        Me.AboutMenuItem1.Name = "AboutMenuItem1"
        Me.AboutMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'FeedBackMenuItem1
        '
        Me.FeedBackMenuItem1.AccessibleDescription = Nothing
        Me.FeedBackMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.FeedBackMenuItem1, "FeedBackMenuItem1")
        Me.FeedBackMenuItem1.BackgroundImage = Nothing
        Me.FeedBackMenuItem1.Name = "FeedBackMenuItem1"
        Me.FeedBackMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.AccessibleDescription = Nothing
        Me.ToolStripMenuItem6.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        '
        'ExitMenuItem1
        '
        Me.ExitMenuItem1.AccessibleDescription = Nothing
        Me.ExitMenuItem1.AccessibleName = Nothing
        resources.ApplyResources(Me.ExitMenuItem1, "ExitMenuItem1")
        Me.ExitMenuItem1.BackgroundImage = Nothing
        Me.ExitMenuItem1.Name = "ExitMenuItem1"
        Me.ExitMenuItem1.ShortcutKeyDisplayString = Nothing
        '
        'PicWastes
        '
        Me.PicWastes.AccessibleDescription = Nothing
        Me.PicWastes.AccessibleName = Nothing
        resources.ApplyResources(Me.PicWastes, "PicWastes")
        Me.PicWastes.BackgroundImage = Nothing
        Me.PicWastes.Font = Nothing
        Me.PicWastes.Image = My.Resources.Resources.graph
        Me.PicWastes.ImageLocation = Nothing
        Me.PicWastes.Name = "PicWastes"
        Me.PicWastes.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicWastes, resources.GetString("PicWastes.ToolTip"))
        '
        'PicTemp
        '
        Me.PicTemp.AccessibleDescription = Nothing
        Me.PicTemp.AccessibleName = Nothing
        resources.ApplyResources(Me.PicTemp, "PicTemp")
        Me.PicTemp.BackgroundImage = Nothing
        Me.PicTemp.Font = Nothing
        Me.PicTemp.Image = My.Resources.Resources.TempAlert
        Me.PicTemp.ImageLocation = Nothing
        Me.PicTemp.Name = "PicTemp"
        Me.PicTemp.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicTemp, resources.GetString("PicTemp.ToolTip"))
        '
        'PicProcess
        '
        Me.PicProcess.AccessibleDescription = Nothing
        Me.PicProcess.AccessibleName = Nothing
        resources.ApplyResources(Me.PicProcess, "PicProcess")
        Me.PicProcess.BackgroundImage = Nothing
        Me.PicProcess.Font = Nothing
        Me.PicProcess.Image = My.Resources.Resources.PWatch
        Me.PicProcess.ImageLocation = Nothing
        Me.PicProcess.Name = "PicProcess"
        Me.PicProcess.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicProcess, resources.GetString("PicProcess.ToolTip"))
        '
        'PicGActivity
        '
        Me.PicGActivity.AccessibleDescription = Nothing
        Me.PicGActivity.AccessibleName = Nothing
        resources.ApplyResources(Me.PicGActivity, "PicGActivity")
        Me.PicGActivity.BackgroundImage = Nothing
        Me.PicGActivity.Font = Nothing
        Me.PicGActivity.Image = My.Resources.Resources.Book2
        Me.PicGActivity.ImageLocation = Nothing
        Me.PicGActivity.Name = "PicGActivity"
        Me.PicGActivity.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicGActivity, resources.GetString("PicGActivity.ToolTip"))
        '
        'PicDActivity
        '
        Me.PicDActivity.AccessibleDescription = Nothing
        Me.PicDActivity.AccessibleName = Nothing
        resources.ApplyResources(Me.PicDActivity, "PicDActivity")
        Me.PicDActivity.BackgroundImage = Nothing
        Me.PicDActivity.Font = Nothing
        Me.PicDActivity.Image = My.Resources.Resources.Book1
        Me.PicDActivity.ImageLocation = Nothing
        Me.PicDActivity.Name = "PicDActivity"
        Me.PicDActivity.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicDActivity, resources.GetString("PicDActivity.ToolTip"))
        '
        'PicWizard
        '
        Me.PicWizard.AccessibleDescription = Nothing
        Me.PicWizard.AccessibleName = Nothing
        resources.ApplyResources(Me.PicWizard, "PicWizard")
        Me.PicWizard.BackgroundImage = Nothing
        Me.PicWizard.Font = Nothing
        Me.PicWizard.Image = My.Resources.Resources.Wizard
        Me.PicWizard.ImageLocation = Nothing
        Me.PicWizard.Name = "PicWizard"
        Me.PicWizard.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicWizard, resources.GetString("PicWizard.ToolTip"))
        '
        'PicSoftReport
        '
        Me.PicSoftReport.AccessibleDescription = Nothing
        Me.PicSoftReport.AccessibleName = Nothing
        resources.ApplyResources(Me.PicSoftReport, "PicSoftReport")
        Me.PicSoftReport.BackgroundImage = Nothing
        Me.PicSoftReport.Font = Nothing
        Me.PicSoftReport.Image = My.Resources.Resources.Policy
        Me.PicSoftReport.ImageLocation = Nothing
        Me.PicSoftReport.Name = "PicSoftReport"
        Me.PicSoftReport.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicSoftReport, resources.GetString("PicSoftReport.ToolTip"))
        '
        'PicRufus
        '
        Me.PicRufus.AccessibleDescription = Nothing
        Me.PicRufus.AccessibleName = Nothing
        resources.ApplyResources(Me.PicRufus, "PicRufus")
        Me.PicRufus.BackgroundImage = Nothing
        Me.PicRufus.Font = Nothing
        Me.PicRufus.Image = My.Resources.Resources.RobotHead
        Me.PicRufus.ImageLocation = Nothing
        Me.PicRufus.Name = "PicRufus"
        Me.PicRufus.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicRufus, resources.GetString("PicRufus.ToolTip"))
        '
        'PictureBox2
        '
        Me.PictureBox2.AccessibleDescription = Nothing
        Me.PictureBox2.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.BackgroundImage = Nothing
        Me.PictureBox2.Font = Nothing
        Me.PictureBox2.ImageLocation = Nothing
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, resources.GetString("PictureBox2.ToolTip"))
        '
        'WSCentral
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.PicTemp)
        Me.Controls.Add(Me.PicProcess)
        Me.Controls.Add(Me.PicWastes)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.CBNBMonth)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Lbl0C)
        Me.Controls.Add(Me.Lbl1C)
        Me.Controls.Add(Me.Lbl2C)
        Me.Controls.Add(Me.Lbl3C)
        Me.Controls.Add(Me.Lbl4C)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PicWizard)
        Me.Controls.Add(Me.PicGActivity)
        Me.Controls.Add(Me.PicDActivity)
        Me.Controls.Add(Me.PicRufus)
        Me.Controls.Add(Me.PicSoftReport)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WSCentral"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.CtxMenu.ResumeLayout(False)
        CType(Me.PicWastes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicTemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicProcess, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicGActivity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDActivity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicWizard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSoftReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicRufus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Nicon As System.Windows.Forms.NotifyIcon
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GActivityMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMRActivity As System.Windows.Forms.Timer
    Friend WithEvents WSOnlineMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Lbl0C As System.Windows.Forms.Label
    Friend WithEvents Lbl1C As System.Windows.Forms.Label
    Friend WithEvents Lbl2C As System.Windows.Forms.Label
    Friend WithEvents Lbl3C As System.Windows.Forms.Label
    Friend WithEvents Lbl4C As System.Windows.Forms.Label
    Friend WithEvents SleepMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HybernateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistrationMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WizardMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DActivityMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SoftReportMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcessMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FeedbackMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBNBMonth As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RTFacts As System.Windows.Forms.RichTextBox
    Friend WithEvents RTFacts1 As System.Windows.Forms.RichTextBox
    Friend WithEvents RTFacts2 As System.Windows.Forms.RichTextBox
    Friend WithEvents RTFacts3 As System.Windows.Forms.RichTextBox
    Friend WithEvents UpdateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TemperatureMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SleepMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HybernateMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DActivityMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GActivityMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoftReportMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WizardMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcessMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TemperatureMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WSOnlineMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RegistrationMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeedBackMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PicDActivity As System.Windows.Forms.PictureBox
    Friend WithEvents PicGActivity As System.Windows.Forms.PictureBox
    Friend WithEvents PicRufus As System.Windows.Forms.PictureBox
    Friend WithEvents PicWizard As System.Windows.Forms.PictureBox
    Friend WithEvents PicSoftReport As System.Windows.Forms.PictureBox
    Friend WithEvents PicProcess As System.Windows.Forms.PictureBox
    Friend WithEvents PicTemp As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents WastesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WastesMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PicWastes As System.Windows.Forms.PictureBox
    Friend WithEvents ReduceZennoTraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RTFactsN As System.Windows.Forms.RichTextBox
    Friend WithEvents RTFacts1N As System.Windows.Forms.RichTextBox
    Friend WithEvents RTFacts2N As System.Windows.Forms.RichTextBox
    Friend WithEvents RTFacts3N As System.Windows.Forms.RichTextBox
    Friend WithEvents ThinkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AIOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AIOptionsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

End Class
