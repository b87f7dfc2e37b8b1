' Edits the run-tracking preferences held in shared RunTracker fields. On load, the controls are
' filled from those fields. On save, weight and goal are checked first, then settings.txt under
' the user's application-data folder is rewritten with one value per line: units, weight, goal,
' three general flags, then five audio flags. The same values are copied back into RunTracker, and
' the PPCRunForm unit headers are relabelled to match.
Imports System.IO
Public Class settings
    ''' <summary>
    ''' Hides the form without writing the file or changing any RunTracker value.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Hide()
    End Sub

    'Save the information to disk
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Weight and goal are read before settings.txt is replaced, so an empty or non-numeric one
        ' leaves the file and every setting as they were.
        Dim weight, goal As Double
        If Not Double.TryParse(txtWeight.Text, weight) Or Not Double.TryParse(txtGoal.Text, goal) Then
            MsgBox("Weight and goal must be numbers")
            Exit Sub
        End If
        ' FileMode.Create truncates an existing file or creates a new one, so every save rewrites
        ' the whole file; the TrackMyRun.mobi folder must already exist or this throws.
        Dim settingsFileStream As New FileStream(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "/TrackMyRun.mobi/" & "settings.txt", FileMode.Create, FileAccess.Write)
        Dim settingsStream As New StreamWriter(settingsFileStream)
        settingsStream.BaseStream.Seek(0, SeekOrigin.Begin)
        If rbUnit.Checked Then
            settingsStream.WriteLine("standard")
            RunTracker.settingsUnits = "standard"
        Else
            settingsStream.WriteLine("metric")
            RunTracker.settingsUnits = "metric"
        End If
        ' The text is written exactly as typed, while RunTracker gets the parsed number, so
        ' "150.50" is stored in the file but kept in memory as 150.5.
        settingsStream.WriteLine(txtWeight.Text)
        RunTracker.settingsWeight = weight
        settingsStream.WriteLine(txtGoal.Text)
        RunTracker.settingsGoal = goal

        If cbxAudio.Checked Then
            settingsStream.WriteLine("true")
            RunTracker.settingsAudio = True
        Else
            settingsStream.WriteLine("false")
            RunTracker.settingsAudio = False
        End If
        If cbxAutoGPS.Checked Then
            settingsStream.WriteLine("true")
            RunTracker.settingsGPSAutoLoad = True
        Else
            settingsStream.WriteLine("false")
            RunTracker.settingsGPSAutoLoad = False
        End If
        If cbxGPSSpeed.Checked Then
            settingsStream.WriteLine("true")
            RunTracker.settingsGPSSpeed = True
        Else
            settingsStream.WriteLine("false")
            RunTracker.settingsGPSSpeed = False
        End If

        '
        'Audio Settings
        '
        settingsStream.WriteLine(chbMileAudio.Checked.ToString())
        RunTracker.audioMile = chbMileAudio.Checked
        ' These audio lines use Boolean.ToString, which writes True or False with a capital,
        ' unlike the lowercase true and false written for the three flags above.
        settingsStream.WriteLine(chbDistanceAudio.Checked.ToString())
        RunTracker.audioDistance = chbDistanceAudio.Checked
        settingsStream.WriteLine(chbTimeAudio.Checked.ToString())
        RunTracker.audioTime = chbTimeAudio.Checked
        settingsStream.WriteLine(chbPaceAudio.Checked.ToString())
        RunTracker.audioPace = chbPaceAudio.Checked
        settingsStream.WriteLine(chbToneOnly.Checked.ToString())
        RunTracker.audioToneOnly = chbToneOnly.Checked

        ' Closing the writer first flushes its buffered lines into the file stream before that
        ' stream is closed.
        settingsStream.Close()
        settingsFileStream.Close()

        ' Any units value other than metric, including standard, gives the mile labels.
        If RunTracker.settingsUnits = "metric" Then
            PPCRunForm.lblDistanceHeader.Text = "Kilometers"
            PPCRunForm.lblSpeedHeader.Text = "KMH"
            PPCRunForm.lblCurrentUnitHeader.Text = "KM"
        Else
            PPCRunForm.lblDistanceHeader.Text = "Miles"
            PPCRunForm.lblSpeedHeader.Text = "MPH"
            PPCRunForm.lblCurrentUnitHeader.Text = "Miles"
        End If
    End Sub

    Private Sub settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the exact string standard selects rbUnit; any other value, including an empty one,
        ' selects rbUnits.
        If RunTracker.settingsUnits = "standard" Then
            rbUnit.Checked = True
        Else
            rbUnits.Checked = True
        End If
        txtWeight.Text = RunTracker.settingsWeight.ToString
        txtGoal.Text = RunTracker.settingsGoal.ToString
        cbxAudio.Checked = RunTracker.settingsAudio
        cbxAutoGPS.Checked = RunTracker.settingsGPSAutoLoad
        cbxGPSSpeed.Checked = RunTracker.settingsGPSSpeed
        'Adio Settings
        chbDistanceAudio.Checked = RunTracker.audioDistance
        chbMileAudio.Checked = RunTracker.audioMile
        chbPaceAudio.Checked = RunTracker.audioPace
        chbTimeAudio.Checked = RunTracker.audioTime
        chbToneOnly.Checked = RunTracker.audioToneOnly
    End Sub
End Class
