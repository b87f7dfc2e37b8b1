' Tracks a run from GPS fixes and records it. Location and device-state events arrive off the UI
' thread, so they are marshalled through Invoke to update speed, pace and a coordinate trail. A
' timer adds elapsed seconds and the Haversine distance between successive fixes. Saving appends a
' comma-separated summary to runs.log and writes the trail as a KML file named by the run count,
' then resets the counters. On load the form creates its folders, reads a five-line settings file,
' and sets three "gpd0:" power-state registry values to zero after keeping the old values, which
' closing writes back.
Option Explicit On
Imports Microsoft.WindowsMobile.Samples.Location
Imports Microsoft.Win32
Imports System.IO

Partial Public Class Form1
#Region "Variables"
    ''' <summary>
    ''' Checked against "standard" for speed and distance and against "metric" for the headers, so
    ''' any other value shows converted figures under the standard headers.
    ''' </summary>
    Public settingsUnits As String = "standard"
    Public settingsWeight As Double = 150.0
    ''' <summary>
    ''' Divisor for tDistM when filling pbGoal, so it is compared against distance in miles in every
    ''' unit mode.
    ''' </summary>
    Public settingsGoal As Double = 1.0
    Public settingsAudio As Boolean = True
    Public settingsGPSAutoLoad As Boolean = False

    ''' <summary>
    ''' Its events are attached with AddHandler in Form1_Load.
    ''' </summary>
    Private WithEvents gpsReceiver As Gps
    ''' <summary>
    ''' Written by the GPS event thread just before Invoke, then read on the UI thread by
    ''' UpdateDeviceState.
    ''' </summary>
    Private device As GpsDeviceState
    ''' <summary>
    ''' Set on each location event and read by both UpdateData and Timer1_Tick, which only use
    ''' fields whose Valid flag is set.
    ''' </summary>
    Private position As GpsPosition
    ''' <summary>
    ''' Counts timer ticks that had a valid fix; StartLog sets it back to zero.
    ''' </summary>
    Private updates As Integer

    ''' <summary>
    ''' Zero means no previous fix yet: the first valid tick only stores the position, and distance
    ''' is added from the second valid tick on.
    ''' </summary>
    Private oldLat As Double = 0.0
    Private oldLng As Double = 0.0

    ''' <summary>
    ''' Miles and kilometres are summed side by side from each segment, so switching units does not
    ''' need a conversion.
    ''' </summary>
    Private tDistM As Double = 0.0
    Private tDistK As Double = 0.0
    ''' <summary>
    ''' Integer seconds, built from the timer interval rather than the clock.
    ''' </summary>
    Private tSeconds As Integer
    Private startTime As String = ""

    Private averageSpeed As Double = 0.0
    Private topSpeed As Double = 0.0
    ''' <summary>
    ''' One "longitude,latitude" line per stored fix, ending in a line feed, written as-is into the
    ''' KML coordinates element; cleared by SaveLog and MenuItem6.
    ''' </summary>
    Private corrList As String = ""

    ''' <summary>
    ''' Previous "gpd0:" values from the Unattended, Resuming and Suspend keys, saved in Form1_Load
    ''' and written back in Form1_Closing.
    ''' </summary>
    Private oldGPSRegistryUnattended As Integer
    Private oldGPSRegistryResuming As Integer
    Private oldGPSRegistrySuspend As Integer
    ''' <summary>
    ''' Delegates passed to Me.Invoke so the GPS callbacks run the control updates on the UI thread.
    ''' </summary>
    Private updateDataHandler As EventHandler
    Private updateDeviceHandler As EventHandler
    ''' <summary>
    ''' Starts at form creation, so the first trail point is stored only when a valid fix comes more
    ''' than five seconds after that.
    ''' </summary>
    Private lastCoorRead As Date = Now
    ''' <summary>
    ''' Switched by MenuItem9 and MenuItem10; gates each write to debugLog.
    ''' </summary>
    Private storeDebug As Boolean = False
#End Region

#Region "Logging Functions"

    ''' <summary>
    ''' Opens the receiver only if it is closed and clears the previous-fix marker, but keeps the
    ''' totals, so stop then start carries on adding to the same run. The timer is not enabled here;
    ''' the first location update does that.
    ''' </summary>
    Private Sub StartLog()

        If storeDebug = True Then debugLog.lstLog.Items.Add("starting!!!")

        If gpsReceiver.Opened = False Then
            gpsReceiver.Open()
        End If
        updates = 0
        oldLat = 0.0
        lblLocation.Text = "trying to lock"
        oldLng = 0.0
        startTime = DateTime.Now.ToString

    End Sub
    ''' <summary>
    ''' Keeps the totals and the trail, so SaveLog can still write them after a stop.
    ''' </summary>
    Private Sub StopLog()

        Me.gpsReceiver.Close()
        Me.Timer1.Enabled = False
        lblLocation.Text = "no lock"

    End Sub
    ''' <summary>
    ''' The summary and the KML text are built before the counters are reset, so both files describe
    ''' the finished run.
    ''' </summary>
    Private Sub SaveLog()

        If tDistM <= 0 Then
            tDistM = 0.0
        End If

        ' Truncates the text without rounding: 1.234567 becomes "1.234" and 12.3456 becomes
        ' "12.34".
        Dim tDistMT As String = tDistM.ToString
        If tDistMT.Length > 5 Then
            tDistMT = tDistMT.Substring(0, 5)
        End If

        Dim runDetails As String
        Dim kmlHeader As String = "RUN ID: " + viewLog.runCount.ToString + " on " + DateTime.Now.ToString
        ' The <br /> tags go into the KML description element exactly as written.
        runDetails = startTime + " to " + DateTime.Now.ToString + "<br />" + vbLf
        runDetails = runDetails + "Distance: " + tDistMT + " miles<br />" + vbLf
        runDetails = runDetails + "Top Speed: " + topSpeed.ToString + " MPH<br />" + vbLf
        runDetails = runDetails + "Avg Speed: " + averageSpeed.ToString + " MPH<br />"

        lblLocation.Text = "no lock"

        Dim writeMiles As FileStream
        ' Append mode creates runs.log if needed and writes at its end, so each save adds one
        ' record.
        writeMiles = New FileStream(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "/TrackMyRun.mobi/runs.log", FileMode.Append, FileAccess.Write)
        Dim writerMiles As New StreamWriter(writeMiles)

        writerMiles.BaseStream.Seek(0, SeekOrigin.End)
        ' Columns are run count, distance, seconds, start, end, average speed and top speed, e.g.
        ' "3,2.417,1260,<start>,<end>,0,7.2".
        writerMiles.WriteLine(viewLog.runCount.ToString + "," + tDistMT + "," + tSeconds.ToString + "," + startTime + "," + DateTime.Now.ToString + "," + averageSpeed.ToString + "," + topSpeed.ToString + vbLf)
        writerMiles.Close()
        Me.gpsReceiver.Close()
        Me.Timer1.Enabled = False

        ' The counters are reset here, but kmlHeader and runDetails already hold this run's values
        ' for the KML file below.
        tDistM = 0
        tDistK = 0
        topSpeed = 0
        tSeconds = 0
        lblMiles.Text = "0"

        ' Create mode overwrites any earlier KML file with the same run count.
        writeMiles = New FileStream(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "/TrackMyRun.mobi/KML/run_" + viewLog.runCount.ToString + ".kml", FileMode.Create, FileAccess.Write)
        writerMiles = New StreamWriter(writeMiles)
        writerMiles.WriteLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
        writerMiles.WriteLine("<kml xmlns=""http://www.opengis.net/kml/2.2"">")
        writerMiles.WriteLine("<Document>")

        writerMiles.WriteLine("<name>" + kmlHeader + "</name>")
        writerMiles.WriteLine("<description>" + runDetails + "</description>")
        writerMiles.WriteLine("<Style id=""yellowLineGreenPoly"">")
        writerMiles.WriteLine("<LineStyle>")
        writerMiles.WriteLine("<color>ff170cac</color>")
        writerMiles.WriteLine("<width>4</width>")
        writerMiles.WriteLine("</LineStyle>")
        writerMiles.WriteLine("<PolyStyle>")
        writerMiles.WriteLine("<color>ff170cac</color>")
        writerMiles.WriteLine("</PolyStyle>")
        writerMiles.WriteLine("</Style>")

        writerMiles.WriteLine("<Placemark>")
        writerMiles.WriteLine("<name>" + kmlHeader + "</name>")
        writerMiles.WriteLine("<description>" + runDetails + "</description>")
        writerMiles.WriteLine("<styleUrl>#yellowLineGreenPoly</styleUrl>")

        writerMiles.WriteLine("<LineString>")
        writerMiles.WriteLine("<extrude>1</extrude>")
        writerMiles.WriteLine("<tessellate>1</tessellate>")
        writerMiles.WriteLine("<altitudeMode>absolute</altitudeMode>")

        writerMiles.WriteLine("<coordinates>")
        ' An empty trail gives an empty coordinates element.
        writerMiles.WriteLine(corrList)
        writerMiles.WriteLine("</coordinates>")
        writerMiles.WriteLine("</LineString>")
        writerMiles.WriteLine("</Placemark>")
        writerMiles.WriteLine("</Document>")
        writerMiles.WriteLine("</kml>")


        writerMiles.Close()
        ' Clears the trail and has viewLog reload, so the saved run shows up in the log view.
        corrList = ""
        viewLog.ReloadLogs()

    End Sub
#End Region

#Region "Data Updates"

    ''' <summary>
    ''' Runs on the UI thread through updateDeviceHandler. Any state value other than 1 turns the
    ''' label red and calls Open on the receiver again.
    ''' </summary>
    Private Sub UpdateDeviceState()

        lblCals.Text = "status changed to:" + device.DeviceState.ToString
        If device.DeviceState <> 1 Then
            lblCals.ForeColor = Color.Red
            gpsReceiver.Open()
        End If

    End Sub
    ''' <summary>
    ''' Runs on the UI thread through updateDataHandler. The first location event turns on Timer1,
    ''' so distance ticks start only once the receiver reports.
    ''' </summary>
    Private Sub UpdateData(ByVal sender As Object, ByVal args As EventArgs)

        Dim tLog As String = "s: "

        If Timer1.Enabled = False Then Timer1.Enabled = True

        ' Lets save a coordinate every 5 seconds
        Dim TS As TimeSpan
        ' For example, if the last point was stored 6.2 seconds ago, this fix is added when both
        ' coordinates are valid. Otherwise the timer is not moved forward, and the next valid fix
        ' is tried.
        TS = Now.Subtract(lastCoorRead)
        If TS.TotalSeconds > 5 Then
            tLog = tLog + "5sec "
            If position.LatitudeValid = True And position.LongitudeValid = True Then
                tLog = tLog + " gPos"
                ' Longitude comes first, the order KML expects; the numbers use the current
                ' culture's formatting.
                corrList = corrList + position.Longitude.ToString + "," + position.Latitude.ToString + vbLf
                lastCoorRead = DateTime.Now

            End If

        End If

        Dim curSpeed As Double
        Dim paceMinutes As Double
        If position.SpeedValid = True Then
            tLog = tLog + " gSpeed"
            If settingsUnits = "standard" Then
                curSpeed = position.Speed
            Else
                ' In any non-standard mode the reported speed is multiplied by 1.6.
                curSpeed = position.Speed * 1.6
            End If

            ' Tests the raw speed, so curSpeed is never zero here. Pace is minutes per unit: at 7
            ' it is 60/7 = 8.571, giving 8 minutes and floor(0.571*60) = 34 seconds, shown as
            ' "8:34".
            If position.Speed > 0 Then
                paceMinutes = 60 / curSpeed
                Dim minutes As Integer = Math.Floor(paceMinutes)
                ' Multiply the decimal portion of minutes per mile by 60 to get seconds.
                Dim seconds As Integer = Math.Floor((60 * (paceMinutes - minutes)))

                ' Pads one-digit seconds, so 5 seconds shows as "8:05".
                If seconds.ToString.Length = 1 Then
                    lblPace.Text = minutes.ToString + ":0" + seconds.ToString
                Else
                    lblPace.Text = minutes.ToString + ":" + seconds.ToString
                End If

            End If

            Try
                ' Substring(0, 4) throws when the text is shorter, e.g. "7.5", and the catch then
                ' shows the full string.
                lblMPH.Text = curSpeed.ToString.Substring(0, 4)
            Catch ex As Exception
                lblMPH.Text = curSpeed.ToString
            End Try
        End If

        ' Any error while adding to the debug list is ignored.
        Try
            If storeDebug = True Then debugLog.lstLog.Items.Add(tLog)
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "GPS Events"
    ''' <summary>
    ''' Called on the receiver's thread. It stores the state, then hands off to UpdateDeviceState;
    ''' any exception from Invoke is ignored.
    ''' </summary>
    Protected Sub gps_StateChanged(ByVal sender As Object, ByVal args As DeviceStateChangedEventArgs)
        device = args.DeviceState
        Try
            Me.Invoke(updateDeviceHandler)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same hand-off as gps_StateChanged, storing the position for UpdateData.
    ''' </summary>
    Protected Sub gps_LocationChanged(ByVal sender As Object, ByVal args As LocationChangedEventArgs)
        position = args.Position
        Try
            Me.Invoke(updateDataHandler)
        Catch ex As Exception

        End Try
    End Sub
