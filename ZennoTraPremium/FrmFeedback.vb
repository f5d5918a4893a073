' Emails user feedback: the send handler checks both text fields, builds the body, optionally
' appends the PROBE value read from the CORTEX table over OLE DB, and passes it to
' WSComm.sendTextEmail. Success closes the form; failure reports it and re-enables the button for
' a retry.
Imports WSCore.Tools.Emails
Imports System.Data.OleDb
Imports WSCore.Brain

Public Class FrmFeedback

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub


    Private Sub CBTSend_ClickButtonArea(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CBTSend.ClickButtonArea
        ' An empty field stops here, before the button is disabled, so nothing needs restoring.
        If TextBoxNAME.Text = "" Or TextBoxMSG.Text = "" Then
            MessageBox.Show(GlobVAR.RM.GetString("FrmFeedback_NameError"), "ZennoTra", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' Graying the button and forcing a repaint blocks a second click while the send runs.
        CBTSend.Enabled = False
        CBTSend.ForeColor = Color.LightGray
        CBTSend.Refresh()

        Dim MSG As String
        MSG = "MESSAGE FROM: " & TextBoxNAME.Text & vbCrLf
        MSG = MSG + TextBoxMSG.Text & vbCrLf

        If CheckBoxHD.Checked = True Then
            Dim COMPID As New OleDbConnection
            Dim COMPOLEDBReader As OleDbDataReader
            Dim COMPOLEDBCommand As OleDbCommand
            Dim R As String = ""
            Dim SQLC As String = "SELECT PROBE FROM CORTEX"
            COMPID.ConnectionString = WSCore.Brain.Memory.Access.ConnectionString()
            COMPID.Open()

            COMPOLEDBCommand = COMPID.CreateCommand
            COMPOLEDBCommand.CommandText = SQLC
            COMPOLEDBReader = COMPOLEDBCommand.ExecuteReader()

            If COMPOLEDBReader.HasRows Then
                ' Each row overwrites R, so only the last row's PROBE is kept; no rows leaves R
                ' empty.
                While COMPOLEDBReader.Read()
                    ' Concatenating with "" turns a DBNull into an empty string.
                    R = "" & COMPOLEDBReader("PROBE")
                End While
            End If

            COMPOLEDBReader.Close()
            COMPOLEDBReader.Dispose()
            COMPOLEDBCommand.Dispose()
            COMPID.Close()
            MSG = MSG + "--" & vbCrLf
            MSG = MSG + R

        End If
        Dim ESend As New WSComm
        If ESend.sendTextEmail("feedback@mail.example", "User Feedback", MSG) = True Then
            MsgBox(GlobVAR.RM.GetString("FrmFeedback_ThankYou"), MsgBoxStyle.Information, "ZennoTra")
            ESend = Nothing
            Me.Close()
        Else
            MsgBox(GlobVAR.RM.GetString("FrmFeedback_NoMail"), MsgBoxStyle.Critical, "ZennoTra")

        End If
        ESend = Nothing
        CBTSend.Enabled = True
        CBTSend.ForeColor = Color.Black

    End Sub

End Class
