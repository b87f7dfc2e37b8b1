''' <summary>
''' Lists the lines that RunTracker and the forms add while RunTracker.storeDebug is on.
''' </summary>
Public Class debugLog
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Hide()
    End Sub
End Class
