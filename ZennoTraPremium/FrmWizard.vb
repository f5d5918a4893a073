Imports WSCore.Senses.Hardware_Detection
Imports WSCore.Brain.Memory
Imports System.Globalization
''' <summary>
''' Hardware wizard. On the first timer tick it probes the machine and fills the pages from the
''' probe or from PBWIZARD. It saves the choices to PBWIZARD and the totals and prices to CORTEX.
''' </summary>
Public Class FrmWizard

    Private NDiskDrives As Integer
    Private NVideoControllers As Integer
    Private NMonitors As Integer
    Private NProcessors As Integer
    Private IsDualcore As Boolean
    ''' <summary>
    ''' Six slots are declared, but only 0 to 4 are filled, reset and saved.
    ''' </summary>
    Private PBMonitors(5) As Integer
    ''' <summary>
    ''' Index of the widest monitor, or -1 when none has a width.
    ''' </summary>
    Private CPTMonitors As Integer
    ''' <summary>
    ''' A four-character year, or empty when no date was found.
    ''' </summary>
    Private ReleaseDate As String
    Private IsOnBattery As Boolean

    Private Sub FrmWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Lbl17P.Text = RM.GetString("FrmWizard_17P")
        Lbl21P.Text = RM.GetString("FrmWizard_19P")
        Lbl15LCD.Text = RM.GetString("FrmWizard_15LCD")
        Lbl17LCD.Text = RM.GetString("FrmWizard_17LCD")
        Lbl19LCD.Text = RM.GetString("FrmWizard_19LCD")
        Lbl22LCD.Text = RM.GetString("FrmWizard_22LCD")
        LblTalk.Text = RM.GetString("FrmWizard_Talk")

        Dim CultureList As CultureInfo() = CultureInfo.GetCultures(CultureTypes.AllCultures)
        For Each ci As CultureInfo In CultureList
            ' AllCultures includes neutral cultures and the invariant culture, which has an empty
            ' name. Both are skipped because RegionInfo needs a specific culture name.
            If Not ci.IsNeutralCulture() And ci.Name <> "" Then
                Dim listWin As RegionInfo = New RegionInfo(ci.Name)
                ' The combo box is Sorted, so its indexes follow the display text rather than this
                ' loop order.
                If CBCult1.Items.Contains(listWin.ISOCurrencySymbol & "-" & ci.NativeName) = False Then
                    CBCult1.Items.Add(New ItemdataST(listWin.ISOCurrencySymbol, listWin.ISOCurrencySymbol & "-" & ci.NativeName))
                End If


            End If

        Next

        'define default value
        Dim MyCultLocal As CultureInfo = CultureInfo.InstalledUICulture
        Dim listWinLocal As RegionInfo
        Dim ElemL As Integer
        If Not MyCultLocal.IsNeutralCulture() And MyCultLocal.Name <> "" Then
            listWinLocal = New RegionInfo(MyCultLocal.Name)
            ' Whether this finds the entry depends on ItemdataST's equality. With no match,
            ' SelectedIndex becomes -1 and nothing is selected.
            ElemL = CBCult1.Items.IndexOf(New ItemdataST(listWinLocal.ISOCurrencySymbol, listWinLocal.ISOCurrencySymbol & "-" & MyCultLocal.NativeName))
            CBCult1.SelectedIndex = ElemL
        End If

        Dim OleDbConn As New OleDb.OleDbConnection
        Dim OleDbCmd As OleDb.OleDbCommand
        Dim OleDbReader As OleDb.OleDbDataReader
        Dim SQL As String
        Dim MyCurrencyCodeIndex As Integer
        Dim NightPrice, DayPrice, SwitchDayToNight, SwitchNightToDay As Double
        Dim EnergyCostEnabled As Boolean

        MyCurrencyCodeIndex = -1
        SQL = "SELECT * FROM CORTEX"

        OleDbConn.ConnectionString = Access.ConnectionString()
        OleDbConn.Open()

        OleDbCmd = OleDbConn.CreateCommand
        OleDbCmd.CommandText = SQL
        OleDbReader = OleDbCmd.ExecuteReader

        If OleDbReader.HasRows Then
            ' Every row is applied in turn, so the last row read wins.
            Do While OleDbReader.Read

                'EnergyCostEnabled
                EnergyCostEnabled = OleDbReader.Item("EnergyCostEnabled")
                ' A NULL index leaves -1, so the locale default stays selected.
                If Not IsDBNull(OleDbReader.Item("CurrencyCodeIndex")) Then MyCurrencyCodeIndex = OleDbReader.Item("CurrencyCodeIndex")
                ' 0.01 is also the Minimum of both price controls. A stored price below it, or an
                ' hour outside 0 to 23, makes the Value assignment throw.
                If Not IsDBNull(OleDbReader.Item("DayPrice")) Then DayPrice = OleDbReader.Item("DayPrice") Else DayPrice = 0.01
                If Not IsDBNull(OleDbReader.Item("NightPrice")) Then NightPrice = OleDbReader.Item("NightPrice") Else NightPrice = 0.01
                If Not IsDBNull(OleDbReader.Item("SwitchDayToNight")) Then SwitchDayToNight = OleDbReader.Item("SwitchDayToNight") Else SwitchDayToNight = 0
                If Not IsDBNull(OleDbReader.Item("SwitchNightToDay")) Then SwitchNightToDay = OleDbReader.Item("SwitchNightToDay") Else SwitchNightToDay = 0

                CheckBoxPRICENOTSET.Checked = EnergyCostEnabled
                NUDDayPrice.Value = DayPrice
                NUDNightPrice.Value = NightPrice
                ' CInt rounds the stored hour to a whole number.
                NUDDayToNight.Value = CInt(SwitchDayToNight)
                NUDNightToDay.Value = CInt(SwitchNightToDay)
                ' The stored CurrencyCodeIndex is a position in the sorted list and overrides the
                ' locale default. It only maps back to the same currency while the list comes out
                ' in the same order.
                If MyCurrencyCodeIndex > -1 Then CBCult1.SelectedIndex = MyCurrencyCodeIndex
            Loop
        End If

        OleDbCmd.Dispose()
        OleDbConn.Close()
    End Sub

    ''' <summary>
    ''' Turns the page choices into wattage totals shown in LBLT1, LBLT2, LBLT3 and LBLT.
    ''' </summary>
    Private Sub Calc_Energy()

        Dim ECran, EDisque, E_GC, Eneed As Double
        ECran = 0.0
        E_GC = 0.0
        EDisque = 0.0
        Eneed = 0.0
        If RB0.Checked Then ECran = 75.0
        If RB1.Checked Then ECran = 100.0
        If RB2.Checked Then ECran = 150.0
        If RB3.Checked Then ECran = 250.0
        If RB4.Checked Then ECran = 20.0
        ' Repositione runs first so that an unchecked row counts as 0 and a checked one as at
        ' least 1.
        Repositione()
        ' Weighted sum of the six counts. For example, ND1 = 1 and ND3 = 2 give 80 + 2 × 20 = 120.
        E_GC = ND1.Value * 80 + ND2.Value * 120 + ND3.Value * 20 + ND4.Value * 25 + ND5.Value * 30 + ND6.Value * 40
        EDisque = NDHD.Value * 10
        Eneed = NDGC.Value * 40
        ' These labels keep the numbers as text. Double-to-String here and CDbl in the callers
        ' both use the current culture, so the values round-trip.
        LBLT1.Text = ECran
        LBLT2.Text = E_GC
        LBLT3.Text = EDisque + Eneed
        ' Example: RB1 (100) with ND1 = 1 (80), NDHD = 1 (10) and NDGC = 0 gives 190.
        LBLT.Text = ECran + E_GC + EDisque + Eneed

    End Sub

    ''' <summary>
    ''' Writes the totals, the prices and the tariff hours to CORTEX.
    ''' </summary>
    Private Sub Save_Consumption(ByVal Consumption As Double, ByVal Comsumption_Ecran As Double)
        Dim OleDbConn As New OleDb.OleDbConnection
        Dim OleDbCmd As OleDb.OleDbCommand
        Dim SQL As String
        Dim MyCurrencyCodeIndex As Integer
        Dim NightPrice, DayPrice, SwitchDayToNight, SwitchNightToDay As Double
        Dim EnergyCostEnabled As Boolean

        EnergyCostEnabled = CheckBoxPRICENOTSET.Checked
        ' The list position is stored, not the currency code, so it depends on the list order.
        MyCurrencyCodeIndex = CBCult1.SelectedIndex

        DayPrice = NUDDayPrice.Value
        NightPrice = NUDNightPrice.Value
        SwitchDayToNight = NUDDayToNight.Value
        SwitchNightToDay = NUDNightToDay.Value


        ' There is no WHERE clause, so every row of CORTEX receives these values.
        SQL = "UPDATE CORTEX SET CORTEX.conso = ?,CORTEX.EnergyCostEnabled=?"
        SQL &= ",CORTEX.CurrencyCodeIndex=?"
        SQL &= ",CORTEX.DayPrice=?"
        SQL &= ",CORTEX.NightPrice=?"
        SQL &= ",CORTEX.SwitchDayToNight=?"
        SQL &= ",CORTEX.SwitchNightToDay=?"

        SQL &= ",CORTEX.ConsoEcran=?"

        OleDbConn.ConnectionString = Access.ConnectionString()
        OleDbConn.Open()
        OleDbCmd = OleDbConn.CreateCommand
        OleDbCmd.CommandText = SQL
        ' Parameters are bound by position, not by name, so these calls must stay in the same
        ' order as the ? marks in SQL.
        OleDbCmd.Parameters.AddWithValue("@conso", Consumption)
        OleDbCmd.Parameters.AddWithValue("@EnergyCostEnabled", EnergyCostEnabled)
        OleDbCmd.Parameters.AddWithValue("@CurrencyCodeIndex", MyCurrencyCodeIndex)
        OleDbCmd.Parameters.AddWithValue("@DayPrice", DayPrice)
        OleDbCmd.Parameters.AddWithValue("@NightPrice", NightPrice)
        OleDbCmd.Parameters.AddWithValue("@SwitchDayToNight", SwitchDayToNight)
        OleDbCmd.Parameters.AddWithValue("@SwitchNightToDay", SwitchNightToDay)
        OleDbCmd.Parameters.AddWithValue("@ConsoEcran", Comsumption_Ecran)
        OleDbCmd.ExecuteNonQuery()
        OleDbCmd.Dispose()
        OleDbConn.Close()

    End Sub


    ''' <summary>
    ''' Keeps each CHKn and NDn pair consistent: checked means a count of at least 1, unchecked
    ''' means 0. Setting a value raises ValueChanged and re-enters this method, which then finds
    ''' nothing left to change.
    ''' </summary>
    Private Sub Repositione()
        If (CHK1.Checked = True And ND1.Value = 0) Then ND1.Value = 1
        If (CHK1.Checked = False And ND1.Value > 0) Then ND1.Value = 0

        If (CHK2.Checked = True And ND2.Value = 0) Then ND2.Value = 1
        If (CHK2.Checked = False And ND2.Value > 0) Then ND2.Value = 0

        If (CHK3.Checked = True And ND3.Value = 0) Then ND3.Value = 1
        If (CHK3.Checked = False And ND3.Value > 0) Then ND3.Value = 0

        If (CHK4.Checked = True And ND4.Value = 0) Then ND4.Value = 1
        If (CHK4.Checked = False And ND4.Value > 0) Then ND4.Value = 0

        If (CHK5.Checked = True And ND5.Value = 0) Then ND5.Value = 1
        If (CHK5.Checked = False And ND5.Value > 0) Then ND5.Value = 0

        If (CHK6.Checked = True And ND6.Value = 0) Then ND6.Value = 1
        If (CHK6.Checked = False And ND6.Value > 0) Then ND6.Value = 0
    End Sub

    Private Sub TabControl1_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl1.Selected
        Calc_Energy()
    End Sub

    Private Sub CHK1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHK1.CheckedChanged, CHK2.CheckedChanged, CHK3.CheckedChanged, CHK4.CheckedChanged, CHK5.CheckedChanged, CHK6.CheckedChanged
        Repositione()
    End Sub

    ''' <summary>
    ''' Raising a count on an unchecked row is undone at once, so the box must be ticked first.
    ''' </summary>
    Private Sub ND1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ND1.ValueChanged, ND2.ValueChanged, ND3.ValueChanged, ND4.ValueChanged, ND5.ValueChanged, ND6.ValueChanged
        Repositione()
    End Sub

    ''' <summary>
    ''' Parses the probe XML, lists what it finds in RT1, and sets the counters used by
    ''' Fill_Controls and Save_Probe.
    ''' </summary>
    Private Sub ProbeV2(ByVal MyXML As String)
        Dim Node As Xml.XmlNode
        Dim NodeList As Xml.XmlNodeList
        Dim XMLDoc As New Xml.XmlDocument
        Dim MyCount As Integer
        Dim Monitorstr As String = ""
        Dim LinkStr As String = ""

        MyCount = 0
        RT1.Text = ""
        ' With no resolver, the document cannot load external resources.
        XMLDoc.XmlResolver = Nothing
        XMLDoc.LoadXml(MyXML)

        NodeList = XMLDoc.GetElementsByTagName("DiskDrive")
        MyCount = 0
        LinkStr = ""
        For Each Node In NodeList
            If Not Node.Item("MediaType") Is Nothing Then
                ' Case-insensitive match on the media type. Drives with any other type, or with
                ' none, are skipped and not numbered.
                If Node.Item("MediaType").InnerText.ToUpper.Contains("Hard disk".ToUpper) Or Node.Item("MediaType").InnerText.ToUpper.Contains("Harddisk".ToUpper) Then

                    MyCount = MyCount + 1
                Else
                    Continue For
                End If
            Else
                Continue For
            End If
            If Not Node.Item("Caption") Is Nothing Then LinkStr = LinkStr & "" & RM.GetString("FrmWizard_HD") & " " & MyCount & ": " & Node.Item("Caption").InnerText & vbCrLf
            If Not Node.Item("InterfaceType") Is Nothing Then LinkStr = LinkStr & "" & RM.GetString("FrmWizard_TypeHD") & " " & Node.Item("InterfaceType").InnerText & vbCrLf
            ' Size is divided by 10^9 and rounded by CInt, so 500107862016 gives 500 GB.
            If Not Node.Item("Size") Is Nothing Then LinkStr = LinkStr & "" & RM.GetString("FrmWizard_SizeHD") & " " & CInt(CDbl(Node.Item("Size").InnerText) / 1000000000) & " GB" & vbCrLf

        Next
        RT1.Text &= RM.GetString("FrmWizard_Harddrive") & " " & MyCount & vbCrLf
        RT1.Text &= LinkStr & vbCrLf
        NDiskDrives = MyCount

        NodeList = XMLDoc.GetElementsByTagName("VideoController")
        MyCount = 0
        LinkStr = ""
        For Each Node In NodeList
            If Not Node.Item("Availability") Is Nothing Then
                ' Only an Availability of 3, or 13 and above, counts. Other values and a missing
                ' element skip the entry without numbering it, and a non-numeric value makes CInt
                ' throw.
                If CInt(Node.Item("Availability").InnerText) = 3 Or CInt(Node.Item("Availability").InnerText) >= 13 Then

                    MyCount = MyCount + 1
                Else
                    Continue For
                End If
            Else
                Continue For
            End If
            If Not Node.Item("Name") Is Nothing Then LinkStr = LinkStr & "" & RM.GetString("FrmWizard_Card") & " " & MyCount & ": " & Node.Item("Name").InnerText & vbCrLf
        Next
        RT1.Text &= RM.GetString("FrmWizard_GraphicCards") & " " & MyCount & vbCrLf
        RT1.Text &= LinkStr & vbCrLf
        NVideoControllers = MyCount

        NodeList = XMLDoc.GetElementsByTagName("Monitor")
        MyCount = 0
        LinkStr = ""
        For Each Node In NodeList
            If Not Node.Item("Availability") Is Nothing Then
                If CInt(Node.Item("Availability").InnerText) = 3 Or CInt(Node.Item("Availability").InnerText) >= 13 Then

                    MyCount = MyCount + 1
                Else
                    Continue For
                End If
            Else
                Continue For
            End If
            If Not Node.Item("Name") Is Nothing Then LinkStr = LinkStr & "" & RM.GetString("FrmWizard_Monitor") & " " & MyCount & ": " & Node.Item("Name").InnerText & vbCrLf
            If Not Node.Item("ScreenWidth") Is Nothing Then
                ' Only the first five monitors keep a width, matching slots 0 to 4 and the
                ' PBMonitors0 to PBMonitors4 columns.
                If MyCount <= 5 Then
                    PBMonitors(MyCount - 1) = CInt(Node.Item("ScreenWidth").InnerText)
                End If

            End If
        Next
        RT1.Text &= RM.GetString("FrmWizard_MonitorDetected") & " " & MyCount & vbCrLf
        RT1.Text &= LinkStr & vbCrLf
        NMonitors = MyCount

        NodeList = XMLDoc.GetElementsByTagName("Processor")
        MyCount = 0
        LinkStr = ""
        For Each Node In NodeList
            If Not Node.Item("Name") Is Nothing Then
                MyCount = MyCount + 1
                LinkStr = LinkStr & "" & RM.GetString("FrmWizard_Processor") & " " & MyCount & ": " & Node.Item("Name").InnerText & vbCrLf

            End If
            If Not Node.Item("Caption") Is Nothing Then LinkStr = LinkStr & "" & RM.GetString("FrmWizard_Model") & " " & Node.Item("Caption").InnerText & vbCrLf
            If Not Node.Item("NumberOfCores") Is Nothing Then
                If CInt(Node.Item("NumberOfCores").InnerText) > 1 Then
                    ' Set for any processor with more than one core, and never cleared here.
                    IsDualcore = True
                    LinkStr = LinkStr & RM.GetString("FrmWizard_Dualcore") & " " & vbCrLf
                End If
            End If
            If Not Node.Item("ReleaseDate") Is Nothing Then
                ' The first four characters are taken as the year, so "2009..." gives "2009".
                ' Fill_Controls later converts this with CInt.
                ReleaseDate = Strings.Left(Node.Item("ReleaseDate").InnerText, 4)
                LinkStr = LinkStr & "" & RM.GetString("FrmWizard_Release") & " " & ReleaseDate & vbCrLf
            End If
        Next
        RT1.Text &= RM.GetString("FrmWizard_ProcessorDetected") & " " & MyCount & vbCrLf
        RT1.Text &= LinkStr & vbCrLf
        NProcessors = MyCount

        NodeList = XMLDoc.GetElementsByTagName("Battery")
        MyCount = 0
        LinkStr = ""
        For Each Node In NodeList
            If Not Node.Item("Caption") Is Nothing Then
                MyCount = MyCount + 1
                LinkStr = LinkStr & "" & RM.GetString("FrmWizard_Battery") & " " & MyCount & ": " & Node.Item("Caption").InnerText & vbCrLf
            End If
        Next
        ' IsOnBattery means at least one Battery node has a Caption.
        If MyCount <> 0 Then
            RT1.Text &= RM.GetString("FrmWizard_BatteryDetected") & " " & MyCount & vbCrLf
            IsOnBattery = True
        Else
            RT1.Text &= RM.GetString("FrmWizard_NoBatteryDetected") & " " & MyCount & vbCrLf
            IsOnBattery = False
        End If
        RT1.Text &= LinkStr & vbCrLf

        NodeList = XMLDoc.GetElementsByTagName("BiosDetail")
        MyCount = 0
        LinkStr = ""
        For Each Node In NodeList
            If Not Node.Item("ReleaseDate") Is Nothing Then
                ' The BIOS date is read after the processor date and overwrites it, so the last
                ' BiosDetail with a ReleaseDate is what Fill_Controls and Save_Probe see.
                ReleaseDate = Strings.Left(Node.Item("ReleaseDate").InnerText, 4)
                LinkStr = LinkStr & "" & RM.GetString("FrmWizard_BIOS") & " " & ReleaseDate & vbCrLf
            End If
        Next
        RT1.Text &= LinkStr & vbCrLf

    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim OleDbConn As New OleDb.OleDbConnection
        Dim i As Integer
        Dim SQL As String
        Dim Probe1 As New Probe
        Dim XMLStr As String
        Dim OleDbCmd As OleDb.OleDbCommand
        Dim OleDbReader As OleDb.OleDbDataReader
        ' The timer is stopped first so the probe and the database work run once, about a second
        ' after the form loads. The tabs stay disabled until the end of this handler.
        Timer1.Enabled = False
        TabControl1.Enabled = False

        Probe1.Init()

        XMLStr = Probe1.ToXML
        ' The counters are cleared before either path runs; ProbeV2 sets IsDualcore but never
        ' clears it.
        NDiskDrives = 0
        NVideoControllers = 0
        NMonitors = 0
        NProcessors = 0
        IsDualcore = False
        IsOnBattery = False
        ReleaseDate = ""
        For i = 0 To 4
            PBMonitors(i) = 0
        Next
        CPTMonitors = 0
        ' Hardware_Changed is consumed here. When it is set, the controls are rebuilt from the
        ' fresh probe. Otherwise ProbeV2 still runs to fill RT1, but the counts it found are then
        ' replaced by the stored PBWIZARD values.
        If Hardware_Changed Then
            Hardware_Changed = False
            ProbeV2(XMLStr)
            Fill_Controls()
        Else


            ProbeV2(XMLStr)
            SQL = "SELECT * FROM PBWIZARD"
            OleDbConn.ConnectionString = Access.ConnectionString()
            OleDbConn.Open()
            OleDbCmd = OleDbConn.CreateCommand
            OleDbCmd.CommandText = SQL
            OleDbReader = OleDbCmd.ExecuteReader
            If OleDbReader.HasRows Then
                Do While OleDbReader.Read

                    'ON BDD
                    NDiskDrives = OleDbReader.Item("NDiskDrives")
                    NVideoControllers = OleDbReader.Item("NVideoControllers")
                    NMonitors = OleDbReader.Item("NMonitors")
                    NProcessors = OleDbReader.Item("NProcessors")
                    IsDualcore = OleDbReader.Item("IsDualcore")
                    IsOnBattery = OleDbReader.Item("IsOnBattery")
                    ' A NULL ReleaseDate reads back as "2004".
                    ReleaseDate = "2004"
                    If Not IsDBNull(OleDbReader.Item("ReleaseDate")) Then ReleaseDate = CStr(OleDbReader.Item("ReleaseDate"))

                    For i = 0 To 4
                        PBMonitors(i) = OleDbReader.Item("PBMonitors" & i)
                    Next
                Loop
            End If

            OleDbReader.Close()
            OleDbCmd.Dispose()
            OleDbConn.Close()

            Load_controls()


        End If
        LblTalk.Text = RM.GetString("FrmWizard_Talk2")
        ' Calc_Energy must run before the saves, which read the totals back from LBLT and LBLT2.
        Calc_Energy()
        Save_Probe()

        ' LBLT2 holds the ND1 to ND6 sum, and that sum is what ConsoEcran receives.
        Save_Consumption(CDbl(LBLT.Text), CDbl(LBLT2.Text))

        PicWait.Visible = False
        TabControl1.Enabled = True
    End Sub

    ''' <summary>
    ''' Restores the page choices from PBWIZARD, or from the probe when the table is empty.
    ''' </summary>
    Private Sub Load_controls()
        Dim Found As Boolean
        Dim SQL As String
        Dim OleDbCmd As OleDb.OleDbCommand
        Dim OleDbReader As OleDb.OleDbDataReader
        Dim OleDbConn As New OleDb.OleDbConnection
        Found = False
        'On verifie que le pbwizard est sauvegarder, sinon on recharge la requete
        'de la bdd
        SQL = "SELECT * FROM PBWIZARD"
        OleDbConn.ConnectionString = Access.ConnectionString()
        OleDbConn.Open()
        OleDbCmd = OleDbConn.CreateCommand
        OleDbCmd.CommandText = SQL
        OleDbReader = OleDbCmd.ExecuteReader
        If OleDbReader.HasRows Then
            Do While OleDbReader.Read

                Select Case CByte(OleDbReader.Item("RB"))
                    Case 0 : RB0.Checked = True
                    Case 1 : RB1.Checked = True
                    Case 2 : RB2.Checked = True
                    Case 3 : RB3.Checked = True
                    Case 4 : RB4.Checked = True
                End Select
                ' Boxes are set before their counts on purpose. Each CheckedChanged runs
                ' Repositione, so a count loaded while its box was still unchecked would be forced
                ' back to 0. A stored 0 under a checked box ends up as 1.
                CHK1.Checked = OleDbReader.Item("CHK1")
                CHK2.Checked = OleDbReader.Item("CHK2")
                CHK3.Checked = OleDbReader.Item("CHK3")
                CHK4.Checked = OleDbReader.Item("CHK4")
                CHK5.Checked = OleDbReader.Item("CHK5")
                CHK6.Checked = OleDbReader.Item("CHK6")
                ' Stored counts must lie within 0 to 5, the Maximum of these controls, or the
                ' assignment throws.
                ND1.Value = CInt(OleDbReader.Item("ND1"))
                ND2.Value = CInt(OleDbReader.Item("ND2"))
                ND3.Value = CInt(OleDbReader.Item("ND3"))
                ND4.Value = CInt(OleDbReader.Item("ND4"))
                ND5.Value = CInt(OleDbReader.Item("ND5"))
                ND6.Value = CInt(OleDbReader.Item("ND6"))
                NDHD.Value = CInt(OleDbReader.Item("NDHD"))
                NDGC.Value = CInt(OleDbReader.Item("NDGC"))
            Loop
        Else
            'Load from probe
            Fill_Controls()
        End If
        OleDbReader.Close()
        OleDbCmd.Dispose()
        OleDbConn.Close()

        Calc_Energy()
    End Sub

    ''' <summary>
    ''' Writes the counters and page choices to PBWIZARD, updating when any row exists and inserting
    ''' otherwise.
    ''' </summary>
    Private Sub Save_Probe()
        Dim i As Integer
        Dim Found As Boolean
        Dim SQL As String
        Dim OleDbCmd As OleDb.OleDbCommand
        Dim OleDbReader As OleDb.OleDbDataReader
        Dim OleDbConn As New OleDb.OleDbConnection
        Dim Values As New List(Of Object)
        Found = False
        'On verifie que le pbwizard est sauvegarder, sinon on recharge la requete
        'de la bdd
        SQL = "SELECT * FROM PBWIZARD"
        OleDbConn.ConnectionString = Access.ConnectionString()
        OleDbConn.Open()
        OleDbCmd = OleDbConn.CreateCommand
        OleDbCmd.CommandText = SQL
        OleDbReader = OleDbCmd.ExecuteReader
        If OleDbReader.HasRows Then
            'Update
            Found = True
        End If
        OleDbReader.Close()
        OleDbCmd.Dispose()
        ' Only the presence of a row is checked. When rows exist, the UPDATE below has no WHERE
        ' clause and rewrites all of them.
        If Found Then
            'UPDATE
            SQL = "UPDATE PBWIZARD SET "
            ' Each ? added to SQL must be paired with a Values.Add at the same point, because
            ' OleDb binds parameters by position. Values written inline, such as RB, the CHK
            ' flags, the 0 counts and the '2009' date, take no entry.
            SQL &= "NDiskDrives = ?,"
            Values.Add(NDiskDrives)
            SQL &= "NVideoControllers = ?,"
            Values.Add(NVideoControllers)
            SQL &= "NMonitors = ?,"
            Values.Add(NMonitors)
            SQL &= "NProcessors = ?,"
            Values.Add(NProcessors)
            SQL &= "IsDualcore = ?,"
            Values.Add(IsDualcore)
            ' An empty date is stored as the literal '2009'.
            If ReleaseDate <> "" Then
                SQL &= "ReleaseDate = ?,"
                Values.Add(ReleaseDate)
            Else
                SQL &= "ReleaseDate = '" & "2009" & "',"
            End If
            For i = 0 To 4
                SQL &= "PBMonitors" & i & " = ?,"
                Values.Add(PBMonitors(i))
            Next
            SQL &= "IsOnBattery = ?,"
            Values.Add(IsOnBattery)
            If RB0.Checked Then SQL &= "RB = " & 0 & ","
            If RB1.Checked Then SQL &= "RB = " & 1 & ","
            If RB2.Checked Then SQL &= "RB = " & 2 & ","
            If RB3.Checked Then SQL &= "RB = " & 3 & ","
            If RB4.Checked Then SQL &= "RB = " & 4 & ","
            If CHK1.Checked Then
                SQL &= "CHK1 = true,"
                SQL &= "ND1 = ?,"
                Values.Add(ND1.Value)
            Else
                SQL &= "CHK1 = false,"
                SQL &= "ND1 = " & 0 & ","
            End If
            If CHK2.Checked Then
                SQL &= "CHK2 = true,"
                SQL &= "ND2 = ?,"
                Values.Add(ND2.Value)
            Else
                SQL &= "CHK2 = false,"
                SQL &= "ND2 = " & 0 & ","
            End If
            If CHK3.Checked Then
                SQL &= "CHK3 = true,"
                SQL &= "ND3 = ?,"
                Values.Add(ND3.Value)
            Else
                SQL &= "CHK3 = false,"
                SQL &= "ND3 = " & 0 & ","
            End If
            If CHK4.Checked Then
                SQL &= "CHK4 = true,"
                SQL &= "ND4 = ?,"
                Values.Add(ND4.Value)
            Else
                SQL &= "CHK4 = false,"
                SQL &= "ND4 = " & 0 & ","
            End If
            If CHK5.Checked Then
                SQL &= "CHK5 = true,"
                SQL &= "ND5 = ?,"
                Values.Add(ND5.Value)
            Else
                SQL &= "CHK5 = false,"
                SQL &= "ND5 = " & 0 & ","
            End If
            If CHK6.Checked Then
                SQL &= "CHK6 = true,"
                SQL &= "ND6 = ?,"
                Values.Add(ND6.Value)
            Else
                SQL &= "CHK6 = false,"
                SQL &= "ND6 = " & 0 & ","
            End If
            SQL &= "NDHD = ?,"
            Values.Add(NDHD.Value)
            ' This is the last assignment, so it has no trailing comma.
            SQL &= "NDGC = ?"
            Values.Add(NDGC.Value)
        Else
            'INSERT
            SQL = "INSERT INTO PBWIZARD( NDiskDrives, NVideoControllers, NMonitors, NProcessors, IsDualcore, ReleaseDate,"
            For i = 0 To 4
                SQL &= "PBMonitors" & i & ", "
            Next
            SQL &= "IsOnBattery,"
            SQL &= "RB,"
            SQL &= "CHK1, ND1,"
            SQL &= "CHK2, ND2,"
            SQL &= "CHK3, ND3,"
            SQL &= "CHK4, ND4,"
            SQL &= "CHK5, ND5,"
            SQL &= "CHK6, ND6,"
            SQL &= "NDHD,"
            SQL &= "NDGC)"

            SQL &= " VALUES (?,?, ?, ?, ?,"
            Values.Add(NDiskDrives)
            Values.Add(NVideoControllers)
            Values.Add(NMonitors)
            Values.Add(NProcessors)
            Values.Add(IsDualcore)
            If ReleaseDate <> "" Then
                SQL &= " ?,"
                Values.Add(ReleaseDate)
            Else
                SQL &= " '" & "2009" & "',"
            End If
            For i = 0 To 4
                SQL &= " ?,"
                Values.Add(PBMonitors(i))
            Next
            SQL &= " ?,"
            Values.Add(IsOnBattery)
            If RB0.Checked Then SQL &= "" & 0 & ","
            If RB1.Checked Then SQL &= "" & 1 & ","
            If RB2.Checked Then SQL &= "" & 2 & ","
            If RB3.Checked Then SQL &= "" & 3 & ","
            If RB4.Checked Then SQL &= "" & 4 & ","
            If CHK1.Checked Then
                SQL &= "true,"
                SQL &= "?,"
                Values.Add(ND1.Value)
            Else
                SQL &= "false,"
                SQL &= "" & 0 & ","
            End If

            If CHK2.Checked Then
                SQL &= "true,"
                SQL &= "?,"
                Values.Add(ND2.Value)
            Else
                SQL &= "false,"
                SQL &= "" & 0 & ","
            End If

            If CHK3.Checked Then
                SQL &= "true,"
                SQL &= "?,"
                Values.Add(ND3.Value)
            Else
                SQL &= "false,"
                SQL &= "" & 0 & ","
            End If

            If CHK4.Checked Then
                SQL &= "true,"
                SQL &= "?,"
                Values.Add(ND4.Value)
            Else
                SQL &= "false,"
                SQL &= "" & 0 & ","
            End If

            If CHK5.Checked Then
                SQL &= "true,"
                SQL &= "?,"
                Values.Add(ND5.Value)
            Else
                SQL &= "false,"
                SQL &= "" & 0 & ","
            End If

            If CHK6.Checked Then
                SQL &= "true,"
                SQL &= "?,"
                Values.Add(ND6.Value)
            Else
                SQL &= "false,"
                SQL &= "" & 0 & ","
            End If

            SQL &= "?,"
            Values.Add(NDHD.Value)
            SQL &= "?)"
            Values.Add(NDGC.Value)

        End If

        OleDbCmd = OleDbConn.CreateCommand
        OleDbCmd.CommandText = SQL
        ' OleDb ignores the @p names; only the order of Values matters.
        For i = 0 To Values.Count - 1
            OleDbCmd.Parameters.AddWithValue("@p" & i, Values(i))
        Next
        OleDbCmd.ExecuteNonQuery()
        OleDbCmd.Dispose()

        OleDbConn.Close()
    End Sub

    ''' <summary>
    ''' Derives default page choices from the probe counters.
    ''' </summary>
    Private Sub Fill_Controls()
        Dim i As Integer
        Dim MB As Integer
        Dim MBI As Integer
        'tab3
        If IsOnBattery Then
            RB4.Checked = True
        ElseIf NProcessors > 1 Or NMonitors > 1 Then
            RB3.Checked = True
        ElseIf IsDualcore Or NVideoControllers > 1 Then
            RB2.Checked = True
        ElseIf ReleaseDate <> "" AndAlso CInt(ReleaseDate) > 2000 AndAlso CInt(ReleaseDate) < 2011 Then
            If CInt(ReleaseDate) <= 2005 Then
                RB0.Checked = True
            Else
                RB1.Checked = True
            End If
        Else
            RB1.Checked = True
        End If

        'TAB4
        If NDiskDrives > 1 Then NDHD.Value = NDiskDrives - 1

        'TAB5
        MB = 0
        ' CPTMonitors ends as the index of the widest monitor, the first one on a tie, or -1 when
        ' no width above 0 was recorded.
        CPTMonitors = -1
        For i = 0 To NMonitors - 1
            If PBMonitors(i) > MB Then
                MB = PBMonitors(i)
                CPTMonitors = i
            End If
        Next

        ' Only the box is ticked for the widest monitor; Repositione then raises its count to 1
        ' through CheckedChanged.
        If CPTMonitors <> -1 Then
            If MB >= 1680 Then
                CHK6.Checked = True
            ElseIf MB > 1280 Then
                CHK5.Checked = True
            ElseIf MB > 1024 Then
                CHK4.Checked = True
            Else
                CHK3.Checked = True
            End If
        End If
        MBI = -1
        If NMonitors > 1 Then
            ' Every monitor except the widest is placed in the same width brackets and adds to
            ' that bracket's count: ticking an unticked box already makes it 1.
            For i = 0 To NMonitors - 1
                If i <> CPTMonitors Then
                    If PBMonitors(i) >= 1680 Then
                        If CHK6.Checked Then ND6.Value += 1 Else CHK6.Checked = True
                    ElseIf PBMonitors(i) > 1280 Then
                        If CHK5.Checked Then ND5.Value += 1 Else CHK5.Checked = True
                    ElseIf PBMonitors(i) > 1024 Then
                        If CHK4.Checked Then ND4.Value += 1 Else CHK4.Checked = True
                    Else
                        If CHK3.Checked Then ND3.Value += 1 Else CHK3.Checked = True
                    End If
                End If
            Next
        End If

        'Tab6Can
        If NVideoControllers > 1 Then NDGC.Value = NVideoControllers - 1

    End Sub


    Private Sub CBTClose_ClickButtonArea(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CBTClose.ClickButtonArea
        ' Totals are recomputed before saving, because both saves read them from the labels.
        Calc_Energy()
        Save_Consumption(CDbl(LBLT.Text), CDbl(LBLT2.Text))
        Save_Probe()

        Calcul_Facts_Premium(0)

        BackFromWizard = True
        Me.Close()


    End Sub

    Private Sub CBDefault_ClickButtonArea(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CBDefault.ClickButtonArea

        Dim Probe1 As New Probe
        Dim XMLStr As String

        ' Resets the pages to a baseline of RB2, all rows off and all counts 0, then re-probes.
        ' Nothing is written to the database here.
        RB2.Checked = True
        CHK1.Checked = False
        CHK2.Checked = False
        CHK3.Checked = False
        CHK4.Checked = False
        CHK5.Checked = False
        CHK6.Checked = False
        ND1.Value = 0
        ND2.Value = 0
        ND3.Value = 0
        ND4.Value = 0
        ND5.Value = 0
        ND6.Value = 0
        NDHD.Value = 0
        NDGC.Value = 0

        Probe1.Init()


        XMLStr = Probe1.ToXML

        ProbeV2(XMLStr)
        Fill_Controls()

    End Sub

    Private Sub NUDDayPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NUDDayPrice.KeyPress, NUDNightPrice.KeyPress
        ' This event processes a key press.
        If (e.KeyChar = ",") Then
            ' A typed comma is swallowed, and a period is sent to the focused control in its
            ' place.
            e.Handled = True
            SendKeys.Send(".")
        End If
    End Sub
End Class
