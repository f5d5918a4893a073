' Stand-in for System.Management (WMI): the WMI classes the program queries, answered from this Linux machine (/sys, /proc, the X screen).
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports Props = System.Collections.Generic.Dictionary(Of String, Object)

Namespace Global.System.Management

    Friend Module Win32Classes

        ' The instances of a class; MSAcpi classes live in root\WMI, Win32 classes in root\cimv2.
        Friend Function Instances(ByVal scope As String, ByVal className As String) As List(Of ManagementObject)
            Dim found As List(Of Props)
            ' Any scope not ending in root\WMI is answered as root\cimv2, so an unknown namespace
            ' gives no error here, whereas WMI throws a ManagementException for it.
            Dim inWmi As Boolean = scope.TrimEnd("\"c).EndsWith("root\WMI", StringComparison.OrdinalIgnoreCase)
            Select Case If(inWmi, "wmi:", "") & className.ToLowerInvariant()
                Case "win32_computersystemproduct" : found = ComputerSystemProduct()
                Case "win32_diskdrive" : found = DiskDrives()
                Case "win32_videocontroller" : found = VideoControllers()
                Case "win32_desktopmonitor" : found = Monitors()
                Case "win32_baseboard" : found = BaseBoards()
                Case "win32_bios" : found = Bios()
                Case "win32_processor" : found = Processors()
                Case "win32_battery" : found = Batteries()
                Case "wmi:msacpi_thermalzonetemperature" : found = ThermalZones()
                Case Else : Throw New ManagementException("Invalid class")
            End Select
            ' Each instance holds only the properties set below; asking for any other property of
            ' the real WMI class, which WMI would answer with a value or null, throws
            ' ManagementException in this stub.
            Return found.ConvertAll(Function(p) New ManagementObject(p))
        End Function

        ' The trimmed text of a file; Nothing where the machine has no such file, or it is empty or unreadable.
        Private Function ReadText(ByVal path As String) As String
            Try
                Dim text As String = File.ReadAllText(path).Trim()
                If text <> "" Then Return text
            Catch ex As IOException
            Catch ex As UnauthorizedAccessException
            End Try
            Return Nothing
        End Function

        Private Function Dmi(ByVal name As String) As String
            Return ReadText("/sys/class/dmi/id/" & name)
        End Function

        Private Function Entries(ByVal folder As String, Optional ByVal pattern As String = "*") As String()
            If Not Directory.Exists(folder) Then Return New String() {}
            Dim found() As String = Directory.GetDirectories(folder, pattern)
            Array.Sort(found, StringComparer.Ordinal)
            Return found
        End Function

        ' The machine itself, whose numbers the firmware's DMI table holds (the UUID is readable by root only).
        Private Function ComputerSystemProduct() As List(Of Props)
            ' The kernel lets only root read product_serial and product_uuid, so for other users
            ' IdentifyingNumber and UUID are Nothing, whereas WMI gives them to any user.
            Return New List(Of Props) From {New Props From {{"IdentifyingNumber", Dmi("product_serial")},
                {"SKUNumber", Dmi("product_sku")}, {"UUID", Dmi("product_uuid")?.ToUpperInvariant()}}}
        End Function

        ' Each block device with hardware behind it (not loop, zram, device-mapper), CD drives excepted.
        Private Function DiskDrives() As List(Of Props)
            Dim found As New List(Of Props)
            For Each dir As String In Entries("/sys/block")
                If Not Directory.Exists(dir & "/device") OrElse ReadText(dir & "/device/type") = "5" Then Continue For
                Dim name As String = Path.GetFileName(dir)
                Dim link As String = Mono.Unix.UnixPath.ReadLink(dir)
                Dim bus As String = If(link.Contains("/usb"), "USB", If(link.Contains("/ata"), "IDE", "SCSI"))
                Dim media As String = If(bus = "USB", "External hard disk media", "Fixed hard disk media")
                If ReadText(dir & "/removable") = "1" Then media = "Removable media"
                ' DeviceID and Name are device paths such as /dev/sda, whereas Win32_DiskDrive
                ' gives names such as \\.\PHYSICALDRIVE0.
                found.Add(New Props From {{"Name", "/dev/" & name}, {"DeviceID", "/dev/" & name},
                    {"Caption", If(ReadText(dir & "/device/model"), name)}, {"InterfaceType", bus}, {"MediaType", media},
                    {"Size", CULng(ReadText(dir & "/size")) * 512UL}})
            Next
            Return found
        End Function

        ' Each PCI display controller (class 03), running (3) when a driver holds it, else off line (8).
        Private Function VideoControllers() As List(Of Props)
            Dim found As New List(Of Props)
            For Each dir As String In Entries("/sys/bus/pci/devices")
                If Not (If(ReadText(dir & "/class"), "")).StartsWith("0x03") Then Continue For
                Dim names() As String = PciNames(ReadText(dir & "/vendor").Substring(2), ReadText(dir & "/device").Substring(2))
                found.Add(New Props From {{"DeviceID", "VideoController" & (found.Count + 1)}, {"Name", names(1)},
                    {"Caption", names(1)}, {"Description", names(1)}, {"AdapterCompatibility", names(0)},
                    {"Availability", If(Directory.Exists(dir & "/driver"), 3US, 8US)}})
            Next
            Return found
        End Function

        ' The vendor's and the device's names from pci.ids where the machine has it, else their numbers.
        Private Function PciNames(ByVal vendor As String, ByVal device As String) As String()
            Dim names() As String = {"VEN_" & vendor.ToUpperInvariant(), "PCI\VEN_" & vendor.ToUpperInvariant() & "&DEV_" & device.ToUpperInvariant()}
            For Each ids As String In {"/usr/share/misc/pci.ids", "/usr/share/hwdata/pci.ids"}
                If Not File.Exists(ids) Then Continue For
                Dim inVendor As Boolean = False
                For Each line As String In File.ReadLines(ids)
                    If line.StartsWith(vendor & "  ") Then
                        names(0) = line.Substring(6) : inVendor = True
                    ElseIf inVendor AndAlso line.StartsWith(vbTab & device & "  ") Then
                        names(1) = names(0) & " " & line.Substring(7) : Exit For
                    ElseIf inVendor AndAlso line <> "" AndAlso Not line.StartsWith(vbTab) AndAlso Not line.StartsWith("#") Then
                        Exit For
                    End If
                Next
                Exit For
            Next
            Return names
        End Function

        ' Each screen of the display: running (3), or in power save (13) while the X screen saver or DPMS has it off.
        Private Function Monitors() As List(Of Props)
            Dim found As New List(Of Props)
            Dim screens() As Screen
            Try
                screens = Screen.AllScreens
            Catch ex As Exception
                ' No display to ask: no monitor.
                Return found
            End Try
            ' One power state, read once from the X server, is given to every screen, whereas WMI
            ' reports each monitor's own Availability.
            Dim availability As UShort = If(ScreenIsOff(), 13US, 3US)
            For Each s As Screen In screens
                found.Add(New Props From {{"DeviceID", "DesktopMonitor" & (found.Count + 1)}, {"Name", s.DeviceName},
                    {"Caption", s.DeviceName}, {"Availability", availability},
                    {"ScreenWidth", CUInt(s.Bounds.Width)}, {"ScreenHeight", CUInt(s.Bounds.Height)}})
            Next
            Return found
        End Function

        <StructLayout(LayoutKind.Sequential)>
        Private Structure XScreenSaverInfo
            Public Window As IntPtr
            Public State As Integer
            Public Kind As Integer
            Public TilOrSince As IntPtr
            Public Idle As IntPtr
            Public EventMask As IntPtr
        End Structure

        Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
        Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal display As IntPtr) As Integer
        Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (ByVal display As IntPtr) As IntPtr
        Private Declare Function XScreenSaverQueryExtension Lib "libXss.so.1" (ByVal display As IntPtr, ByRef eventBase As Integer, ByRef errorBase As Integer) As Boolean
        Private Declare Function XScreenSaverQueryInfo Lib "libXss.so.1" (ByVal display As IntPtr, ByVal drawable As IntPtr, ByRef info As XScreenSaverInfo) As Integer
        Private Declare Function DPMSQueryExtension Lib "libXext.so.6" (ByVal display As IntPtr, ByRef eventBase As Integer, ByRef errorBase As Integer) As Boolean
        Private Declare Function DPMSInfo Lib "libXext.so.6" (ByVal display As IntPtr, ByRef powerLevel As UShort, ByRef enabled As Byte) As Integer

        Private Function ScreenIsOff() As Boolean
            Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
            If display = IntPtr.Zero Then Return False
            Dim eventBase, errorBase As Integer
            Dim info As New XScreenSaverInfo
            Dim level As UShort
            Dim enabled As Byte
            ' ScreenSaverOn is 1; a DPMS level other than 0 is standby, suspend or off.
            Dim off As Boolean = XScreenSaverQueryExtension(display, eventBase, errorBase) AndAlso
                XScreenSaverQueryInfo(display, XDefaultRootWindow(display), info) <> 0 AndAlso info.State = 1
            If DPMSQueryExtension(display, eventBase, errorBase) AndAlso DPMSInfo(display, level, enabled) <> 0 AndAlso
                enabled <> 0 AndAlso level <> 0 Then off = True
            XCloseDisplay(display)
            Return off
        End Function

        ' The main board, from the DMI table; none where the machine has no such table.
        Private Function BaseBoards() As List(Of Props)
            Dim found As New List(Of Props)
            If Dmi("board_vendor") Is Nothing AndAlso Dmi("board_name") Is Nothing Then Return found
            ' board_serial is readable by root only, so SerialNumber is Nothing for other users,
            ' unlike WMI.
            found.Add(New Props From {{"Manufacturer", Dmi("board_vendor")}, {"Product", Dmi("board_name")},
                {"Version", Dmi("board_version")}, {"SerialNumber", Dmi("board_serial")}})
            Return found
        End Function

        ' The firmware, from the DMI table; ReleaseDate as WMI writes dates (yyyymmddHHMMSS.mmmmmm+UUU).
        Private Function Bios() As List(Of Props)
            Dim found As New List(Of Props)
            Dim version As String = Dmi("bios_version")
            If version Is Nothing AndAlso Dmi("bios_vendor") Is Nothing Then Return found
            Dim released As DateTime
            Dim releaseDate As String = Nothing
            If DateTime.TryParseExact(Dmi("bios_date"), "MM/dd/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, released) Then
                releaseDate = released.ToString("yyyyMMdd", CultureInfo.InvariantCulture) & "000000.000000+000"
            End If
            ' SMBIOSPresent is fixed at True, whereas WMI reports whether the firmware has an
            ' SMBIOS table.
            found.Add(New Props From {{"Manufacturer", Dmi("bios_vendor")}, {"Name", version}, {"Caption", version},
                {"SMBIOSBIOSVersion", version}, {"BIOSVersion", If(version Is Nothing, Nothing, New String() {version})},
                {"ReleaseDate", releaseDate}, {"SerialNumber", Dmi("product_serial")}, {"SMBIOSPresent", True}})
            Return found
        End Function

        ' One instance per socket ("physical id") of /proc/cpuinfo, its cores and logical processors counted.
        Private Function Processors() As List(Of Props)
            Dim cpus As New List(Of Dictionary(Of String, String))
            Dim machine As New Dictionary(Of String, String)
            Dim current As Dictionary(Of String, String) = Nothing
            For Each line As String In File.ReadAllLines("/proc/cpuinfo")
                Dim colon As Integer = line.IndexOf(":"c)
                If colon < 0 Then current = Nothing : Continue For
                Dim key As String = line.Substring(0, colon).Trim()
                If current Is Nothing Then
                    ' Blocks without "processor" (Arm's Hardware, Revision) are about the machine.
                    current = If(key = "processor", New Dictionary(Of String, String), machine)
                    If current IsNot machine Then cpus.Add(current)
                End If
                current(key) = line.Substring(colon + 1).Trim()
            Next
            Dim found As New List(Of Props)
            Dim sockets As New List(Of String)
            For Each cpu As Dictionary(Of String, String) In cpus
                If Not sockets.Contains(Value(cpu, "physical id")) Then sockets.Add(Value(cpu, "physical id"))
            Next
            For Each socket As String In sockets
                Dim inSocket As List(Of Dictionary(Of String, String)) = cpus.FindAll(Function(c) Value(c, "physical id") = socket)
                Dim first As Dictionary(Of String, String) = inSocket(0)
                Dim cores As New HashSet(Of String)(inSocket.ConvertAll(Function(c) If(Value(c, "core id"), Value(c, "processor"))))
                Dim name As String = If(If(Value(first, "model name"), Value(first, "Processor")), Value(machine, "Hardware"))
                If name Is Nothing Then name = "CPU implementer " & Value(first, "CPU implementer") & " part " & Value(first, "CPU part")
                Dim caption As String = name
                If Value(first, "cpu family") IsNot Nothing Then
                    ' Caption begins with the vendor_id of /proc/cpuinfo, such as GenuineIntel,
                    ' whereas WMI begins it with the architecture, such as Intel64.
                    caption = Value(first, "vendor_id") & " Family " & Value(first, "cpu family") & " Model " & Value(first, "model") & " Stepping " & Value(first, "stepping")
                End If
                Dim sysCpu As String = "/sys/devices/system/cpu/cpu" & Value(first, "processor")
                Dim maxClock As Object = Nothing
                If ReadText(sysCpu & "/cpufreq/cpuinfo_max_freq") IsNot Nothing Then
                    maxClock = CUInt(Val(ReadText(sysCpu & "/cpufreq/cpuinfo_max_freq")) / 1000)
                ElseIf Value(first, "cpu MHz") IsNot Nothing Then
                    ' Without cpufreq this takes the current clock that /proc/cpuinfo shows,
                    ' whereas WMI's MaxClockSpeed is the processor's maximum.
                    maxClock = CUInt(Val(Value(first, "cpu MHz")))
                End If
                Dim l2 As Object = Nothing
                For Each cache As String In Entries(sysCpu & "/cache", "index*")
                    ' Sizes are written as 1024K; WMI gives kilobytes.
                    If ReadText(cache & "/level") = "2" Then l2 = CUInt(Val(ReadText(cache & "/size")) * If(ReadText(cache & "/size").EndsWith("M"), 1024, 1))
                Next
                found.Add(New Props From {{"DeviceID", "CPU" & found.Count}, {"Name", name}, {"Caption", caption},
                    {"Description", caption}, {"Manufacturer", If(Value(first, "vendor_id"), Value(first, "CPU implementer"))},
                    {"NumberOfCores", CUInt(cores.Count)}, {"NumberOfLogicalProcessors", CUInt(inSocket.Count)},
                    {"MaxClockSpeed", maxClock}, {"L2CacheSize", l2}, {"Stepping", Value(first, "stepping")}})
            Next
            Return found
        End Function

        Private Function Value(ByVal block As Dictionary(Of String, String), ByVal key As String) As String
            Dim text As String = Nothing
            block.TryGetValue(key, text)
            Return text
        End Function

        ' Each battery of /sys/class/power_supply (not a device's own, such as a mouse's); none where there is none.
        Private Function Batteries() As List(Of Props)
            Dim found As New List(Of Props)
            For Each dir As String In Entries("/sys/class/power_supply")
                If ReadText(dir & "/type") <> "Battery" OrElse ReadText(dir & "/scope") = "Device" Then Continue For
                Dim name As String = If(ReadText(dir & "/model_name"), Path.GetFileName(dir))
                Dim capacity As String = ReadText(dir & "/capacity")
                Dim voltage As String = ReadText(dir & "/voltage_min_design")
                ' Minutes left while discharging, from energy and power (or charge and current).
                Dim runTime As Object = Nothing
                Dim left As String = ReadText(dir & "/energy_now")
                Dim rate As String = ReadText(dir & "/power_now")
                If left Is Nothing Then left = ReadText(dir & "/charge_now") : rate = ReadText(dir & "/current_now")
                If ReadText(dir & "/status") = "Discharging" AndAlso left IsNot Nothing AndAlso Val(rate) > 0 Then
                    runTime = CUInt(Val(left) / Val(rate) * 60)
                End If
                found.Add(New Props From {{"DeviceID", Path.GetFileName(dir)}, {"Name", name}, {"Caption", name}, {"Description", name},
                    {"EstimatedChargeRemaining", If(capacity Is Nothing, Nothing, CObj(CUShort(capacity)))},
                    {"DesignVoltage", If(voltage Is Nothing, Nothing, CObj(CULng(Val(voltage) / 1000)))},
                    {"EstimatedRunTime", runTime}})
            Next
            Return found
        End Function

        ' Each zone of /sys/class/thermal (millidegrees Celsius), as tenths of kelvin; none where there is none.
        Private Function ThermalZones() As List(Of Props)
            Dim found As New List(Of Props)
            For Each dir As String In Entries("/sys/class/thermal", "thermal_zone*")
                Dim milli As String = ReadText(dir & "/temp")
                If milli IsNot Nothing Then found.Add(New Props From {{"CurrentTemperature", CUInt(Math.Round(Val(milli) / 100 + 2731.5))}})
            Next
            Return found
        End Function

    End Module

End Namespace
