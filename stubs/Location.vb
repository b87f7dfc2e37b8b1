' Stand-in for Microsoft.WindowsMobile.Samples.Location, the device's GPS. This machine has no GPS,
' so Open replays the fixes of the text file that the environment variable GPS_TRACK names, one
' fix a line, "latitude,longitude,speed", where an empty field is a value the fix lacks. A fix is
' reported every GPS_INTERVAL_MS milliseconds (1000 unless set), on the thread that opened the
' device, until Close or the last line; a later Open goes on from the next line. Without GPS_TRACK
' the device opens and never reports a fix.
Imports System.Globalization

Namespace Microsoft.WindowsMobile.Samples.Location

    Public Delegate Sub LocationChangedEventHandler(ByVal sender As Object, ByVal args As LocationChangedEventArgs)
    Public Delegate Sub DeviceStateChangedEventHandler(ByVal sender As Object, ByVal args As DeviceStateChangedEventArgs)

    Public Class Gps
        Public Event LocationChanged As LocationChangedEventHandler
        Public Event DeviceStateChanged As DeviceStateChangedEventHandler

        Private WithEvents fixTimer As System.Windows.Forms.Timer
        Private fixes As String()
        Private nextFix As Integer = 0
        Private isOpen As Boolean = False

        Public ReadOnly Property Opened() As Boolean
            Get
                Return isOpen
            End Get
        End Property

        Public Sub Open()
            If isOpen Then Return
            isOpen = True
            Dim track As String = Environment.GetEnvironmentVariable("GPS_TRACK")
            If fixes Is Nothing AndAlso Not String.IsNullOrEmpty(track) Then
                fixes = System.IO.File.ReadAllLines(track)
            End If
            ' Open raises the state change itself, before returning, and fixes come from a Forms
            ' timer; the Windows Mobile sample raises DeviceStateChanged and LocationChanged from
            ' an event thread of its own, so handlers here never run off the UI thread.
            RaiseEvent DeviceStateChanged(Me, New DeviceStateChangedEventArgs(New GpsDeviceState(1)))
            If fixes IsNot Nothing Then
                Dim interval As Integer = 1000
                Integer.TryParse(Environment.GetEnvironmentVariable("GPS_INTERVAL_MS"), interval)
                If interval <= 0 Then interval = 1000
                If fixTimer Is Nothing Then fixTimer = New System.Windows.Forms.Timer()
                fixTimer.Interval = interval
                fixTimer.Start()
            End If
        End Sub

        Public Sub Close()
            isOpen = False
            If fixTimer IsNot Nothing Then fixTimer.Stop()
        End Sub

        Private Sub fixTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles fixTimer.Tick
            If nextFix >= fixes.Length Then
                fixTimer.Stop()
                Return
            End If
            Dim fix As New GpsPosition(fixes(nextFix))
            nextFix += 1
            RaiseEvent LocationChanged(Me, New LocationChangedEventArgs(fix))
        End Sub
    End Class

    Public Class GpsPosition
        Private ReadOnly values(2) As Double
        Private ReadOnly valid(2) As Boolean

        Public Sub New(ByVal line As String)
            Dim fields As String() = line.Split(","c)
            For i As Integer = 0 To Math.Min(fields.Length, 3) - 1
                valid(i) = Double.TryParse(fields(i).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, values(i))
            Next
        End Sub

        Public ReadOnly Property Latitude() As Double
            Get
                Return values(0)
            End Get
        End Property

        Public ReadOnly Property LatitudeValid() As Boolean
            Get
                Return valid(0)
            End Get
        End Property

        Public ReadOnly Property Longitude() As Double
            Get
                Return values(1)
            End Get
        End Property

        Public ReadOnly Property LongitudeValid() As Boolean
            Get
                Return valid(1)
            End Get
        End Property

        Public ReadOnly Property Speed() As Double
            Get
                Return values(2)
            End Get
        End Property

        Public ReadOnly Property SpeedValid() As Boolean
            Get
                Return valid(2)
            End Get
        End Property

        ' A track line holds no satellite count.
        Public ReadOnly Property SatelliteCount() As Integer
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property SatelliteCountValid() As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    Public Class GpsDeviceState
        Private ReadOnly state As Integer

        Friend Sub New(ByVal state As Integer)
            Me.state = state
        End Sub

        ' 1 is on.
        Public ReadOnly Property DeviceState() As Integer
            Get
                Return state
            End Get
        End Property
    End Class

    Public Class LocationChangedEventArgs
        Inherits EventArgs
        Private ReadOnly fix As GpsPosition

        Public Sub New(ByVal fix As GpsPosition)
            Me.fix = fix
        End Sub

        Public ReadOnly Property Position() As GpsPosition
            Get
                Return fix
            End Get
        End Property
    End Class

    Public Class DeviceStateChangedEventArgs
        Inherits EventArgs
        Private ReadOnly state As GpsDeviceState

        Friend Sub New(ByVal state As GpsDeviceState)
            Me.state = state
        End Sub

        Public ReadOnly Property DeviceState() As GpsDeviceState
            Get
                Return state
            End Get
        End Property
    End Class

End Namespace
