<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SPRunForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.lblPace = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.pbGoal = New System.Windows.Forms.ProgressBar
        Me.pbMile = New System.Windows.Forms.ProgressBar
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblCurrentUnitHeader = New System.Windows.Forms.Label
        Me.lblCals = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblSpeedHeader = New System.Windows.Forms.Label
        Me.lblMPH = New System.Windows.Forms.Label
        Me.lblDistanceHeader = New System.Windows.Forms.Label
        Me.lblMiles = New System.Windows.Forms.Label
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.tmrUpdateDisplay = New System.Windows.Forms.Timer
        Me.lblLocation = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Exit"
        '
        'lblPace
        '
        Me.lblPace.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblPace.ForeColor = System.Drawing.Color.White
        Me.lblPace.Location = New System.Drawing.Point(90, 60)
        Me.lblPace.Name = "lblPace"
        Me.lblPace.Size = New System.Drawing.Size(106, 20)
        Me.lblPace.Text = "Waiting..."
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(3, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 20)
        Me.Label4.Text = "Pace"
        '
        'pbGoal
        '
        Me.pbGoal.Location = New System.Drawing.Point(42, 113)
        Me.pbGoal.Name = "pbGoal"
        Me.pbGoal.Size = New System.Drawing.Size(184, 20)
        '
        'pbMile
        '
        Me.pbMile.Location = New System.Drawing.Point(42, 90)
        Me.pbMile.Name = "pbMile"
        Me.pbMile.Size = New System.Drawing.Size(184, 20)
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.SystemColors.Window
        Me.Label6.Location = New System.Drawing.Point(0, 113)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 20)
        Me.Label6.Text = "Goal"
        '
        'lblCurrentUnitHeader
        '
        Me.lblCurrentUnitHeader.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblCurrentUnitHeader.Location = New System.Drawing.Point(3, 90)
        Me.lblCurrentUnitHeader.Name = "lblCurrentUnitHeader"
        Me.lblCurrentUnitHeader.Size = New System.Drawing.Size(33, 20)
        Me.lblCurrentUnitHeader.Text = "Mile"
        '
        'lblCals
        '
        Me.lblCals.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblCals.ForeColor = System.Drawing.Color.White
        Me.lblCals.Location = New System.Drawing.Point(90, 40)
        Me.lblCals.Name = "lblCals"
        Me.lblCals.Size = New System.Drawing.Size(110, 20)
        Me.lblCals.Text = "Waiting..."
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(3, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 20)
        Me.Label7.Text = "Calories"
        '
        'lblSpeedHeader
        '
        Me.lblSpeedHeader.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblSpeedHeader.ForeColor = System.Drawing.Color.White
        Me.lblSpeedHeader.Location = New System.Drawing.Point(3, 20)
        Me.lblSpeedHeader.Name = "lblSpeedHeader"
        Me.lblSpeedHeader.Size = New System.Drawing.Size(81, 20)
        Me.lblSpeedHeader.Text = "MPH"
        '
        'lblMPH
        '
        Me.lblMPH.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblMPH.ForeColor = System.Drawing.Color.White
        Me.lblMPH.Location = New System.Drawing.Point(90, 20)
        Me.lblMPH.Name = "lblMPH"
        Me.lblMPH.Size = New System.Drawing.Size(105, 20)
        Me.lblMPH.Text = "Waiting..."
        '
        'lblDistanceHeader
        '
        Me.lblDistanceHeader.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblDistanceHeader.ForeColor = System.Drawing.Color.White
        Me.lblDistanceHeader.Location = New System.Drawing.Point(3, 0)
        Me.lblDistanceHeader.Name = "lblDistanceHeader"
        Me.lblDistanceHeader.Size = New System.Drawing.Size(81, 20)
        Me.lblDistanceHeader.Text = "Miles"
        '
        'lblMiles
        '
        Me.lblMiles.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblMiles.ForeColor = System.Drawing.Color.White
        Me.lblMiles.Location = New System.Drawing.Point(90, 0)
        Me.lblMiles.Name = "lblMiles"
        Me.lblMiles.Size = New System.Drawing.Size(116, 20)
        Me.lblMiles.Text = "Waiting..."
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem5)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem6)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem7)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem8)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem9)
        Me.MenuItem2.Text = "More"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "Settings"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "View Log"
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "Start Run"
        '
        'MenuItem6
        '
        Me.MenuItem6.Text = "Stop Run"
        '
        'MenuItem7
        '
        Me.MenuItem7.Text = "Save Run"
        '
        'MenuItem8
        '
        Me.MenuItem8.Text = "Reset Run"
        '
        'MenuItem9
        '
        Me.MenuItem9.Text = "About"
        '
        'tmrUpdateDisplay
        '
        Me.tmrUpdateDisplay.Enabled = True
        Me.tmrUpdateDisplay.Interval = 1000
        '
        'lblLocation
        '
        Me.lblLocation.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLocation.ForeColor = System.Drawing.Color.White
        Me.lblLocation.Location = New System.Drawing.Point(163, -1)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(63, 21)
        Me.lblLocation.Text = "no lock"
        Me.lblLocation.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SPRunForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.lblLocation)
        Me.Controls.Add(Me.lblPace)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pbGoal)
        Me.Controls.Add(Me.pbMile)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblCurrentUnitHeader)
        Me.Controls.Add(Me.lblCals)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblSpeedHeader)
        Me.Controls.Add(Me.lblMPH)
        Me.Controls.Add(Me.lblDistanceHeader)
        Me.Controls.Add(Me.lblMiles)
        Me.ForeColor = System.Drawing.Color.White
        Me.Menu = Me.mainMenu1
        Me.Name = "SPRunForm"
        Me.Text = "SPRunForm"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPace As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pbGoal As System.Windows.Forms.ProgressBar
    Friend WithEvents pbMile As System.Windows.Forms.ProgressBar
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblCurrentUnitHeader As System.Windows.Forms.Label
    Friend WithEvents lblCals As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblSpeedHeader As System.Windows.Forms.Label
    Friend WithEvents lblMPH As System.Windows.Forms.Label
    Friend WithEvents lblDistanceHeader As System.Windows.Forms.Label
    Friend WithEvents lblMiles As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents tmrUpdateDisplay As System.Windows.Forms.Timer
    Friend WithEvents lblLocation As System.Windows.Forms.Label
End Class
