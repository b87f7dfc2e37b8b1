' Tracks a run from GPS fixes and keeps the display strings, progress bars and totals that other
' code reads. SetupDefaults must run first: it creates the receiver and wires its events, creates
' the data folder, runs.log and the KML folder, saves the GPS power-state registry values and
' writes zero over them, then reads settings.txt. Each location event stores the fix and calls
' UpdateData, which, while logging is active and more than five seconds have passed since the last
' counted fix, adds the step's distance, time, speed and calories. StartLog and StopLog open and
' close the receiver and toggle loggingActive. SaveLog writes the run to runs.log and a KML track,
' then clears the run as ResetRun does, and AppClosing writes the saved power values back.
Imports System
Imports System.IO
Imports Microsoft.Win32
Imports System.Media
Imports System.Text


Module RunTracker
    ''' <summary>
    ''' "standard" selects miles for milesString and unscaled speeds; any other value selects
    ''' kilometres and 1.6 scaling. It is the first line of settings.txt.
    ''' </summary>
    Public settingsUnits As String = "standard"
    Public settingsWeight As Double = 150
    ''' <summary>
    ''' Goal distance in miles, since goalBar divides tDistM by it; a goal of zero makes the Integer
    ''' conversion overflow, so goalBar becomes 100.
    ''' </summary>
    Public settingsGoal As Double = 1
    Public settingsAudio As Boolean = True
    Public settingsGPSAutoLoad As Boolean = False
    ''' <summary>
    ''' When True, MPHString shows the receiver's speed; when False, it shows the speed computed
    ''' from the last counted step.
    ''' </summary>
    Public settingsGPSSpeed As Boolean = false
    Private WithEvents gps As Microsoft.WindowsMobile.Samples.Location.Gps
    Public isSmartphone As Boolean = false
    Public displayOff As Boolean = false
    Public storeDebug As Boolean = false
    Public audioMile As Boolean = false
    Public audioDistance As Boolean = false
    Public audioTime As Boolean = false
    Public audioPace As Boolean = false
    Public audioToneOnly As Boolean = False

    ''' <summary>
    ''' device and position hold the latest event arguments; the GPS event handlers set them before
    ''' invoking UpdateDeviceState and UpdateData, which read them.
    ''' </summary>
    Private device As Microsoft.WindowsMobile.Samples.Location.GpsDeviceState
    Private position As Microsoft.WindowsMobile.Samples.Location.GpsPosition
    Private updates As Integer
    ''' <summary>
    ''' Seconds of counted steps only; each Double sum is rounded when stored in this Integer.
    ''' </summary>
    Private tSeconds  As Integer
    Public loggingActive As Boolean = false

    ''' <summary>
    ''' Filled by SetupDefaults from the registry and written back by AppClosing.
    ''' </summary>
    Private oldGPSRegistryUnattended As Integer
    Private oldGPSRegistryResuming As Integer
    Private oldGPSRegistrySuspend As Integer
    Private oldAudioRegistryUnattended As Integer
    Private oldAudioRegistryResuming As Integer
    Private oldAudioRegistrySuspend As Integer

    Private updateDataHandler As EventHandler
    Private updateDeviceHandler As EventHandler

    Public locationString As String = ""
    Public milesString As String = ""
    Public MPHString As String = ""
    Public calsString As String = ""
    Public paceString As String = ""
    Public mileBar As Integer = 0
    Public goalBar As Integer = 0
    ''' <summary>
    ''' Last fix that passed the five-second gate; zero in either coordinate means there is no
    ''' previous fix, so the next valid fix only seeds it.
    ''' </summary>
    Private oldLat As Double = 0
    Private oldLng As Double = 0
    ''' <summary>
    ''' Both totals grow from the same step, so tDistM is about 0.62 of tDistK.
    ''' </summary>
    Private tDistM as Double = 0
    Private tDistK as Double = 0
    Private startTime As String = ""

    Private averageSpeed As Double = 0
    Private realSpeed As Double = 0
    Private topSpeed As Double = 0
    ''' <summary>
    ''' One "longitude,latitude" line per counted step, in the order KML coordinates expect; the
    ''' seeding fix is not added, so the track starts at the second fix.
    ''' </summary>
    Private corrList As String = ""
    ''' <summary>
    ''' Time of the last fix that passed the gate, or of the last reset; each step's elapsed time is
    ''' measured from it.
    ''' </summary>
    Private lastCoorRead As DateTime = Now()
    Private caloriesBurnt As Double = 0

    Private previousMile As Double = 0
    Private hitGoal As Boolean = False

    ''' <summary>
    ''' No Try wraps these steps, so a missing key raises an exception to the caller. If
    ''' SetupDefaults never saved the values, the fields still hold 0 and 0 is written.
    ''' </summary>
    Public Sub AppClosing()
        Dim powerStateKey As Microsoft.Win32.RegistryKey
        powerStateKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Control\Power\State\Unattended\", True)
        powerStateKey.SetValue("gpd0:", oldGPSRegistryUnattended)
        powerStateKey.Close()

        powerStateKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Control\Power\State\Resuming\", True)
        powerStateKey.SetValue("gpd0:", oldGPSRegistryResuming)
        powerStateKey.Close()

        powerStateKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Control\Power\State\Suspend\", True)
        powerStateKey.SetValue("gpd0:", oldGPSRegistrySuspend)
        powerStateKey.Close()
    End Sub

    Public Sub SetupDefaults()
        gps = New Microsoft.WindowsMobile.Samples.Location.Gps
        AddHandler gps.LocationChanged, AddressOf gps_LocationChanged
        AddHandler gps.DeviceStateChanged, AddressOf gps_StateChanged

        Dim folderInfo As DirectoryInfo

        ' Create Runs Folder
        folderInfo = new DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)  & "\TrackMyRun.mobi")
        ' A failure is only printed, and the FileStream that follows then raises its own
        ' exception.
        try
            if(Not folderInfo.Exists)
            folderInfo.Create()
            end if
            Catch e As Exception
                Console.WriteLine("The process failed: {0}", e.ToString())
        End Try
        ' Create Log with blank
        Dim fs As New FileStream(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)  & "/TrackMyRun.mobi/runs.log", FileMode.Append, FileAccess.Write)
        ' FileMode.Append creates runs.log when it is missing and leaves existing content alone;
        ' nothing is written before closing.
        Dim sw As StreamWriter = New StreamWriter(fs)
        sw.Close()
        fs.Close()
        ' Create KML Files Folder
        folderInfo = new DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)  & "\TrackMyRun.mobi\KML")
        try
            if(Not folderInfo.Exists)
            folderInfo.Create()
            end if
            Catch e As Exception
                Console.WriteLine("The process failed: {0}", e.ToString())
        End Try

        Try
            viewLog.ReloadLogs()
        Catch ex As Exception

        End Try


        Dim powerStateKey As Microsoft.Win32.RegistryKey

        ' gpd0: is set to zero in the Unattended, Resuming and Suspend states. Saved values
        ' default to 4 when gpd0: is absent, so AppClosing then writes 4.
        Dim zeroSleep As Integer = 0
        Try
            powerStateKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Control\Power\State\Unattended\", True)
            oldGPSRegistryUnattended = powerStateKey.GetValue("gpd0:", 4)
            powerStateKey.SetValue("gpd0:", zeroSleep)
            powerStateKey.Close()

            powerStateKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Control\Power\State\Resuming\", True)
            oldGPSRegistryResuming = powerStateKey.GetValue("gpd0:", 4)
            powerStateKey.SetValue("gpd0:", zeroSleep)
            powerStateKey.Close()

            powerStateKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Control\Power\State\Suspend\", True)
            oldGPSRegistrySuspend = powerStateKey.GetValue("gpd0:", 4)
            powerStateKey.SetValue("gpd0:", zeroSleep)
            powerStateKey.Close()
        Catch ex As Exception
            ' A missing or unwritable key skips the remaining keys, whose saved fields stay 0 and
            ' are later written back by AppClosing.
            MsgBox("Failed to modify power settings")
        End Try

        ' Created here because the GPS event handlers invoke these delegates. VB relaxed delegate
        ' conversion lets the parameterless UpdateDeviceState back an EventHandler.
        updateDataHandler = New EventHandler(AddressOf UpdateData)
        updateDeviceHandler = New EventHandler(AddressOf UpdateDeviceState)
        startTime = DateTime.Now().ToString()

        fs = New FileStream(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "/TrackMyRun.mobi/settings.txt", FileMode.OpenOrCreate, FileAccess.Read)
        Dim sr As StreamReader = New StreamReader(fs)
        Try
            sr.BaseStream.Seek(0, SeekOrigin.Begin)
            Dim line As String
            ' Expected format: eleven lines in fixed order: units, weight and goal, then eight
            ' Booleans. A further block of eleven overrides the first. ReadLine returns Nothing at
            ' the end of a short file, so Replace throws; that exception, or a parse failure, ends
            ' reading. Fields already assigned keep their new values and the rest keep their
            ' defaults.
            While Not sr.EndOfStream
                line = sr.ReadLine()
                line = line.Replace ( vbLf , "")
                settingsUnits = line
                line = sr.ReadLine()
                line = line.Replace ( vbLf , "")
                settingsWeight = Double.Parse(line)
                line = sr.ReadLine()
                line = line.Replace ( vbLf , "")
                settingsGoal = Double.Parse(line)
                line = sr.ReadLine()
                line = line.Replace ( vbLf , "")
                settingsAudio = Boolean.Parse(line)
                line = sr.ReadLine()
                line = line.Replace ( vbLf , "")
                settingsGPSAutoLoad = Boolean.Parse(line)
                line = sr.ReadLine()
                line = line.Replace ( vbLf , "")
                settingsGPSSpeed = Boolean.Parse(line)
                'audio
                line = sr.ReadLine()
                line = line.Replace ( vbLf , "")
                audioMile = Boolean.Parse(line)
                line = sr.ReadLine()
                line = line.Replace ( vbLf , "")
                audioDistance = Boolean.Parse(line)
                line = sr.ReadLine()
                line = line.Replace ( vbLf , "")
                audioTime = Boolean.Parse(line)
                line = sr.ReadLine()
                line = line.Replace ( vbLf , "")
                audioPace = Boolean.Parse(line)
                line = sr.ReadLine()
                line = line.Replace ( vbLf , "")
                audioToneOnly = Boolean.Parse(line)
            End While

        Catch ex As Exception
        End Try
        sr.Close
        fs.Close

    End Sub

    ''' <summary>
    ''' The GPS is reopened whenever the last reported state differs from 1, including states that
    ''' follow a close.
    ''' </summary>
    Public Sub UpdateDeviceState()
        ' Open the GPS if it is already closed by
        ' pressing the button or turning the application
        ' on or off
        if device.DeviceState <> 1 then
            gps.Open()
        end if
    End Sub

    Public Sub UpdateData(ByVal sender As Object, ByVal args As EventArgs)
        Dim tLog As String = "s: "
        locationString = ""
        Try
            ' Substring(0,5) keeps five characters, for example -1.234567 becomes "-1.23". Shorter
            ' text such as "51.5" throws, and the catch uses the full text.
            locationString = position.Longitude.ToString().Substring(0,5)
                Catch e as Exception
                locationString = position.Longitude.ToString()
                
            End Try
        Try
            locationString = locationString & "," & position.Latitude.ToString().Substring(0,5)
                Catch e as Exception
                    locationString = locationString & "," & position.Latitude.ToString()
            End Try

        Dim currentTime As DateTime = Now()
        Dim elapsed As TimeSpan = currentTime.Subtract(lastCoorRead)


        ' Moved cals readings to every 5 seconds rather than unrealistically fast updates!
        If elapsed.TotalSeconds > 5 And loggingActive Then
            tLog = tLog & "5sec "
            If position.LatitudeValid And position.LongitudeValid Then
                ' The first valid fix only seeds oldLat/oldLng below and adds no distance; like
                ' each counted fix, it starts the wait for the next step. A stored fix lying
                ' exactly on the equator or the prime meridian also counts as no previous fix.
                If Not oldLat = 0 And Not oldLng = 0 Then
                    tLog = tLog & " gPos"

                    corrList = corrList & position.Longitude.ToString() & "," & position.Latitude.ToString() & vbLf
                    ' Uses the same elapsed value as the calorie and speed steps below, so time
                    ' and distance cover the same interval.
                    tSeconds = tSeconds + elapsed.TotalSeconds
                    ' Haversine distance with an Earth radius of 6371 km, so d is in kilometres.
                    ' Example: moving 0.001 degrees of latitude gives dLat ≈ 1.745e-5 rad and d ≈
                    ' 0.111 km, so md ≈ 0.069 miles.
                    Dim R as Double = 6371
                    Dim dLat as Double = DegreesToRadians(position.Latitude - oldLat)
                    Dim dLng as Double = DegreesToRadians(position.Longitude - oldLng)
    
                    Dim a as Double = Math.Sin(dLat/2) * Math.Sin(dLat/2) + Math.Cos(DegreesToRadians(oldLat)) * Math.Cos(DegreesToRadians(position.Latitude)) * Math.Sin(dLng/2) * Math.Sin(dLng/2)
                    Dim c as Double = 2 * Math.Atan2(Math.Sqrt(a), Math.Sqrt(1-a))
                    Dim d as Double = R * c
                    Dim md as Double = d * 0.621371192

                    ' The total from before this step is kept so the whole-mile check below can
                    ' see a boundary being crossed.
                    previousMile = tDistM

                    tDistM = tDistM + md
                    tDistK = tDistK + d
                    If position.Speed > topSpeed Then topSpeed = position.Speed
                    ' Always in miles per hour. Example: 0.5 miles over 300 counted seconds gives
                    ' 6. tSeconds is at least 5 here because each counted step waited more than
                    ' five seconds.
                    averageSpeed = tDistM / tSeconds * 3600

                    ' Int truncates, so going from 0.98 to 1.03 compares 0 with 1 and plays the
                    ' sound once per mile crossed.
                    If Int(previousMile) < Int(tDistM) AndAlso audioMile Then
                    ' play mile passed sound!
                        Dim ms as New MemoryStream(My.Resources.milepassed)
                        Dim p as New SoundPlayer(ms)
                        p.Load
                        p.Play
                        ms.Dispose
                        End If

                    previousMile = tDistM

                    ' Fraction of the current mile as a percent, for example 2.37 miles gives 37.
                    ' The Integer assignment rounds it.
                    Dim newMile as Double = (tDistM - Math.Floor(tDistM)) * 100

                    Try
                        mileBar = newMile
                            Catch s as Exception
                                mileBar = 100
                    End Try
                    ' Can pass 100, for example 1.5 miles against a goal of 1 gives 150. A zero
                    ' goal gives Infinity or NaN, whose conversion throws, so the catch sets 100.
                    Dim newGoal as Double = (tDistM / settingsGoal) * 100
                    Try
                        goalBar = newGoal
                    Catch s as Exception
                        goalBar = 100
                    End Try

                    If settingsUnits = "standard" Then
                            
                        Try
                           milesString = tDistM.ToString().Substring(0,5)
                        Catch e as Exception
                            milesString = tDistM.ToString()
                        End Try
                    Else
                        Try   
                            milesString = tDistK.ToString().Substring(0,5)
                            Catch e as Exception
                                milesString = tDistK.ToString()
                        End Try
                    End If

                    ' Step speed in miles per hour, md × 3600 / elapsed seconds. Example: 0.02
                    ' miles in 10 s gives 7.2.
                    Dim perMin As Double = 60 / elapsed.TotalSeconds
                    realSpeed = md * perMin * 60

                    ' Below 0.4 no calories are added for the step, although the distance and time
                    ' above still count.
                    If realSpeed > 0.4 Then

                        Dim caloriesThisPeriod As Double = 0
                        Dim caloriesWeight as Double = 0
    
                        ' Assigning to an Integer rounds the weight, so 150.6 counts as 151.
                        Dim weight as Integer = settingsWeight
                        ' Do Calculations in here

                        If realSpeed < 3.5 Then
                            caloriesWeight = 0.032
                        Else
                            If realSpeed < 4 Then
                                caloriesWeight = 0.036
                            Else
                                If realSpeed < 4.5 Then
                                    caloriesWeight = 0.04
                                Else
                                    caloriesWeight = 0.046
                                End If
                            End If
                        End If


                        ' Example: 150 lb, 10 s at 7.2 gives 150 × (10/60) × 0.046 ≈ 1.15
                        ' calories.
                        caloriesThisPeriod = weight * (elapsed.TotalSeconds / 60) * caloriesWeight
                       
                        caloriesBurnt = caloriesBurnt + caloriesThisPeriod

                        calsString = Math.Round(caloriesBurnt).ToString()
                    Else
                        ' slow run, too slow to measure accurately
                    End If


                    
                End If
                ' Runs for the seeding fix and for each counted fix, so each starts the next
                ' five-second wait.
                oldLat = position.Latitude
                oldLng = position.Longitude
                lastCoorRead = DateTime.Now()
            End If
        End If


        ' This part runs on every location event, whatever loggingActive is and whether the gate
        ' passed.
        If position.SpeedValid Then
            tLog = tLog & " gSpeed"

            Dim getSpeed As Double
            Dim getRealSpeed As Double = realSpeed

            If settingsUnits = "standard" Then
                getSpeed = position.Speed
            Else
                ' Any value other than "standard" scales the GPS speed and the step's speed by 1.6.
                getSpeed = position.Speed * 1.6
                getRealSpeed = realSpeed * 1.6
            End If

            ' Pace is minutes per unit, 60 / speed. Example: 7 gives 8.571, so minutes is 8, secs
            ' is Int(34.28), which is 34, and the result is "8:34". A single-digit secs is
            ' zero-padded, as in "8:05".
            If position.Speed > 0 Then
                ' Work out pace here!
                Dim paceMinutes as Double = 60 / getSpeed
                Dim minutes as Integer = Int(paceMinutes)
                Dim secs as Integer = Int(60 * (paceMinutes - minutes))
                If secs.ToString().Length = 1 Then
                    paceString = minutes.ToString() & ":0" & secs.ToString()
                Else
                    paceString = minutes.ToString() & ":" & secs.ToString()
                End If

            End If


            ' Four characters are kept, for example 7.2857 becomes "7.28". Shorter text throws,
            ' and the catch uses the full string.
            Try
                If settingsGPSSpeed Then
                    MPHString = getSpeed.ToString.Substring(0,4)
                Else
                    MPHString = getRealSpeed.ToString.Substring(0,4)
                End If
            Catch s as exception
                If settingsGPSSpeed Then
                    MPHString = getSpeed.ToString()
                Else
                    MPHString = getRealSpeed.ToString()
                End If
            End Try
            
        End If
        

        Try
            ' tLog records which stages ran for this event, such as "s: 5sec  gPos gSpeed".
            If storeDebug Then
                debugLog.lstLog.Items.Add(tLog)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The state is stored before the handler runs because UpdateDeviceState reads device.
    ''' Exceptions from the handler are discarded.
    ''' </summary>
    Public Sub gps_StateChanged(ByVal sender As Object, ByVal args As Microsoft.WindowsMobile.Samples.Location.DeviceStateChangedEventArgs)
        device = args.DeviceState
        Try
            updateDeviceHandler.Invoke(sender, args)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The position is stored before UpdateData reads it, and exceptions from the update are
    ''' discarded so event delivery continues.
    ''' </summary>
    Public Sub gps_LocationChanged(ByVal sender As Object, ByVal args As Microsoft.WindowsMobile.Samples.Location.LocationChangedEventArgs)
        position = args.Position
        Try
            updateDataHandler.Invoke(sender, args)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' 57.29578 is the number of degrees in one radian, 180/π.
    ''' </summary>
    Public Function DegreesToRadians(ByVal degrees As Double) As Double
        Return degrees / 57.29578
    End Function

    ''' <summary>
    ''' lastCoorRead is not reset here, so when the last gate pass was long ago the first valid fix
    ''' passes the gate at once.
    ''' </summary>
    Public Sub StartLog()
        If storeDebug Then
            debugLog.lstLog.Items.Add("starting!!!")
        End If
        gps.Open
        locationString = "trying to lock"
        loggingActive = True
    End Sub

    ''' <summary>
    ''' Totals and oldLat/oldLng are kept. After StartLog, the first counted step spans the pause,
    ''' so its distance and its elapsed time both include the stopped period.
    ''' </summary>
    Public Sub StopLog()
        gps.Close
        locationString = "no lock"
        loggingActive = False
    End Sub

    ' Writes the details to the runs.log and CREATES the KML!!!

    Public Sub SaveLog()
        ' A run with no distance writes nothing and keeps its state.
        If tDistM > 0 Then
            Dim stLogLine As String = ""
            Dim stDistance As String = tDistM.ToString()
            If stDistance.Length > 5 Then 
                stDistance = stDistance.Substring(0,5)
            End If
            Dim runTitle As String = "RUN ID: " & viewLog.runCount.ToString & " on " & DateTime.Now().ToString
            ' HTML line breaks are used because this text becomes the KML description. The labels
            ' say miles and MPH whatever the units setting.
            stLogLine = startTime & " to " & DateTime.Now().ToString & "<br />" & vbLf
            stLogLine = stLogLine & "Distance: " & stDistance & " miles<br />" & vbLf
            stLogLine = stLogLine & "Top Speed: " & topSpeed.ToString() & " MPH<br />" & vbLf
            stLogLine = stLogLine & "Avg Speed: " & averageSpeed.ToString() & " MPH<br />"

            locationString = "no lock"

            ' Save log line
            Dim fs As New FileStream(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)  & "/TrackMyRun.mobi/runs.log", FileMode.Append, FileAccess.Write)
            ' Appends one comma-separated record: run count, distance, seconds, start, end,
            ' average and top speed. The explicit vbLf plus WriteLine's own newline leave a blank
            ' line after each record.
            Dim sw As StreamWriter = New StreamWriter(fs)
            sw.BaseStream.Seek(0, SeekOrigin.End)
            sw.WriteLine(viewLog.runCount.ToString() & "," & stDistance & "," & tSeconds.ToString() & "," & startTime & "," & DateTime.Now().ToString() & "," & averageSpeed.ToString() & "," & topSpeed.ToString() & vbLf)
            sw.Close

            gps.Close
            tDistM = 0
            tSeconds = 0

            ' Write KML!!!!
            'Create filestream
            fs = New FileStream(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)  & "/TrackMyRun.mobi/KML/run_" & viewLog.runCount.ToString() & ".kml", FileMode.Create, FileAccess.Write)
            ' Named by the current run count; FileMode.Create overwrites an earlier file with the
            ' same count.
            sw = New StreamWriter(fs)
            sw.WriteLine ( "<?xml version=""1.0"" encoding=""UTF-8""?>")
            sw.WriteLine ( "<kml xmlns=""http://www.opengis.net/kml/2.2"">")
            sw.WriteLine ( "<Document>")
            sw.WriteLine ( "<name>" & runTitle & "</name>")
            sw.WriteLine ( "<description>" & stLogLine & "</description>")
            sw.WriteLine ( "<Style id=""yellowLineGreenPoly"">")
            sw.WriteLine ( "<LineStyle>")
            sw.WriteLine ( "<color>ff170cac</color>")
            sw.WriteLine ( "<width>4</width>")
            sw.WriteLine ( "</LineStyle>")
            sw.WriteLine ( "<PolyStyle>")
            sw.WriteLine ( "<color>ff170cac</color>")
            sw.WriteLine ( "</PolyStyle>")
            sw.WriteLine ( "</Style>")
            sw.WriteLine ( "<Placemark>")
            sw.WriteLine ( "<name>" & runTitle & "</name>")
            sw.WriteLine ( "<description>" & stLogLine & "</description>")
            sw.WriteLine ( "<styleUrl>#yellowLineGreenPoly</styleUrl>")
            sw.WriteLine ( "<LineString>")
            sw.WriteLine ( "<extrude>1</extrude>")
            sw.WriteLine ( "<tessellate>1</tessellate>")
            sw.WriteLine ( "<altitudeMode>absolute</altitudeMode>")
            sw.WriteLine ( "<coordinates>")
            ' Each corrList line is one longitude,latitude tuple inside the coordinates element.
            sw.WriteLine(corrList)
            sw.WriteLine ( "</coordinates>")
            sw.WriteLine ( "</LineString>")
            sw.WriteLine ( "</Placemark>")
            sw.WriteLine ( "</Document>")
            sw.WriteLine ( "</kml>")
            sw.Close
            corrList = ""
            ' Called only after both files are written and closed.
            viewLog.ReloadLogs()

            ' Clears the same run fields as ResetRun, but milesString, calsString and both bars
            ' keep their last values until ResetRun runs.
            tSeconds = 0
            corrList = ""
            updates = 0

            tDistM = 0
            tDistK = 0
            averageSpeed = 0
            realSpeed = 0
            topSpeed = 0
            corrList = ""
            lastCoorRead = Now()
            caloriesBurnt = 0
            oldLat = 0
            oldLng = 0
            
            ' The next run's start time is taken here, as in SetupDefaults and ResetRun.
            startTime = DateTime.Now().ToString()

            ' The receiver was already closed above; clearing the flag stops UpdateData from
            ' counting steps.
            loggingActive = false
        End If
    End Sub

    ''' <summary>
    ''' Clears the run without writing any file and leaves the receiver and loggingActive unchanged,
    ''' so an active log keeps counting from the next valid fix, which only seeds a new position.
    ''' </summary>
    Public Sub ResetRun()
        tSeconds = 0
        corrList = ""
        updates = 0

        tDistM = 0
        tDistK = 0
        averageSpeed = 0
        realSpeed = 0
        topSpeed = 0
        corrList = ""
        lastCoorRead = Now()
        caloriesBurnt = 0
        oldLat = 0
        oldLng = 0
        startTime = DateTime.Now().ToString()
        milesString = ""
        calsString = ""
        mileBar = 0
        goalBar = 0
    End Sub

End Module
