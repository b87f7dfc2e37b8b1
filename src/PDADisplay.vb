Namespace PDADisplay
    ''' <summary>
    ''' Switches the display's video power through the display driver's SETPOWERMANAGEMENT escape.
    ''' </summary>
    Public Class Video
        Private Const SETPOWERMANAGEMENT As Integer = 6147
        Private Const VideoPowerOn As Integer = 1
        Private Const VideoPowerOff As Integer = 4

        Private Declare Function GetDC Lib "coredll" (ByVal hWnd As IntPtr) As IntPtr
        Private Declare Function ReleaseDC Lib "coredll" (ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer
        Private Declare Function ExtEscape Lib "coredll" (ByVal hDC As IntPtr, ByVal nEscape As Integer, ByVal cbInput As Integer, ByVal lpszInData As Byte(), ByVal cbOutput As Integer, ByVal lpszOutData As IntPtr) As Integer

        Public Shared Sub PowerOn()
            SetPower(VideoPowerOn)
        End Sub

        Public Shared Sub PowerOff()
            SetPower(VideoPowerOff)
        End Sub

        Private Shared Sub SetPower(ByVal powerState As Integer)
            ' VIDEO_POWER_MANAGEMENT: Length, DPMSVersion and PowerState, 32 bits each.
            Dim vpm(11) As Byte
            ' Length is the buffer's own size, 12 bytes, since vpm(11) allocates indices 0 through
            ' 11.
            BitConverter.GetBytes(vpm.Length).CopyTo(vpm, 0)
            BitConverter.GetBytes(1).CopyTo(vpm, 4)
            BitConverter.GetBytes(powerState).CopyTo(vpm, 8)
            ' GetDC with a zero window handle gives the whole screen's device context; ReleaseDC
            ' is given the same zero handle so the context obtained here is given back after the
            ' escape.
            Dim hDC As IntPtr = GetDC(IntPtr.Zero)
            ' No output is asked for: cbOutput is 0 and lpszOutData is a null pointer.
            ExtEscape(hDC, SETPOWERMANAGEMENT, vpm.Length, vpm, 0, IntPtr.Zero)
            ReleaseDC(IntPtr.Zero, hDC)
        End Sub
    End Class
End Namespace
