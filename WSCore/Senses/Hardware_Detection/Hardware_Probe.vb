Imports System.Management
Imports System.Collections
Imports System.Reflection
Imports System.IO
Imports System.Text

Namespace Senses.Hardware_Detection
''' <summary>
''' Field names must match WMI property names exactly, because fillObject fills each field from the
''' property of the same name.
''' </summary>
<Serializable()> _
Public Class MyItem
    Public Name As String
    Public Caption As String
    Public Version As String
    Public Manufacturer As String
    Public DeviceID As String
    Public InstallDate As DateTime
    Public Description As String
End Class

''' <summary>
''' Fields typed Object accept any type WMI returns, including arrays, so a type mismatch never
''' clears them.
''' </summary>
<Serializable()> _
Public Class Battery
    Inherits MyItem
    ' properties specific to a Btatery 
    Public BatteryRechargeTime As Object
    Public DesignVoltage As Object
    Public EstimatedChargeRemaining As Object
    Public EstimatedRunTime As Object
End Class

<Serializable()> _
Public Class BiosDetail
    Inherits MyItem
    ' properties specific to a BIOS 
    <System.Xml.Serialization.XmlArrayItem(GetType(String))> _
    Public BIOSVersion() As String
    Public BuildNumber As Object
    Public CodeSet As Object
    Public CurrentLanguage As Object
    Public IdentificationCode As Object
    Public InstallableLanguages As Object
    Public LanguageEdition As Object
    Public ListOfLanguages As Object
    Public OtherTargetOS As Object
    Public PrimaryBIOS As Object
    Public ReleaseDate As Object
    Public SerialNumber As Object
    Public SMBIOSBIOSVersion As Object
    Public SMBIOSMajorVersion As Object
    Public SMBIOSMinorVersion As Object
    Public SMBIOSPresent As Object
    Public SoftwareElementID As Object
    Public SoftwareElementState As Object
    Public TargetOperatingSystem As Object
End Class

<Serializable()> _
Public Class DiskDrive
    Inherits MyItem
    ' properties specific to a Disk Drive 
    Public InterfaceType As String
    Public MediaType As String
    Public Size As Double
End Class

<Serializable()> _
Public Class Processor
    Inherits MyItem
    ' properties specific to a Processor 
    Public Family As Object
    Public L2CacheSize As Object
    Public L2CacheSpeed As Object
    Public MaxClockSpeed As Object
    Public NumberOfCores As Object
    Public NumberOfLogicalProcessors As Object
    Public ProcessorId As Object
    Public ProcessorType As Object
    Public SocketDesignation As Object
    Public Stepping As Object
End Class

<Serializable()> _
Public Class VideoController
    Inherits MyItem
    ' properties specific to a VideoController 
    Public AdapterCompatibility As String
    Public AdapterDACType As String
    Public AdapterRAM As Long
    Public Availability As Integer
    Public CurrentHorizontalResolution As Long
    Public CurrentVerticalResolution As Long
    Public DriverDate As String
    Public DriverVersion As String
    ' CurrentRefreshRate (In Hz)
    Public CurrentRefreshRate As Long
    ' MaxRefreshRate (In Hz)
    Public MaxRefreshRate As Long
    ' MinRefreshRate (In Hz)
    Public MinRefreshRate As Long
    Public Monochrome As Boolean
    Public VideoArchitecture As Integer
    Public VideoMemoryType As Integer
    Public VideoMode As Object       ' array of possible values
    Public VideoModeDescription As String
    Public VideoProcessor As String


End Class

<Serializable()> _
Public Class Monitor
    Inherits MyItem
    ' properties specific to a Monitor 
    ' availability
    Public Availability As Integer
    Public DisplayType As Object
    Public MonitorManufacturer As String
    Public MonitorType As Object
    Public PNPDeviceID As String
    ' ScreenHeight In pixel.
    Public ScreenHeight As Long
    ' ScreenWidth In pixel.
    Public ScreenWidth As Long
End Class

<Serializable()> _
Public Class MotherBoard
    Inherits MyItem
    ' properties specific to a Motherboard 
    Public HostingBoard As Boolean
    Public Model As Object
    Public OtherIdentifyingInfo As Object
    Public PoweredOn As Boolean
    Public Product As String
    Public SerialNumber As String
    Public SystemName As String
End Class

