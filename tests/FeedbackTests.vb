Imports System.Linq
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports ZennoTra_Premium

' The feedback job through FrmFeedback, on a database made by the install step.
<TestFixture, Apartment(ApartmentState.STA)>
Public Class FeedbackTests

    ' Presses Send while a timer closes each message box that opens (they block under Mono).
    ' Returns the texts of the boxes met.
    Private Shared Function Send(ByVal feedback As FrmFeedback) As List(Of String)
        Dim texts As New List(Of String)
        Using t As New Windows.Forms.Timer With {.Interval = 300}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                       If f.GetType.DeclaringType Is GetType(MessageBox) Then
                                           texts.Add(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                           f.Close()
                                       End If
                                   Next
                               End Sub
            t.Start()
            feedback.CBTSend.PerformClick()
            t.Stop()
        End Using
        Return texts
    End Function

    <Test>
    Public Sub Feedback_RefusesEmptyFields_SendsNameMessageAndProbe()
        RM = New Resources.ResourceManager("ZennoTra_Premium.WSResource", GetType(WSCentral).Assembly)
        ResetDatabase()
        Dim probe As String = "<Probe>" & String.Concat(Enumerable.Repeat(vbLf & "<Disk>this machine's disk, 500 GB</Disk>", 30)) & vbLf & "</Probe>"
        Sql("UPDATE CORTEX SET PROBE = ?", probe)
        Dim maildir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim server As Process = WSCoreTests.StartMailServer(maildir)
        Try
            Using feedback As New FrmFeedback
                feedback.Show()
                feedback.CheckBoxHD.Checked = True
                feedback.TextBoxMSG.Text = "The screen went off too soon."
                Assert.AreEqual({RM.GetString("FrmFeedback_NameError")}, Send(feedback))
                feedback.TextBoxNAME.Text = "Tester"
                feedback.TextBoxMSG.Text = ""
                Assert.AreEqual({RM.GetString("FrmFeedback_NameError")}, Send(feedback))
                Assert.IsEmpty(Directory.GetFiles(Path.Combine(maildir, "new")))

                feedback.TextBoxMSG.Text = "The screen went off too soon."
                Assert.AreEqual({RM.GetString("FrmFeedback_ThankYou")}, Send(feedback))
                Assert.IsFalse(feedback.Visible)
            End Using
            Dim mails As String() = Directory.GetFiles(Path.Combine(maildir, "new"))
            Assert.AreEqual(1, mails.Length)
            Dim mail As String = File.ReadAllText(mails(0)).Replace(vbCr, "")
            StringAssert.Contains("MESSAGE FROM: Tester" & vbLf & "The screen went off too soon." & vbLf & "--" & vbLf & probe, mail)
        Finally
            server.Kill()
            server.WaitForExit()
            If Directory.Exists(maildir) Then Directory.Delete(maildir, True)
        End Try
    End Sub

End Class
