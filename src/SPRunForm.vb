''' <summary>
''' Shows a run's live figures and routes menu commands, while all run state stays in RunTracker.
''' Menu items open other forms or tell RunTracker to start, stop, save or reset a run. A timer
''' polls RunTracker each tick, copying its text into labels and its bar values into two progress
''' bars. Loading the form first calls RunTracker.SetupDefaults.
''' </summary>
Public Class SPRunForm

    Private Sub lblCals_ParentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCals.ParentChanged

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Application.Exit closes every open form, including the settings or log windows, not only
        ' this one.
        Application.Exit()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        'Open Settings
        settings.Show()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        'Show Log
        viewLog.Show()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        'start run
        RunTracker.StartLog()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        'stop run
        RunTracker.StopLog()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        'Save Run
        RunTracker.SaveLog()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        RunTracker.ResetRun()
        'reset run
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        'ABout
        About.Show()
    End Sub

    Private Sub tmrUpdateDisplay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdateDisplay.Tick
        ' The form keeps no copy of the figures; each tick overwrites every label with
        ' RunTracker's current strings.
        lblLocation.Text = RunTracker.locationString
        lblMiles.Text = RunTracker.milesString
        lblMPH.Text = RunTracker.MPHString
        lblCals.Text = RunTracker.calsString
        lblPace.Text = RunTracker.paceString
        Try
            ' A ProgressBar throws when given a value outside its Minimum to Maximum range, so a
            ' failing or out-of-range mileBar falls back to 100 rather than ending the tick before
            ' the goal bar is updated.
            pbMile.Value = RunTracker.mileBar
        Catch ex As Exception
            pbMile.Value = 100
        End Try
        Try
            pbGoal.Value = RunTracker.goalBar
        Catch ex As Exception
            pbGoal.Value = 100
        End Try
    End Sub

    Private Sub SPRunForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RunTracker.SetupDefaults()
    End Sub
End Class
