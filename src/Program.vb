''' <summary>
''' Starts the Smartphone screen on a Smartphone and the Pocket PC screen on any other device. The
''' default instances are run, since the other forms and RunTracker reach the screens through them.
''' </summary>
Module Program
    Sub Main()
        If Microsoft.WindowsCE.Forms.SystemSettings.Platform = Microsoft.WindowsCE.Forms.WinCEPlatform.Smartphone Then
            RunTracker.isSmartphone = True
            Application.Run(SPRunForm)
        Else
            Application.Run(PPCRunForm)
        End If
    End Sub
End Module
