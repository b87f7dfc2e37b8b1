''' <summary>
''' Mails a run through a real SMTP server, started as a separate process, and reads back what that
''' server prints. The test writes one run to runs.log and its route to run_0.kml, opens the log
''' screen and then the email screen. It sends twice: with an empty To, one message box is shown and
''' the screen stays open; with a real address, the mail goes out and the screen hides. The printed
''' output must hold exactly one message, with the address, the run's distance and the KML
''' attachment.
''' </summary>
Public Class EmailTests
    Inherits Sandbox

    ''' <summary>Debian's aiosmtpd on the server that App.config names; it prints each message.</summary>
    Private Shared Function StartMailServer(ByVal received As Text.StringBuilder) As Process
        Dim server As New Process()
        server.StartInfo = New ProcessStartInfo("/usr/bin/python3", "-u -m aiosmtpd -n -l localhost:25") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        ' Output lines arrive on another thread while the test runs, so appends are locked on the
        ' builder that is read after the server is killed.
        AddHandler server.OutputDataReceived, Sub(sender, line)
                                                  SyncLock received
                                                      received.AppendLine(line.Data)
                                                  End SyncLock
                                              End Sub
        server.Start()
        server.BeginOutputReadLine()
        ' Waits for the server to accept a connection: 50 tries, 100 ms apart, about 5 s in all;
        ' if none succeeds, the process is still returned.
        For attempt As Integer = 1 To 50
            Try
                Using probe As New Net.Sockets.TcpClient("localhost", 25)
                End Using
                Exit For
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Return server
    End Function

    <Fact>
    Public Sub EmailRunSendsTheDetailsWithTheRoute()
        Dim screen As PPCRunForm = Device.Forms.PPCRunForm
        screen.Show()
        File.WriteAllText(Path.Combine(DataFolder, "runs.log"), "0,1.226,127,12/16/2026 09:00:00,12/16/2026 09:02:07,34.7,62" & vbLf & vbLf)
        File.WriteAllText(Path.Combine(DataFolder, "KML", "run_0.kml"), "<kml>-0.12,51.5</kml>")
        screen.MenuItem4.PerformClick()
        Device.Forms.viewLog.MenuItem6.PerformClick()
        Dim mail As email = Device.Forms.email
        Assert.True(mail.Visible)

        Dim received As New Text.StringBuilder()
        Dim server As Process = StartMailServer(received)
        Try
            mail.txtTo.Text = ""
            Assert.Equal(1, MessagesShown(Sub() mail.MenuItem2.PerformClick()))
            Assert.True(mail.Visible)

            mail.txtTo.Text = "runner@localhost"
            Assert.Equal(0, MessagesShown(Sub() mail.MenuItem2.PerformClick()))
            Assert.False(mail.Visible)
            ' The server's output is read asynchronously, so it is given a second to print the
            ' message before it is killed.
            Threading.Thread.Sleep(1000)
        Finally
            server.Kill()
            server.WaitForExit()
        End Try
        Dim printed As String = received.ToString()
        Assert.Equal(1, Text.RegularExpressions.Regex.Matches(printed, "MESSAGE FOLLOWS").Count)
        Assert.Contains("To: runner@localhost", printed)
        Assert.Contains("Distance: 1.226 miles", printed)
        Assert.Contains("name=run_0.kml", printed)
    End Sub
End Class
