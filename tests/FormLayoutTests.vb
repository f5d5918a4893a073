Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Windows.Forms

' The eight localizable windows take their texts, places and sizes from their .resx: opened, each
' control their code uses lies inside the window, clear of its neighbours, and shows a text where it
' shows one.
<TestFixture, Apartment(ApartmentState.STA)>
Public Class FormLayoutTests

    Private Shared ReadOnly Localizable As Type() = {GetType(ZennoTra_Premium.WSCentral), GetType(ZennoTra_Premium.FrmOptions),
        GetType(ZennoTra_Premium.FrmWizard), GetType(ZennoTra_Premium.FrmDactivity), GetType(ZennoTra_Premium.FrmGActivity),
        GetType(ZennoTra_Premium.FrmFeedback), GetType(ZennoTra_Premium.FrmPolicy), GetType(ZennoTra_Premium.FrmWastes)}

    <OneTimeSetUp>
    Public Sub SetUp()
        ' MainModule.Main sets RM before any window opens, and the windows' Load handlers read it.
        Dim program As Assembly = GetType(ZennoTra_Premium.WSCentral).Assembly
        Dim rm As FieldInfo = program.GetType("ZennoTra_Premium.GlobVAR").GetField("RM")
        If rm.GetValue(Nothing) Is Nothing Then rm.SetValue(Nothing, New Resources.ResourceManager("ZennoTra_Premium.WSResource", program))
    End Sub

    <OneTimeTearDown>
    Public Sub TearDown()
        ' Opening WSCentral gives the installation its GUID; the next tests start from a fresh database.
        TestData.ResetDatabase()
    End Sub

    <Test>
    Public Sub EachWindowShowsTheControlsItsCodeUses()
        Dim faults As New List(Of String)
        For Each t As Type In Localizable
            Dim form As Form = Open(t)
            Try
                If form.Text = "" Then faults.Add(t.Name & ": no title")
                For Each name As String In UsedNames(t)
                    Dim member As PropertyInfo = t.GetProperty(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    If member Is Nothing Then Continue For
                    Dim item As Object = member.GetValue(form, Nothing)
                    If TypeOf item Is Control Then
                        CheckControl(t.Name, CType(item, Control), faults)
                    ElseIf TypeOf item Is ToolStripMenuItem AndAlso CType(item, ToolStripMenuItem).Text = "" Then
                        faults.Add(t.Name & "." & name & ": menu item without text")
                    ElseIf TypeOf item Is NotifyIcon AndAlso CType(item, NotifyIcon).Icon Is Nothing Then
                        faults.Add(t.Name & "." & name & ": tray icon without an icon")
                    End If
                Next
            Finally
                form.Dispose()
            End Try
        Next
        Assert.That(faults, [Is].Empty)
    End Sub

    ' Shows the window as the program does. Dialogs its Load handler opens (first-run options, questions)
    ' are closed as they appear; WSCentral, which starts in the tray, is then opened from the tray menu.
    Private Shared Function Open(ByVal t As Type) As Form
        Dim form As Form = CType(Activator.CreateInstance(t), Form)
        Using closer As New Windows.Forms.Timer With {.Interval = 300}
            AddHandler closer.Tick, Sub()
                                        Dim others As New List(Of Form)
                                        For Each other As Form In Application.OpenForms
                                            If other IsNot form Then others.Add(other)
                                        Next
                                        For Each other As Form In others
                                            other.Close()
                                        Next
                                    End Sub
            closer.Start()
            ' WSCentral's Load leaves the taskbar first thing; changed there, inside Show and outside
            ' Application.Run, Mono remakes the window and waits for it forever.
            If TypeOf form Is ZennoTra_Premium.WSCentral Then form.ShowInTaskbar = False
            form.Show()
            closer.Stop()
        End Using
        If TypeOf form Is ZennoTra_Premium.WSCentral Then
            CType(t.GetProperty("OpenMenuItem1", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form, Nothing), ToolStripItem).PerformClick()
        End If
        For i As Integer = 1 To 10
            Application.DoEvents()
        Next
        Return form
    End Function

    ' Names of the window's members that its own code (the .vb beside the designer) mentions.
    Private Shared Function UsedNames(ByVal t As Type) As HashSet(Of String)
        Dim code As String = File.ReadAllText(Path.Combine(TestData.Root, "ZennoTraPremium", t.Name & ".vb"))
        Dim names As New HashSet(Of String)
        For Each m As Match In Regex.Matches(Regex.Replace(code, "'.*", ""), "\b[A-Za-z_]\w*\b")
            names.Add(m.Value)
        Next
        Return names
    End Function

    Private Shared Sub CheckControl(ByVal formName As String, ByVal c As Control, ByVal faults As List(Of String))
        Dim where As String = formName & "." & c.Name & " " & c.Bounds.ToString()
        If c.Width <= 0 OrElse c.Height <= 0 Then faults.Add(where & ": no size")
        Dim shown As Control = c
        Do While shown.Parent IsNot Nothing
            If Not shown.Parent.ClientRectangle.Contains(shown.Bounds) Then faults.Add(where & ": outside " & shown.Parent.Name)
            shown = shown.Parent
        Loop
        If c.Parent IsNot Nothing AndAlso Not TypeOf c Is TabPage Then
            For Each sibling As Control In c.Parent.Controls
                If sibling IsNot c AndAlso sibling.Bounds.IntersectsWith(c.Bounds) Then faults.Add(where & ": overlaps " & sibling.Name)
            Next
        End If
        If (TypeOf c Is Label OrElse TypeOf c Is ButtonBase OrElse TypeOf c Is GroupBox OrElse TypeOf c Is TabPage) AndAlso c.Text = "" Then
            faults.Add(where & ": no text")
        End If
    End Sub

End Class