#End Region


    'Refreshes
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Adds the interval in whole seconds, e.g. 1 for a 1000 ms interval; the result is stored
        ' as an Integer.
        tSeconds = tSeconds + (Timer1.Interval / 1000)

        If position.LongitudeValid = True And position.LatitudeValid = True Then
            updates = updates + 1

            ' Both stored coordinates must be non-zero, so a previous fix exactly on the equator
            ' or prime meridian counts as no fix.
            If (oldLat <> 0.0) And (oldLng <> 0.0) Then
                ' Haversine Formula
                Const earthRadiusKilometers As Double = 6371.0

                Dim dLat As Double = DegreesToRadians(position.Latitude - oldLat)
                Dim dLng As Double = DegreesToRadians(position.Longitude - oldLng)

                ' Haversine: a = sin²(dLat/2) + cos(lat1)·cos(lat2)·sin²(dLng/2) and c =
                ' 2·atan2(√a, √(1−a)). A 0.001° step north gives c ≈ 1.745e-5, about 0.1112 km or
                ' 0.0691 miles.
                Dim a As Double = System.Math.Sin(dLat / 2.0) * System.Math.Sin(dLat / 2.0) + System.Math.Cos(DegreesToRadians(oldLat)) * System.Math.Cos(DegreesToRadians(position.Latitude)) * System.Math.Sin(dLng / 2.0) * System.Math.Sin(dLng / 2.0)
                Dim c As Double = 2.0 * System.Math.Atan2(System.Math.Sqrt(a), System.Math.Sqrt(1.0 - a))

                Dim distance_km As Double = earthRadiusKilometers * c
                Dim distance_miles As Double = distance_km * 0.621371192
                ' Top speed uses the raw reported speed, not curSpeed, so it does not change with
                ' the units setting.
                If position.Speed > topSpeed Then topSpeed = position.Speed
                tDistM = tDistM + distance_miles
                tDistK = tDistK + distance_km

                averageSpeed = 0.0



                ' Shows the first five characters of the total in the chosen unit; shorter text
                ' falls back to the full string.
                If settingsUnits = "standard" Then
                    Try
                        lblMiles.Text = tDistM.ToString.Substring(0, 5)
                    Catch ex As Exception
                        lblMiles.Text = tDistM.ToString
                    End Try
                Else
                    Try
                        lblMiles.Text = tDistK.ToString.Substring(0, 5)
                    Catch ex As Exception
                        lblMiles.Text = tDistK.ToString
                    End Try
                End If
            End If

            ' The bar shows progress through the current mile: 2.37 miles gives 0.37, shown as 37.
            Dim mileFraction As Double = tDistM - Math.Floor(tDistM)
            Dim milePercent As Double = mileFraction * 100
            pbMile.Value = milePercent

            ' Example: 0.5 miles against a goal of 1.0 gives 50. If the bar rejects the value, the
            ' catch sets it to 100.
            Dim goalFraction As Double = tDistM / settingsGoal
            Dim goalPercent As Double = goalFraction * 100
            Try
                pbGoal.Value = goalPercent
            Catch ex As Exception
                pbGoal.Value = 100
            End Try
            ' The previous fix is updated only after the segment is measured, so each tick
            ' measures from the last valid fix.
            oldLat = position.Latitude
            oldLng = position.Longitude
        End If
        Try
            ' Runs on every tick, even without a valid fix, and shows the first five characters of
            ' each coordinate.
            lblLocation.Text = position.Longitude.ToString.Substring(0, 5)
        Catch ex As Exception
            lblLocation.Text = position.Longitude.ToString
        End Try
        Try
            lblLocation.Text = lblLocation.Text + "," + position.Latitude.ToString.Substring(0, 5)
        Catch ex As Exception
            lblLocation.Text = lblLocation.Text + "," + position.Latitude.ToString
        End Try
        If position.SatelliteCountValid Then
            lblLocation.Text = lblLocation.Text + " (" + position.SatelliteCount.ToString + ")"
        End If

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' 57.29578 is about 180/π, the number of degrees in one radian.
    ''' </summary>
    Private Function DegreesToRadians(ByVal degrees As Double) As Double
        Return degrees / 57.29578
    End Function

    ''' <summary>
    ''' Writes back the three "gpd0:" values that Form1_Load saved before setting them to zero.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim powerStateKey As RegistryKey = Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Control\Power\State\Unattended\", True)
        powerStateKey.SetValue("gpd0:", oldGPSRegistryUnattended)
        powerStateKey.Close()

        powerStateKey = Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Control\Power\State\Resuming\", True)
        powerStateKey.SetValue("gpd0:", oldGPSRegistryResuming)
        powerStateKey.Close()

        powerStateKey = Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Control\Power\State\Suspend\", True)
        powerStateKey.SetValue("gpd0:", oldGPSRegistrySuspend)
        powerStateKey.Close()
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gpsReceiver = New Gps()

        ' Creates the data folder before any file is opened in it. The KML subfolder is made the
        ' same way below.
        Dim folderInfo As DirectoryInfo = New DirectoryInfo(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\TrackMyRun.mobi")

        Try
            If (Not folderInfo.Exists) Then
                folderInfo.Create()
            End If
        Catch e2 As Exception
            Console.WriteLine("The process failed: {0}", e.ToString())
        End Try

        'Setup for Mileage Logging
        Dim writeMiles As FileStream
        ' Opening runs.log in Append mode and closing it creates an empty log if none exists,
        ' before viewLog reloads.
        writeMiles = New FileStream(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "/TrackMyRun.mobi/runs.log", FileMode.Append, FileAccess.Write)
        Dim writerMiles As New StreamWriter(writeMiles)
        writerMiles.Close()


        folderInfo = New DirectoryInfo(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\TrackMyRun.mobi\KML")
        Try
            If (Not folderInfo.Exists) Then
                folderInfo.Create()
            End If
        Catch e2 As Exception
            Console.WriteLine("The process failed: {0}", e.ToString())
        End Try


        'Setup for load of Mileage Log
        viewLog.ReloadLogs()

        'set GPS to run all the time
        Dim zeroSleep As Integer = 0
        'Unattended state
        Dim powerStateKey As RegistryKey = Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Control\Power\State\Unattended\", True)
        ' If the value is missing, 4 is kept as the value to restore. Then zero is written in its
        ' place.
        oldGPSRegistryUnattended = powerStateKey.GetValue("gpd0:", 4)
        powerStateKey.SetValue("gpd0:", zeroSleep)
        powerStateKey.Close()
        'resuming state
        powerStateKey = Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Control\Power\State\Resuming\", True)
        oldGPSRegistryResuming = powerStateKey.GetValue("gpd0:", 4)
        powerStateKey.SetValue("gpd0:", zeroSleep)
        powerStateKey.Close()
        'Suspend state
        powerStateKey = Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Control\Power\State\Suspend\", True)
        oldGPSRegistrySuspend = powerStateKey.GetValue("gpd0:", 4)
        powerStateKey.SetValue("gpd0:", zeroSleep)
        powerStateKey.Close()


        ' Both delegates must exist before the receiver opens, because the event callbacks Invoke
        ' them.
        updateDataHandler = New EventHandler(AddressOf UpdateData)
        updateDeviceHandler = New EventHandler(AddressOf UpdateDeviceState)

        ' The receiver is only opened later by StartLog, so no events come in during the rest of
        ' loading.
        AddHandler gpsReceiver.LocationChanged, New LocationChangedEventHandler(AddressOf Me.gps_LocationChanged)
        AddHandler gpsReceiver.DeviceStateChanged, New DeviceStateChangedEventHandler(AddressOf Me.gps_StateChanged)


        'Load Settings
        Dim fsSettings As FileStream = Nothing
        Try
            ' Reads groups of five lines: units, weight, goal, audio, GPS auto-load. A missing
            ' file, a short group or a parse error jumps to the catch. Values set before the
            ' failure stay, and a later full group overrides an earlier one.
            fsSettings = New FileStream(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "/TrackMyRun.mobi/settings.txt", FileMode.Open, FileAccess.Read)

            Dim readerSettings As New StreamReader(fsSettings)
            readerSettings.BaseStream.Seek(0, SeekOrigin.Begin)
            While readerSettings.Peek() > -1
                Dim eachLine As String = readerSettings.ReadLine()
                eachLine = eachLine.Replace(vbLf, "")

                settingsUnits = eachLine 'setting units
                eachLine = readerSettings.ReadLine()
                eachLine = eachLine.Replace(vbLf, "")

                settingsWeight = Double.Parse(eachLine) 'setting weight

                eachLine = readerSettings.ReadLine()
                eachLine = eachLine.Replace(vbLf, "")
                settingsGoal = Double.Parse(eachLine) 'goal

                eachLine = readerSettings.ReadLine()
                eachLine = eachLine.Replace(vbLf, "")
                settingsAudio = Boolean.Parse(eachLine) 'audio warning

                eachLine = readerSettings.ReadLine()
                eachLine = eachLine.Replace(vbLf, "")
                settingsGPSAutoLoad = Boolean.Parse(eachLine) 'GPS auto load
            End While
            readerSettings.Close()
        Catch ex As Exception
            If fsSettings IsNot Nothing Then fsSettings.Close()
        End Try

        'Reads Settings
        If settingsUnits = "metric" Then
            ' Only the headers change here. The numbers follow settingsUnits in UpdateData and
            ' Timer1_Tick.
            lblDistanceHeader.Text = "Kilometers"
            lblSpeedHeader.Text = "KMH"
            lblCurrentUnitHeader.Text = "KM"
        End If

    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        viewLog.Show()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        settings.Show()
    End Sub

    ''' <summary>
    ''' PictureBox1 to PictureBox3 start, stop and save, doing the same as MenuItem13 to MenuItem15.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        StartLog()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        StopLog()
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        SaveLog()
    End Sub

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Up Then

        End If

        If e.KeyCode = Keys.Down Then

        End If

        If e.KeyCode = Keys.Left Then

        End If

        If e.KeyCode = Keys.Right Then

        End If

        If e.KeyCode = Keys.Enter Then

        End If
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        About.Show()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' Clears the totals, the bars and the trail without writing any file. oldLat and oldLng
        ' stay, so the next tick measures from the last fix.
        tDistM = 0.0
        tDistK = 0.0
        topSpeed = 0.0
        tSeconds = 0
        pbGoal.Value = 0
        pbMile.Value = 0
        corrList = ""
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        debugLog.Show()
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        ' Only turns on logging to debugLog; MenuItem11 shows that window.
        storeDebug = True

    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        storeDebug = False
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        StartLog()
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        StopLog()
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        SaveLog()
    End Sub
End Class
