Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Xml
Imports WSCore.Senses.Hardware_Detection

' What the program asks of its host (hardware, temperature, the machine's key), through its own code on this machine.
<TestFixture>
Public Class HostTests

    <Test>
    Public Sub Probe_ToXML_ListsThisMachinesProcessorsAndDisks()
        Dim probe As New Probe
        probe.Init()
        Dim xml As String = probe.ToXML()
        ' Loaded as check_probe loads it.
        Dim doc As New XmlDocument
        doc.LoadXml(xml)

        Dim cpuinfo As String = File.ReadAllText("/proc/cpuinfo")
        Dim logical As Integer = 0
        For Each p As XmlElement In doc.GetElementsByTagName("Processor")
            logical += CInt(p("NumberOfLogicalProcessors").InnerText)
        Next
        Assert.AreEqual(Regex.Matches(cpuinfo, "^processor\s*:", RegexOptions.Multiline).Count, logical)
        Dim model As Match = Regex.Match(cpuinfo, "^model name\s*:\s*(.+?)\s*$", RegexOptions.Multiline)
        If model.Success Then Assert.AreEqual(model.Groups(1).Value, doc.GetElementsByTagName("Processor")(0)("Name").InnerText)

        ' Every block device with hardware behind it, CD drives aside, is a DiskDrive of its size.
        Dim disks As New Dictionary(Of String, String)
        For Each d As XmlElement In doc.GetElementsByTagName("DiskDrive")
            disks(d("DeviceID").InnerText) = d("Size").InnerText
        Next
        Dim expected As New List(Of String)
        For Each dir As String In Directory.GetDirectories("/sys/block")
            If Not Directory.Exists(Path.Combine(dir, "device")) Then Continue For
            If File.Exists(Path.Combine(dir, "device", "type")) AndAlso File.ReadAllText(Path.Combine(dir, "device", "type")).Trim() = "5" Then Continue For
            expected.Add("/dev/" & Path.GetFileName(dir))
            Assert.AreEqual(CStr(CLng(File.ReadAllText(Path.Combine(dir, "size"))) * 512), disks("/dev/" & Path.GetFileName(dir)))
        Next
        CollectionAssert.AreEquivalent(expected, disks.Keys)
    End Sub

    <Test>
    Public Sub TempAlert_FollowsDegreeAlert()
        TestData.ResetDatabase()
        Dim sense As New Temperature
        Dim readings() As Double = sense.GetCPUTemp()
        If readings.Length <= 1 Then
            ' No thermal zone here: no reading, so no alert whatever CORTEX asks.
            Sql("UPDATE CORTEX SET AlertTemp = ?, DegreeAlert = ?, SleepTemp = ?, DegreeSleep = ?", True, -100, True, -100)
            Assert.AreEqual({False, False}, sense.TempAlert())
            Return
        End If
        Dim hottest As Double = Double.MinValue
        For i As Integer = 1 To readings.Length - 1
            hottest = Math.Max(hottest, readings(i))
        Next
        ' Ten degrees either side, so that the readings may move between the two calls.
        Sql("UPDATE CORTEX SET AlertTemp = ?, DegreeAlert = ?, SleepTemp = ?, DegreeSleep = ?", True, CInt(Math.Floor(hottest)) - 10, True, CInt(Math.Ceiling(hottest)) + 10)
        Assert.AreEqual({True, False}, sense.TempAlert())
        Sql("UPDATE CORTEX SET AlertTemp = ?", False)
        Assert.AreEqual({False, False}, sense.TempAlert())
    End Sub

    <Test>
    Public Sub CheckVersion_EmptyOrForgedRegistration_IsFalse()
        TestData.ResetDatabase()
        Dim program As Assembly = Assembly.LoadFrom(Path.Combine(TestData.Root, "bin", "ZennoTra Premium.exe"))
        Dim checkVersion As MethodInfo = program.GetType("ZennoTra_Premium.MainModule").GetMethod("CheckVersion")

        Sql("UPDATE CORTEX SET Registration = ?, Registered = ?", "", "Premium")
        Assert.IsFalse(CBool(checkVersion.Invoke(Nothing, Nothing)))

        ' The registration written as the program stores it, but not encrypted with this machine's key.
        Dim forged As String = StrReverse(Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("Premium" & vbTab & "forged")))
        Sql("UPDATE CORTEX SET Registration = ?", forged)
        Assert.IsFalse(CBool(checkVersion.Invoke(Nothing, Nothing)))
    End Sub

End Class
