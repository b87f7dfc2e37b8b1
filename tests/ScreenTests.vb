''' <summary>
''' Checks three menus of the Pocket PC screen. The about screen must show the program's name. The
''' debug log must hold only the line logged after MenuItem9 and gain none after MenuItem10.
''' Switching the screen off and pressing Enter must power the display off and back on through
''' coredll, as seen on standard error.
''' </summary>
Public Class ScreenTests
    Inherits Sandbox

    ''' <summary>
    ''' OnKeyDown is protected, so it is called through reflection to deliver Enter as the form
    ''' itself would receive it.
    ''' </summary>
    Private Shared Sub PressEnter(ByVal screen As Form)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {New KeyEventArgs(Keys.Enter)})
    End Sub

    <Fact>
    Public Sub AboutNamesTheProgram()
        Dim screen As PPCRunForm = Device.Forms.PPCRunForm
        screen.Show()
        screen.MenuItem7.PerformClick()
        Assert.True(Device.Forms.About.Visible)
        Assert.Contains(Device.Forms.About.Controls.Cast(Of Control)(), Function(shown) shown.Text = "TrackMyRun.mobi")
    End Sub

    <Fact>
    Public Sub DebugMenuLogsRunTrackerLinesOnlyWhileStarted()
        Dim screen As PPCRunForm = Device.Forms.PPCRunForm
        screen.Show()
        Dim lines As ListBox.ObjectCollection = Device.Forms.debugLog.lstLog.Items
        screen.MenuItem9.PerformClick()
        screen.MenuItem13.PerformClick()
        screen.MenuItem14.PerformClick()
        screen.MenuItem11.PerformClick()
        Assert.True(Device.Forms.debugLog.Visible)
        ' Only the first start logs a line; the pause and the debug screen add none.
        Assert.Equal({"starting!!!"}, lines.Cast(Of String)())

        screen.MenuItem10.PerformClick()
        screen.MenuItem13.PerformClick()
        screen.MenuItem14.PerformClick()
        Assert.Equal(1, lines.Count)
    End Sub

    <Fact>
    Public Sub ScreenOffAndEnterSwitchTheDisplayThroughCoredll()
        Dim screen As PPCRunForm = Device.Forms.PPCRunForm
        screen.Show()
        Dim printed As String = NativeErrors(Sub()
                                                 screen.MenuItem17.PerformClick()
                                                 Assert.True(RunTracker.displayOff)
                                                 Assert.True(screen.tmrHaltPowerDown.Enabled)
                                                 ' A 100 ms interval pumped for 300 ms lets the timer
                                                 ' tick at least once, which the pattern's one or
                                                 ' more idle-timer resets need.
                                                 screen.tmrHaltPowerDown.Interval = 100
                                                 Pump(300)
                                                 PressEnter(screen)
                                             End Sub)
        Assert.False(RunTracker.displayOff)
        Assert.False(screen.tmrHaltPowerDown.Enabled)
        Assert.Matches("display power off\n(coredll: idle timer reset\n)+coredll: display power on\n", printed)
    End Sub
End Class
