' Reads runs.log, a file of comma-separated run records in the user's application-data folder,
' into an in-memory table. It lists each run by distance and start time and shows the total miles
' and total elapsed time. Selecting a list entry fills a details label from the same table. Two
' menu items open the selected run's KML route file or pass its index to the email form.
' ReloadLogs runs on form load and fills runLog and the list in the same row order, which the
' details view and the index-based actions rely on.
Imports System.IO
Public Class viewLog

    ''' <summary>
    ''' Parsed rows, one per non-empty log line in file order; each row has seven slots: 0 ID, 1
    ''' miles, 3 start, 4 end, 5 average speed, 6 top speed.
    ''' </summary>
    Dim runLog(999)() As String
    Public runCount As Integer = 0

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Hiding rather than closing keeps the form instance and its loaded rows for the next time
        ' it is shown.
        Me.Hide()
    End Sub

    Private Sub viewLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReloadLogs()
    End Sub

    Sub ReloadLogs()
        Dim outLogFS As FileStream = Nothing
        Try

            lstLogs.Items.Clear()


            Dim runLength As Double = 0
            Dim runTotalSpan As New TimeSpan

            'look the logs up
            outLogFS = New FileStream(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "/TrackMyRun.mobi/runs.log", FileMode.Open, FileAccess.Read)
            Dim objLogSR As New StreamReader(outLogFS)
            Dim xRunCount As Integer = 0
            objLogSR.BaseStream.Seek(0, SeekOrigin.Begin)

            Dim bytes As Long
            Dim newFile As New System.IO.FileInfo(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "/TrackMyRun.mobi/runs.log")
            bytes = newFile.Length

            If bytes > 0 Then

                lblTotals.Text = "size: " + bytes.ToString() + "  "
                Do Until objLogSR.EndOfStream

                    Dim curRow As String = objLogSR.ReadLine()
                    If curRow.Length > 0 Then

                        Dim rowImport() As String = curRow.Split(",")

                        ' Field 1 is converted from text to a number and summed, so rows with
                        ' "3.1" and "2" give 5.1 total miles.
                        runLength += rowImport(1)

                        Dim startDate, endDate As DateTime
                        ' An unreadable start or end time falls back to today at midnight; if both
                        ' fail, the run adds zero to the total time.
                        Try
                            startDate = DateTime.Parse(rowImport(3))
                        Catch ex As Exception
                            startDate = Now.Date
                        End Try
                        Try
                            endDate = DateTime.Parse(rowImport(4))
                        Catch ex As Exception
                            endDate = Now.Date
                        End Try

                        ' Duration is end minus start, so a run from 07:00:00 to 07:45:30 adds 45
                        ' min 30 s.
                        runTotalSpan = runTotalSpan.Add(endDate.Subtract(startDate))


                        Dim logParts(6) As String

                        runLog(xRunCount) = logParts

                        lblTotals.Text += "made it here..."

                        Dim rLogIdx As Integer = 0
                        For rLogIdx = 0 To rowImport.Length() - 1

                            ' Fields are copied into the seven-slot row; a line with fewer fields
                            ' leaves the later slots Nothing.
                            runLog(xRunCount)(rLogIdx) = rowImport(rLogIdx)

                        Next rLogIdx

                        xRunCount += 1

                    End If
                Loop

                objLogSR.Close()
                outLogFS.Close()

                runCount = xRunCount

                Dim LogSelectIdx As Integer
                For LogSelectIdx = 0 To xRunCount - 1

                    lstLogs.Items.Add(runLog(LogSelectIdx)(1) + " miles on " + runLog(LogSelectIdx)(3))
                    ' Setting the selection raises SelectedIndexChanged, so the first run's
                    ' details appear without any user action.
                    lstLogs.SelectedIndex = 0

                Next LogSelectIdx

                ' Whole days count as hours; 1 h 5 min 3 s shows as "1:05:03", and 25 h as "25:00:00".
                lblTotals.Text = "Total Miles: " + runLength.ToString() + "; Total Time: " + Fix(runTotalSpan.TotalHours).ToString() + ":" + runTotalSpan.Minutes.ToString().PadLeft(2, "0") + ":" + runTotalSpan.Seconds.ToString().PadLeft(2, "0")

            Else
                lblTotals.Text = "empty file foo"
                objLogSR.Close()
                outLogFS.Close()
            End If

        Catch ex As Exception
            ' Appends to whatever text the label already holds; a missing runs.log lands here,
            ' because opening it throws.
            lblTotals.Text += ex.Message
            ' A line that fails to load must not keep runs.log open, or the next Save Run cannot
            ' append to it.
            If outLogFS IsNot Nothing Then outLogFS.Close()
        End Try
    End Sub

    Private Sub lstLogs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstLogs.SelectedIndexChanged

        Dim runLogIdx As Integer = lstLogs.SelectedIndex
        ' With nothing selected the index is -1, which cannot be used as a row index.
        If runLogIdx < 0 Then Exit Sub

        lblDetails.Text = "Run ID: " + runLog(runLogIdx)(0) + vbLf
        lblDetails.Text += "Start: " + runLog(runLogIdx)(3) + vbLf + "End: " + runLog(runLogIdx)(4) + vbLf + "Distance: " + runLog(runLogIdx)(1) + " miles" + vbLf
        lblDetails.Text += "Average Speed: " + runLog(runLogIdx)(5) + vbLf
        lblDetails.Text += "Top Speed: " + runLog(runLogIdx)(6)
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click

        Dim runLogIdx As Integer = lstLogs.SelectedIndex
        ' With no runs there is no route to show.
        If runLogIdx < 0 Then Exit Sub

        ' The list position doubles as the route file number, so the third entry opens run_2.kml.
        System.Diagnostics.Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "/TrackMyRun.mobi/KML/run_" + runLogIdx.ToString() + ".kml", "")

    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' The email form receives only the list index, which is -1 when nothing is selected.
        email.currentLog = lstLogs.SelectedIndex
        email.Show()
    End Sub

End Class
