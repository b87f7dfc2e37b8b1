''' <summary>
''' Saves settings through the settings screen in one start of the program, then checks that a
''' second start reads them back onto both screens. Between the two starts, DefaultSettings puts
''' RunTracker's shared fields back, so the second start can only get the values from what was
''' saved.
''' </summary>
Public Class SettingsTests
    Inherits Sandbox

    <Fact>
    Public Sub SavedSettingsRelabelTheScreenAndAreReadBackAtTheNextStart()
        RunProgram(Sub()
                       Device.Forms.PPCRunForm.MenuItem3.PerformClick()
                       Dim form As settings = Device.Forms.settings
                       form.rbUnits.Checked = True
                       form.txtWeight.Text = "180"
                       form.txtGoal.Text = "3"
                       form.chbMileAudio.Checked = True
                       form.MenuItem2.PerformClick()
                       Assert.Equal("Kilometers", Device.Forms.PPCRunForm.lblDistanceHeader.Text)

                       form.rbUnit.Checked = True
                       form.txtWeight.Text = ""
                       ' An empty weight shows one message, and the units stay metric, so the
                       ' second start expects the first save's values.
                       Assert.Equal(1, MessagesShown(Sub() form.MenuItem2.PerformClick()))
                       Assert.Equal("metric", RunTracker.settingsUnits)
                   End Sub)
        DefaultSettings()

        RunProgram(Sub()
                       Assert.Equal("Kilometers", Device.Forms.PPCRunForm.lblDistanceHeader.Text)
                       Device.Forms.PPCRunForm.MenuItem3.PerformClick()
                       Dim form As settings = Device.Forms.settings
                       Assert.True(form.rbUnits.Checked)
                       Assert.Equal("180", form.txtWeight.Text)
                       Assert.Equal("3", form.txtGoal.Text)
                       Assert.True(form.chbMileAudio.Checked)
                   End Sub)
    End Sub
End Class
