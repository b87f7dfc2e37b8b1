' Main screen of a run tracker on a Windows Mobile device. Menu items and the three picture boxes
' hand their work to RunTracker's shared members (start, stop and save the log, reset, debug flag)
' or open other forms. A display timer polls strings and bar values that RunTracker prepares and
' copies them into labels and progress bars. The Enter key toggles display power, and while the
' screen is off a second timer keeps resetting the system idle timer.
Imports Microsoft.WindowsMobile.Samples.Location, System.Runtime.InteropServices, Microsoft.WindowsCE.Forms


Public Class PPCRunForm
    ''' <summary>
    ''' Platform call into coredll that resets the system idle timer, so the device does not count
    ''' toward suspending while this is called regularly.
    ''' </summary>
    Public Declare Sub SystemIdleTimerReset Lib "coredll" ()

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Application.Exit()
    End Sub


    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        RunTracker.AppClosing()
    End Sub


    ''' <summary>
    ''' SetupDefaults must run before settingsUnits is read. Any value other than "metric" keeps the
    ''' designer's headers.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RunTracker.SetupDefaults()

        If RunTracker.settingsUnits = "metric" Then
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

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        RunTracker.StartLog()
    End Sub
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        RunTracker.StopLog()
    End Sub
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        RunTracker.SaveLog()
    End Sub

    ''' <summary>
    ''' Only Enter does anything; the arrow-key branches are empty.
    ''' </summary>
    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Up Then

        ElseIf e.KeyCode = Keys.Down Then

        ElseIf e.KeyCode = Keys.Left Then

        ElseIf e.KeyCode = Keys.Right Then

        ElseIf e.KeyCode = Keys.Enter Then
            ' displayOff lives in RunTracker, so it is shared state rather than form state.
            ' Turning the screen off enables tmrHaltPowerDown, and turning it back on disables it.
            If RunTracker.displayOff = True Then
                PDADisplay.Video.PowerOn()
                RunTracker.displayOff = False
                tmrHaltPowerDown.Enabled = False

            Else
                PDADisplay.Video.PowerOff()
                RunTracker.displayOff = True

                tmrHaltPowerDown.Enabled = True

            End If


        End If

    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        About.Show()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        RunTracker.ResetRun()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        debugLog.Show()
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        RunTracker.storeDebug = True
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        RunTracker.storeDebug = False
    End Sub


    ''' <summary>
    ''' These menu items call the same RunTracker methods as PictureBox1 to PictureBox3, so both
    ''' routes behave the same.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        RunTracker.StartLog()
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        RunTracker.StopLog()
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        RunTracker.SaveLog()
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        ' Reuses the Enter branch by passing a synthesized KeyEventArgs, so the menu and the key
        ' share one toggle path.
        Form1_KeyDown(Me, New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>
    ''' Fires only while the display is powered off, because only the Enter toggle enables this
    ''' timer.
    ''' </summary>
    Private Sub tmrHaltPowerDown_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrHaltPowerDown.Tick
        SystemIdleTimerReset()
    End Sub

    ''' <summary>
    ''' Formatting happens in RunTracker; this handler only copies the precomputed strings.
    ''' </summary>
    Private Sub tmrUpdateDisplay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdateDisplay.Tick
        lblLocation.Text = RunTracker.locationString
        lblMiles.Text = RunTracker.milesString
        lblMPH.Text = RunTracker.MPHString
        lblCals.Text = RunTracker.calsString
        lblPace.Text = RunTracker.paceString

        ' Setting Value outside the bar's Minimum to Maximum range throws. The catch then shows
        ' 100, so 130 and -5 both display as 100.
        Try
            pbMile.Value = RunTracker.mileBar
        Catch ex As Exception
            pbMile.Value = 100
        End Try


        ' Same fallback for the goal bar: an out-of-range goalBar shows as 100.
        Try
            pbGoal.Value = RunTracker.goalBar
        Catch ex As Exception
            pbGoal.Value = 100
        End Try


    End Sub
End Class
