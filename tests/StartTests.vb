''' <summary>
''' Starts the whole program once on each platform. On Pocket PC, a metric settings.txt must relabel
''' the screen, and the start must create runs.log and the KML folder. On Smartphone, selected
''' through WINCE_PLATFORM, a fix must reach SPRunForm's labels.
''' </summary>
Public Class StartTests
    Inherits Sandbox

    <Fact>
    Public Sub PocketPCStartKeepsTheGpsPoweredUntilExit()
        Directory.CreateDirectory(DataFolder)
        File.WriteAllLines(Path.Combine(DataFolder, "settings.txt"), {"metric", "150", "1", "true", "false", "false", "False", "False", "False", "False", "False"})
        RunProgram(Sub()
                       Assert.True(Device.Forms.PPCRunForm.Visible)
                       Assert.True(File.Exists(Path.Combine(DataFolder, "runs.log")))
                       Assert.True(Directory.Exists(Path.Combine(DataFolder, "KML")))
                       ' Sandbox sets each gpd0: to 4 before the test, so 0 here can only come
                       ' from the program's start, and the 4 after exit only from its leaving.
                       Assert.Equal({0, 0, 0}, PowerValues())
                       Assert.Equal("Kilometers", Device.Forms.PPCRunForm.lblDistanceHeader.Text)
                       Assert.Equal("KMH", Device.Forms.PPCRunForm.lblSpeedHeader.Text)
                       Assert.Equal("KM", Device.Forms.PPCRunForm.lblCurrentUnitHeader.Text)
                       Device.Forms.PPCRunForm.MenuItem1.PerformClick()
                   End Sub)
        Assert.Equal({4, 4, 4}, PowerValues())
    End Sub

    <Fact>
    Public Sub SmartphoneStartShowsTheRunOnTheSmartphoneScreen()
        Environment.SetEnvironmentVariable("WINCE_PLATFORM", "Smartphone")
        Try
            RunProgram(Sub()
                           Device.Forms.SPRunForm.MenuItem5.PerformClick()
                           Fix("51.50,-0.12,6")
                           Pump(1100)
                           Assert.Equal("-0.12,51.5", Device.Forms.SPRunForm.lblLocation.Text)
                           Assert.Equal("10:00", Device.Forms.SPRunForm.lblPace.Text)
                       End Sub)
            Assert.True(RunTracker.isSmartphone)
        Finally
            ' The variable and the shared flag are put back even on failure, since later tests in
            ' the same process would otherwise start as a Smartphone.
            Environment.SetEnvironmentVariable("WINCE_PLATFORM", Nothing)
            RunTracker.isSmartphone = False
        End Try
    End Sub
End Class
