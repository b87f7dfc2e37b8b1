' Stand-in for Microsoft.WindowsCE.Forms, the device platform: this machine is no device, so the
' platform is read from the environment variable WINCE_PLATFORM ("Smartphone", else Pocket PC).
Namespace Microsoft.WindowsCE.Forms

    Public Enum WinCEPlatform
        PocketPC = 1
        Smartphone = 2
    End Enum

    Public NotInheritable Class SystemSettings
        Public Shared ReadOnly Property Platform() As WinCEPlatform
            Get
                If Environment.GetEnvironmentVariable("WINCE_PLATFORM") = "Smartphone" Then
                    Return WinCEPlatform.Smartphone
                End If
                Return WinCEPlatform.PocketPC
            End Get
        End Property
    End Class

End Namespace
