''' <summary>
''' Drives the Pocket PC screen with fixes passed straight to RunTracker and checks several results:
''' the figures shown, the runs.log line and KML file that saving writes, viewLog's list and totals,
''' resetting, and crossing a mile with its sound on. The 5.1 s sleeps cover RunTracker's 5 s before
''' each counted fix. Pump gives the screen time to show RunTracker's figures on its labels.
''' </summary>
Public Class RunTests
    Inherits Sandbox

    Private ReadOnly screen As PPCRunForm

    ''' <summary>The Pocket PC screen just started: no run yet, and no start time.</summary>
    Public Sub New()
        RunTracker.ResetRun()
        ' A shared field keeps its value from one test instance to the next in the same process;
        ' startTime is private, so it is cleared through reflection.
        GetType(RunTracker).GetField("startTime", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, "")
        screen = Device.Forms.PPCRunForm
        screen.Show()
    End Sub

    ''' <summary>
    ''' Starts the run and, with RunTracker's 5 s before each counted fix, seeds the start and walks
    ''' 0.001 degrees of latitude north at 6 MPH: 0.0691 miles in 5.1 s.
    ''' </summary>
    Private Sub RunOneStep()
        screen.MenuItem13.PerformClick()
        Threading.Thread.Sleep(5100)
        Fix("51.500,-0.12,6")
        Threading.Thread.Sleep(5100)
        Fix("51.501,-0.12,6")
    End Sub

    <Fact>
    Public Sub FixesGiveDistanceSpeedPaceAndCaloriesWhileRunning()
        RunOneStep()
        Pump(1100)
        Assert.Equal("0.069", screen.lblMiles.Text)
        ' The speed comes from distance over time, 0.0691 × 3600 / 5.1 ≈ 48.8, not from the fix's
        ' 6; the pace of 10:00 is 60 / 6 minutes, from the fix's speed.
        Assert.InRange(Double.Parse(screen.lblMPH.Text), 40, 50)
        Assert.Equal("10:00", screen.lblPace.Text)
        Assert.Equal("1", screen.lblCals.Text)
        Assert.Equal(7, screen.pbMile.Value)
        ' With the default goal of 1 mile, the goal bar shows the same value as the mile bar.
        Assert.Equal(7, screen.pbGoal.Value)

        screen.MenuItem14.PerformClick()
        Threading.Thread.Sleep(5100)
        Fix("51.502,-0.12,6")
        ' After MenuItem14, a fix a further 0.001 degrees north must leave the distance unchanged.
        Assert.Equal("0.069", RunTracker.milesString)

        RunTracker.settingsUnits = "metric"
        screen.MenuItem13.PerformClick()
        Fix("51.502,-0.12,6")
        Assert.Equal("0.222", RunTracker.milesString)
        Assert.Equal("6:14", RunTracker.paceString)
        Dim kmh As Double = Double.Parse(RunTracker.MPHString)
        RunTracker.settingsUnits = "standard"
        ' A fix in standard units recomputes MPHString in miles, so both readings of the same
        ' speed can be compared.
        Fix("51.502,-0.12,6")
        ' The ratio of km/h to MPH is the kilometre-per-mile factor, about 1.609.
        Assert.InRange(kmh / Double.Parse(RunTracker.MPHString), 1.59, 1.61)
    End Sub

    <Fact>
    Public Sub SaveRunWritesTheLogAndRouteThatViewLogLists()
        Dim runsLog As String = Path.Combine(DataFolder, "runs.log")
        RunTracker.settingsWeight = 300
        screen.MenuItem15.PerformClick()
        Assert.Equal("", File.ReadAllText(runsLog))
        Assert.Empty(Directory.GetFiles(Path.Combine(DataFolder, "KML")))

        RunOneStep()
        screen.MenuItem15.PerformClick()
        Dim fields As String() = File.ReadAllLines(runsLog)(0).Split(","c)
        Assert.Equal({"0", "0.069"}, fields.Take(2))
        Dim seconds As Double = Double.Parse(fields(2))
        Assert.InRange(seconds, 5, DateTime.Parse(fields(4)).Subtract(DateTime.Parse(fields(3))).TotalSeconds)
        ' The start is about 10.2 s before saving, so the average is near 0.069 × 3600 / 10.2 ≈
        ' 24.4; the range allows a distance anywhere from 0.069 to 0.0695.
        Assert.InRange(Double.Parse(fields(5)), 0.069 * 3600 / seconds, 0.0695 * 3600 / seconds)
        Assert.Equal("6", fields(6))
        ' KML writes longitude before latitude.
        Assert.Contains("-0.12,51.501", File.ReadAllText(Path.Combine(DataFolder, "KML", "run_0.kml")))

        screen.MenuItem4.PerformClick()
        Dim logScreen As viewLog = Device.Forms.viewLog
        Assert.Equal("0.069 miles on " & fields(3), logScreen.lstLogs.Items(0))
        Assert.Contains("Top Speed: 6", logScreen.lblDetails.Text)
        Assert.Matches("^Total Miles: 0\.069; Total Time: 0:00:1[0-9]$", logScreen.lblTotals.Text)

        ' Saving starts a fresh run, so another step gives 0.069 again rather than 0.138.
        RunOneStep()
        Assert.Equal("0.069", RunTracker.milesString)
        Assert.Equal("1", RunTracker.calsString)
    End Sub

    <Fact>
    Public Sub ViewMapWantsARunAndViewLogTotalsWholeDays()
        screen.MenuItem4.PerformClick()
        Dim logScreen As viewLog = Device.Forms.viewLog
        logScreen.MenuItem5.PerformClick()

        File.WriteAllText(Path.Combine(DataFolder, "runs.log"), "0,2.000,90000,12/15/2026 09:00:00,12/16/2026 10:00:00,1,1" & vbLf & vbLf)
        logScreen.ReloadLogs()
        ' 90000 s is 25 hours, shown as 25:00:00, so hours do not wrap at a day, and 2.000 miles
        ' shows as 2.
        Assert.Equal("Total Miles: 2; Total Time: 25:00:00", logScreen.lblTotals.Text)
    End Sub

    <Fact>
    Public Sub ResetRunClearsTheScreensFigures()
        RunOneStep()
        screen.MenuItem6.PerformClick()
        Pump(1100)
        Assert.Equal("", screen.lblMiles.Text)
        Assert.Equal("", screen.lblCals.Text)
        Assert.Equal(0, screen.pbMile.Value)
        Assert.Equal(0, screen.pbGoal.Value)
    End Sub

    ''' <summary>
    ''' The test host outlives an exception on another thread that ends the program, so the run goes on
    ''' in a process of its own.
    ''' </summary>
    <Fact>
    Public Sub CrossingAMileWithItsSoundOnKeepsTheProgramAlive()
        Assert.Equal("", RunInItsOwnProcess(NameOf(CrossAMileWithItsSoundOn)))
    End Sub

    Public Sub CrossAMileWithItsSoundOn()
        RunTracker.audioMile = True
        screen.MenuItem13.PerformClick()
        Threading.Thread.Sleep(5100)
        Fix("51.50,-0.12,6")
        Threading.Thread.Sleep(5100)
        Fix("51.52,-0.12,6")
        Pump(1500)
        ' Finalizers run now, on the finalizer thread, so any exception they throw ends this
        ' process before Main returns 0.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        ' 0.02 degrees of latitude is past one mile, so the mile sound is played.
        Assert.Equal("1.381", screen.lblMiles.Text)
    End Sub
End Class
