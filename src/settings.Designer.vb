<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class settings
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
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.cbxGPSSpeed = New System.Windows.Forms.CheckBox()
        Me.cbxAutoGPS = New System.Windows.Forms.CheckBox()
        Me.cbxAudio = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtGoal = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtWeight = New System.Windows.Forms.TextBox()
        Me.rbUnits = New System.Windows.Forms.RadioButton()
        Me.rbUnit = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chbMileAudio = New System.Windows.Forms.CheckBox()
        Me.chbDistanceAudio = New System.Windows.Forms.CheckBox()
        Me.chbTimeAudio = New System.Windows.Forms.CheckBox()
        Me.chbPaceAudio = New System.Windows.Forms.CheckBox()
        Me.chbToneOnly = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Close"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "Save"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 26
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Black
        Me.TabPage1.Controls.Add(Me.cbxGPSSpeed)
        Me.TabPage1.Controls.Add(Me.cbxAutoGPS)
        Me.TabPage1.Controls.Add(Me.cbxAudio)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtGoal)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txtWeight)
        Me.TabPage1.Controls.Add(Me.rbUnits)
        Me.TabPage1.Controls.Add(Me.rbUnit)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(240, 245)
        Me.TabPage1.Text = "General"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Black
        Me.TabPage2.Controls.Add(Me.chbToneOnly)
        Me.TabPage2.Controls.Add(Me.chbPaceAudio)
        Me.TabPage2.Controls.Add(Me.chbTimeAudio)
        Me.TabPage2.Controls.Add(Me.chbDistanceAudio)
        Me.TabPage2.Controls.Add(Me.chbMileAudio)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Location = New System.Drawing.Point(0, 0)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(232, 242)
        Me.TabPage2.Text = "Audio"
        '
        'cbxGPSSpeed
        '
        Me.cbxGPSSpeed.ForeColor = System.Drawing.Color.White
        Me.cbxGPSSpeed.Location = New System.Drawing.Point(6, 171)
        Me.cbxGPSSpeed.Name = "cbxGPSSpeed"
        Me.cbxGPSSpeed.Size = New System.Drawing.Size(122, 20)
        Me.cbxGPSSpeed.TabIndex = 32
        Me.cbxGPSSpeed.Text = "Use GPS Speed"
        '
        'cbxAutoGPS
        '
        Me.cbxAutoGPS.ForeColor = System.Drawing.Color.White
        Me.cbxAutoGPS.Location = New System.Drawing.Point(6, 145)
        Me.cbxAutoGPS.Name = "cbxAutoGPS"
        Me.cbxAutoGPS.Size = New System.Drawing.Size(141, 20)
        Me.cbxAutoGPS.TabIndex = 31
        Me.cbxAutoGPS.Text = "Start GPS at Load"
        '
        'cbxAudio
        '
        Me.cbxAudio.ForeColor = System.Drawing.Color.White
        Me.cbxAudio.Location = New System.Drawing.Point(6, 119)
        Me.cbxAudio.Name = "cbxAudio"
        Me.cbxAudio.Size = New System.Drawing.Size(100, 20)
        Me.cbxAudio.TabIndex = 30
        Me.cbxAudio.Text = "Use Audio"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label2.Location = New System.Drawing.Point(6, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 20)
        Me.Label2.Text = "Goal"
        '
        'txtGoal
        '
        Me.txtGoal.Location = New System.Drawing.Point(62, 92)
        Me.txtGoal.Name = "txtGoal"
        Me.txtGoal.Size = New System.Drawing.Size(59, 21)
        Me.txtGoal.TabIndex = 29
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Label1.Location = New System.Drawing.Point(6, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 20)
        Me.Label1.Text = "Weight"
        '
        'txtWeight
        '
        Me.txtWeight.Location = New System.Drawing.Point(62, 63)
        Me.txtWeight.Name = "txtWeight"
        Me.txtWeight.Size = New System.Drawing.Size(59, 21)
        Me.txtWeight.TabIndex = 28
        '
        'rbUnits
        '
        Me.rbUnits.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.rbUnits.Location = New System.Drawing.Point(127, 27)
        Me.rbUnits.Name = "rbUnits"
        Me.rbUnits.Size = New System.Drawing.Size(100, 20)
        Me.rbUnits.TabIndex = 27
        Me.rbUnits.Text = "Metric Units"
        '
        'rbUnit
        '
        Me.rbUnit.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.rbUnit.Location = New System.Drawing.Point(6, 27)
        Me.rbUnit.Name = "rbUnit"
        Me.rbUnit.Size = New System.Drawing.Size(115, 20)
        Me.rbUnit.TabIndex = 26
        Me.rbUnit.Text = "Standard Units"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(3, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(234, 20)
        Me.Label4.Text = "General Settings"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(3, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(234, 20)
        Me.Label3.Text = "Audio Settings"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chbMileAudio
        '
        Me.chbMileAudio.ForeColor = System.Drawing.Color.White
        Me.chbMileAudio.Location = New System.Drawing.Point(7, 27)
        Me.chbMileAudio.Name = "chbMileAudio"
        Me.chbMileAudio.Size = New System.Drawing.Size(226, 20)
        Me.chbMileAudio.TabIndex = 2
        Me.chbMileAudio.Text = "Mile/KM Indicator"
        '
        'chbDistanceAudio
        '
        Me.chbDistanceAudio.ForeColor = System.Drawing.Color.White
        Me.chbDistanceAudio.Location = New System.Drawing.Point(7, 53)
        Me.chbDistanceAudio.Name = "chbDistanceAudio"
        Me.chbDistanceAudio.Size = New System.Drawing.Size(226, 20)
        Me.chbDistanceAudio.TabIndex = 3
        Me.chbDistanceAudio.Text = "Distance Goal Reached"
        '
        'chbTimeAudio
        '
        Me.chbTimeAudio.ForeColor = System.Drawing.Color.White
        Me.chbTimeAudio.Location = New System.Drawing.Point(7, 79)
        Me.chbTimeAudio.Name = "chbTimeAudio"
        Me.chbTimeAudio.Size = New System.Drawing.Size(226, 20)
        Me.chbTimeAudio.TabIndex = 4
        Me.chbTimeAudio.Text = "Time Goal Reached"
        '
        'chbPaceAudio
        '
        Me.chbPaceAudio.ForeColor = System.Drawing.Color.White
        Me.chbPaceAudio.Location = New System.Drawing.Point(7, 105)
        Me.chbPaceAudio.Name = "chbPaceAudio"
        Me.chbPaceAudio.Size = New System.Drawing.Size(226, 20)
        Me.chbPaceAudio.TabIndex = 5
        Me.chbPaceAudio.Text = "Pace Goal Notice"
        '
        'chbToneOnly
        '
        Me.chbToneOnly.ForeColor = System.Drawing.Color.White
        Me.chbToneOnly.Location = New System.Drawing.Point(7, 182)
        Me.chbToneOnly.Name = "chbToneOnly"
        Me.chbToneOnly.Size = New System.Drawing.Size(226, 20)
        Me.chbToneOnly.TabIndex = 6
        Me.chbToneOnly.Text = "Tone Only (no voice)"
        '
        'settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "settings"
        Me.Text = "Settings"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cbxGPSSpeed As System.Windows.Forms.CheckBox
    Friend WithEvents cbxAutoGPS As System.Windows.Forms.CheckBox
    Friend WithEvents cbxAudio As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtGoal As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtWeight As System.Windows.Forms.TextBox
    Friend WithEvents rbUnits As System.Windows.Forms.RadioButton
    Friend WithEvents rbUnit As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chbToneOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chbPaceAudio As System.Windows.Forms.CheckBox
    Friend WithEvents chbTimeAudio As System.Windows.Forms.CheckBox
    Friend WithEvents chbDistanceAudio As System.Windows.Forms.CheckBox
    Friend WithEvents chbMileAudio As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
