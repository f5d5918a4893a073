Imports System.Text.RegularExpressions
Imports System.Xml

' The program's texts: every key its code asks the WSResource manager for has a text in WSResource.resx.
<TestFixture>
Public Class ResourceTests

    <Test>
    Public Sub EveryKeyAskedOfRMHasAText()
        Dim src As String = Path.Combine(TestData.Root, "ZennoTraPremium")

        ' Keys passed to RM.GetString in the forms and modules, and to ResourceManager.GetString in WSResource.vb.
        Dim asked As New SortedSet(Of String)
        Dim getString As New Regex("\b(?:RM|ResourceManager)\.GetString\(""([^""]+)""")
        For Each vb As String In Directory.GetFiles(src, "*.vb", SearchOption.AllDirectories)
            If vb.Contains(Path.DirectorySeparatorChar & "obj" & Path.DirectorySeparatorChar) Then Continue For
            For Each m As Match In getString.Matches(File.ReadAllText(vb))
                asked.Add(m.Groups(1).Value)
            Next
        Next
        Assert.That(asked, Has.Member("GlobFunc_YourComputerHasSaved").And.Member("Mainmodule_NoMDAC2"))

        Dim resx As New XmlDocument
        resx.Load(Path.Combine(src, "ZennoTra_Premium", "WSResource.resx"))
        Dim texts As New Dictionary(Of String, String)
        For Each data As XmlElement In resx.SelectNodes("/root/data")
            texts(data.GetAttribute("name")) = data.SelectSingleNode("value").InnerText
        Next

        Dim missing As New List(Of String)
        For Each key As String In asked
            If Not texts.ContainsKey(key) OrElse texts(key).Trim() = "" Then missing.Add(key)
        Next
        Assert.That(missing, [Is].Empty, "Keys without a text in WSResource.resx")
    End Sub

End Class