''' <summary>
''' Hardware inventory read from WMI. Each array holds one item per instance of the matching Win32
''' class, and ToXML serializes all of them.
''' </summary>
<Serializable()> _
Public Class Probe
    Inherits Sense

    Public DiskDrives() As DiskDrive
    Public VideoControllers() As VideoController
    Public Monitors() As Monitor
    Public MotherBoards() As MotherBoard
    Public Processors() As Processor
    Public Bios() As BiosDetail
    Public Batteries() As Battery
    Public Sub New()
        MyBase.initSense("WS Hardware Probe", True, False)
    End Sub
    ''' <summary>
    ''' Runs one WMI query per class. A class with no instances, or a ManagementException, leaves an
    ''' empty array rather than Nothing. Other errors propagate.
    ''' </summary>
    Public Sub Init()

        ' Populate the array with the detected info 
        DiskDrives = fillObject(New DiskDrive().GetType, "Win32_DiskDrive")
        VideoControllers = fillObject(New VideoController().GetType, "Win32_VideoController")
        Monitors = fillObject(New Monitor().GetType, "Win32_DesktopMonitor")
        MotherBoards = fillObject(New MotherBoard().GetType, "Win32_BaseBoard")
        Bios = fillObject(New BiosDetail().GetType, "Win32_Bios")
        Processors = fillObject(New Processor().GetType, "Win32_Processor")
        Batteries = fillObject(New Battery().GetType, "Win32_Battery")

    End Sub

    ''' <summary>
    ''' Call after Init, because DiskDrives must not be Nothing. Entries that are Nothing are
    ''' dropped as well.
    ''' </summary>
    Public Sub cleanRemovableMedias()
        Dim i As Integer = 0
        Dim filteredList As New ArrayList(DiskDrives.Length)
        For Each disk As DiskDrive In DiskDrives
            ' Filter out empty removable USB drives
            If disk IsNot Nothing Then
                ' In VB, a string compared with <> Nothing is False when it is empty as well as
                ' when it is Nothing, so drives without a media or interface type are kept.
                If disk.MediaType <> Nothing AndAlso disk.InterfaceType <> Nothing AndAlso _
                    disk.InterfaceType.Contains("USB") AndAlso _
                    (disk.MediaType.Contains("Removable media") Or disk.MediaType.Contains("Removable Media")) Then
                    ' Do nothing, this is an empty drive
                Else
                    filteredList.Add(disk)
                End If
            End If
        Next
        DiskDrives = filteredList.ToArray(GetType(DiskDrive))
    End Sub

    Private Sub fillObj(ByVal TypeOfObject As Object, ByVal Container As Object, ByVal Win32Type As Object)

        Dim outputArray As New ArrayList

        'Use the ManagementObjectSearcher to find objects

        Dim searcher As ManagementObjectSearcher = New ManagementObjectSearcher( _
        "Select * from " & CStr(Win32Type))

        Dim retval As Object

        ' Get the properties of the object
        Try
            retval = searcher.Get()

            If retval.Count = 0 Then Exit Sub
        Catch ex As Exception

            Exit Sub
        End Try
        ' Iterate the collection

        Dim sint As ManagementObject
        Dim fields() As FieldInfo

        For Each sint In retval

            fields = CType(TypeOfObject, Type).GetFields()
            Dim o As Object = Activator.CreateInstance(CType(TypeOfObject, Type))

            For Each f As FieldInfo In fields

                Try
                    f.SetValue(o, sint.GetPropertyValue(f.Name))
                Catch ex As Exception
                    f.SetValue(o, Nothing)
                End Try

            Next
            outputArray.Add(o)

        Next
        ' NOTE: The "Container" argument is a ByVal object containing  
        ' a reference to an array of strongly-typed objects. 
        Container = outputArray.ToArray(TypeOfObject)

    End Sub
    ''' <summary>
    ''' Each public field of TypeOfObject is read from the WMI property of the same name, so
    ''' renaming a field changes which property it gets.
    ''' </summary>
    Private Function fillObject(ByVal TypeOfObject As Type, ByVal Win32Type As String) As Object()

        Dim outputArray As New ArrayList

        'Use the ManagementObjectSearcher to find objects. If we're going to run as a 
        ' low-privilieged user we'll want to change the connection options 
        ' somehow...


        Dim searcher As ManagementObjectSearcher = New ManagementObjectSearcher( _
        "Select * from " & Win32Type)

        Dim retval As Object

        ' Get the properties of the object
        Try
            retval = searcher.Get()

            ' ToArray with the element type returns an array of that type, so the caller can
            ' assign the result to a typed array field.
            If retval.Count = 0 Then Return outputArray.ToArray(TypeOfObject)
        Catch ex As ManagementException

            Return outputArray.ToArray(TypeOfObject)
        End Try
        ' Iterate the collection

        Dim sint As ManagementObject
        Dim fields() As FieldInfo

        For Each sint In retval

            fields = TypeOfObject.GetFields()
            Dim o As Object = Activator.CreateInstance(TypeOfObject)

            For Each f As FieldInfo In fields

                Try
                    ' A property that is missing or cannot be assigned to the field leaves that
                    ' field Nothing instead of losing the whole item.
                    f.SetValue(o, sint.GetPropertyValue(f.Name))
                Catch ex As Exception
                    f.SetValue(o, Nothing)
                End Try

            Next
            outputArray.Add(o)

        Next
        Return outputArray.ToArray(TypeOfObject)

    End Function
    ''' <summary>
    ''' Any failure while serializing gives an empty string rather than an exception.
    ''' </summary>
    Public Function ToXML() As String

        ' Serialize the object into XML. 
        Dim stream1 As New MemoryStream()
        Dim writer As New StreamWriter(stream1, System.Text.Encoding.UTF32)
        Try

            ' XmlSerializer writes only public fields and properties, including those inherited
            ' from Sense.
            Dim x As New System.Xml.Serialization.XmlSerializer(GetType(Probe))
            x.Serialize(writer, Me)

            ' Get the length of the stream. 
            Dim len As Long = stream1.Length
            ' VB array bounds are upper bounds, so (len - 1) gives exactly len bytes. For example,
            ' a 400-byte stream gives 400 bytes, which decode to 100 UTF-32 characters.
            Dim arr As Byte() = New [Byte](CInt(len) - 1) {}

            stream1.Seek(0, SeekOrigin.Begin)
            stream1.Read(arr, 0, CInt(len))
            ' Must decode with the same UTF-32 encoding the writer used, or the text comes out
            ' garbled.
            Dim enc As New UTF32Encoding()
            Return enc.GetString(arr).Trim(ChrW(&HFEFF)).Trim

        Catch ex As Exception

            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' Gives the text N/A when the property cannot be read.
    ''' </summary>
    Private Function helper_getval(ByRef mo As ManagementObject, ByVal Prop As String) As String

        Try
            Return mo.GetPropertyValue(Prop)
        Catch ex As Exception
            Return "N/A"
        End Try

    End Function
End Class
End Namespace
