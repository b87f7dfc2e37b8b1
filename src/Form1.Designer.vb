<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.MenuItem13 = New System.Windows.Forms.MenuItem()
        Me.MenuItem14 = New System.Windows.Forms.MenuItem()
        Me.MenuItem15 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer()
        Me.lblMiles = New System.Windows.Forms.Label()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.lblDistanceHeader = New System.Windows.Forms.Label()
        Me.lblSpeedHeader = New System.Windows.Forms.Label()
        Me.lblMPH = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblCals = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCurrentUnitHeader = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pbMile = New System.Windows.Forms.ProgressBar()
        Me.pbGoal = New System.Windows.Forms.ProgressBar()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.lblPace = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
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
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem5)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem12)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem6)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem7)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem8)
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
        Me.MenuItem5.Text = "Upload Data"
        '
        'MenuItem12
        '
        Me.MenuItem12.MenuItems.Add(Me.MenuItem13)
        Me.MenuItem12.MenuItems.Add(Me.MenuItem14)
        Me.MenuItem12.MenuItems.Add(Me.MenuItem15)
        Me.MenuItem12.Text = "Actions"
        '
        'MenuItem13
        '
        Me.MenuItem13.Text = "Start Run"
        '
        'MenuItem14
        '
        Me.MenuItem14.Text = "Stop Run"
        '
        'MenuItem15
        '
        Me.MenuItem15.Text = "Save Run"
        '
        'MenuItem6
        '
        Me.MenuItem6.Text = "Reset Run"
        '
        'MenuItem7
        '
        Me.MenuItem7.Text = "About"
        '
        'MenuItem8
        '
        Me.MenuItem8.MenuItems.Add(Me.MenuItem9)
        Me.MenuItem8.MenuItems.Add(Me.MenuItem10)
        Me.MenuItem8.MenuItems.Add(Me.MenuItem11)
        Me.MenuItem8.Text = "Debug Menu"
        '
        'MenuItem9
        '
        Me.MenuItem9.Text = "Start Log"
        '
        'MenuItem10
        '
        Me.MenuItem10.Text = "Stop Log"
        '
        'MenuItem11
        '
        Me.MenuItem11.Text = "View Log"
        '
        'Timer1
        '
        Me.Timer1.Interval = 5000
        '
        'lblMiles
        '
        Me.lblMiles.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblMiles.ForeColor = System.Drawing.Color.White
        Me.lblMiles.Location = New System.Drawing.Point(15, 34)
        Me.lblMiles.Name = "lblMiles"
        Me.lblMiles.Size = New System.Drawing.Size(116, 30)
        Me.lblMiles.Text = "Waiting..."
        '
        'lblLocation
        '
        Me.lblLocation.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLocation.ForeColor = System.Drawing.Color.White
        Me.lblLocation.Location = New System.Drawing.Point(3, 0)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(234, 14)
        Me.lblLocation.Text = "no lock"
        Me.lblLocation.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDistanceHeader
        '
        Me.lblDistanceHeader.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblDistanceHeader.ForeColor = System.Drawing.Color.White
        Me.lblDistanceHeader.Location = New System.Drawing.Point(15, 14)
        Me.lblDistanceHeader.Name = "lblDistanceHeader"
        Me.lblDistanceHeader.Size = New System.Drawing.Size(110, 20)
        Me.lblDistanceHeader.Text = "Miles"
        '
        'lblSpeedHeader
        '
        Me.lblSpeedHeader.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblSpeedHeader.ForeColor = System.Drawing.Color.White
        Me.lblSpeedHeader.Location = New System.Drawing.Point(131, 14)
        Me.lblSpeedHeader.Name = "lblSpeedHeader"
        Me.lblSpeedHeader.Size = New System.Drawing.Size(105, 20)
        Me.lblSpeedHeader.Text = "MPH"
        '
        'lblMPH
        '
        Me.lblMPH.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblMPH.ForeColor = System.Drawing.Color.White
        Me.lblMPH.Location = New System.Drawing.Point(131, 34)
        Me.lblMPH.Name = "lblMPH"
        Me.lblMPH.Size = New System.Drawing.Size(105, 31)
        Me.lblMPH.Text = "Waiting..."
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(15, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 20)
        Me.Label7.Text = "Calories"
        '
        'lblCals
        '
        Me.lblCals.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblCals.ForeColor = System.Drawing.Color.White
        Me.lblCals.Location = New System.Drawing.Point(15, 91)
        Me.lblCals.Name = "lblCals"
        Me.lblCals.Size = New System.Drawing.Size(110, 36)
        Me.lblCals.Text = "Waiting..."
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(3, 127)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(234, 20)
        Me.Label2.Text = "Progress"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCurrentUnitHeader
        '
        Me.lblCurrentUnitHeader.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.lblCurrentUnitHeader.Location = New System.Drawing.Point(3, 147)
        Me.lblCurrentUnitHeader.Name = "lblCurrentUnitHeader"
        Me.lblCurrentUnitHeader.Size = New System.Drawing.Size(33, 20)
        Me.lblCurrentUnitHeader.Text = "Mile"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.SystemColors.Window
        Me.Label6.Location = New System.Drawing.Point(3, 167)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 20)
        Me.Label6.Text = "Goal"
        '
        'pbMile
        '
        Me.pbMile.Location = New System.Drawing.Point(40, 147)
        Me.pbMile.Name = "pbMile"
        Me.pbMile.Size = New System.Drawing.Size(184, 20)
        '
        'pbGoal
        '
        Me.pbGoal.Location = New System.Drawing.Point(40, 167)
        Me.pbGoal.Name = "pbGoal"
        Me.pbGoal.Size = New System.Drawing.Size(184, 20)
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(15, 205)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(60, 60)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(90, 205)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(60, 60)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(164, 205)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(60, 60)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'lblPace
        '
        Me.lblPace.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblPace.ForeColor = System.Drawing.Color.White
        Me.lblPace.Location = New System.Drawing.Point(131, 91)
        Me.lblPace.Name = "lblPace"
        Me.lblPace.Size = New System.Drawing.Size(106, 36)
        Me.lblPace.Text = "Waiting..."
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(131, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 20)
        Me.Label4.Text = "Pace"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.lblPace)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.pbGoal)
        Me.Controls.Add(Me.pbMile)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblCurrentUnitHeader)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblCals)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblSpeedHeader)
        Me.Controls.Add(Me.lblMPH)
        Me.Controls.Add(Me.lblDistanceHeader)
        Me.Controls.Add(Me.lblLocation)
        Me.Controls.Add(Me.lblMiles)
        Me.ForeColor = System.Drawing.SystemColors.Control
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "Form1"
        Me.Text = "TrackMyRun.mobi"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblMiles As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents lblDistanceHeader As System.Windows.Forms.Label
    Friend WithEvents lblSpeedHeader As System.Windows.Forms.Label
    Friend WithEvents lblMPH As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents lblCals As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCurrentUnitHeader As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pbMile As System.Windows.Forms.ProgressBar
    Friend WithEvents pbGoal As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents lblPace As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem

End Class
