''' <summary>
''' Mails the run chosen in viewLog, its details with its KML route attached, through the SMTP server
''' and sender of App.config's system.net/mailSettings.
''' </summary>
Public Class email
    ''' <summary>
    ''' viewLog's list index of the run, which is also the number of its KML file.
    ''' </summary>
    Public currentLog As Integer

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Any failure, such as an empty To, no server or no such run, is shown and the form stays open.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Try
            Using message As New System.Net.Mail.MailMessage()
                message.To.Add(txtTo.Text)
                message.Subject = "TrackMyRun.mobi run " & currentLog.ToString()
                message.Body = viewLog.lblDetails.Text
                message.Attachments.Add(New System.Net.Mail.Attachment(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "/TrackMyRun.mobi/KML/run_" & currentLog.ToString() & ".kml"))
                Using client As New System.Net.Mail.SmtpClient()
                    client.Send(message)
                End Using
            End Using
            Me.Hide()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
