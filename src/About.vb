''' <summary>
''' Hides itself when MenuItem1 is clicked, rather than closing.
''' </summary>
Public Class About
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Hide()
    End Sub
End Class
