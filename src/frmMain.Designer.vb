<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.pbarTime = New System.Windows.Forms.ProgressBar
        Me.grpAction = New System.Windows.Forms.GroupBox
        Me.lblBrowse = New System.Windows.Forms.Label
        Me.lblFile = New System.Windows.Forms.Label
        Me.txtFilePath = New System.Windows.Forms.TextBox
        Me.rbtnWav = New System.Windows.Forms.RadioButton
        Me.rbtnRunfile = New System.Windows.Forms.RadioButton
        Me.rbtnShutdown = New System.Windows.Forms.RadioButton
        Me.rbtnRestart = New System.Windows.Forms.RadioButton
        Me.rbtnLogoff = New System.Windows.Forms.RadioButton
        Me.grpSched = New System.Windows.Forms.GroupBox
        Me.chkDaily = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbMins = New System.Windows.Forms.ComboBox
        Me.cmbHours = New System.Windows.Forms.ComboBox
        Me.lblMins = New System.Windows.Forms.Label
        Me.txtMinutes = New System.Windows.Forms.TextBox
        Me.rbtnAt = New System.Windows.Forms.RadioButton
        Me.rbtnIn = New System.Windows.Forms.RadioButton
        Me.grpOptions = New System.Windows.Forms.GroupBox
        Me.chkRunAtStartup = New System.Windows.Forms.CheckBox
        Me.imgLstTime = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.picMin2 = New System.Windows.Forms.PictureBox
        Me.picMin1 = New System.Windows.Forms.PictureBox
        Me.picDiv = New System.Windows.Forms.PictureBox
        Me.picHour2 = New System.Windows.Forms.PictureBox
        Me.picHour1 = New System.Windows.Forms.PictureBox
        Me.oDlgWav = New System.Windows.Forms.OpenFileDialog
        Me.nfIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cMenuTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuShow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuActivate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDeactivate = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.picDock = New System.Windows.Forms.PictureBox
        Me.imgLstButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.picClose = New System.Windows.Forms.PictureBox
        Me.picActivate = New System.Windows.Forms.PictureBox
        Me.picDeactivate = New System.Windows.Forms.PictureBox
        Me.lblBar = New System.Windows.Forms.Label
        Me.lblTimeLeft = New System.Windows.Forms.Label
        Me.lblAbout = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Dim tmrTime As System.Windows.Forms.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.grpAction.SuspendLayout()
        Me.grpSched.SuspendLayout()
        Me.grpOptions.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.picMin2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMin1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHour2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHour1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cMenuTray.SuspendLayout()
        CType(Me.picDock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picActivate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDeactivate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tmrTime
        '
        tmrTime.Enabled = True
        tmrTime.Interval = 500
        AddHandler tmrTime.Tick, AddressOf Me.tmrTime_Tick
        '
        'pbarTime
        '
        Me.pbarTime.BackColor = System.Drawing.Color.Black
        Me.pbarTime.Location = New System.Drawing.Point(12, 313)
        Me.pbarTime.Name = "pbarTime"
        Me.pbarTime.Size = New System.Drawing.Size(380, 21)
        Me.pbarTime.TabIndex = 0
        Me.pbarTime.Visible = False
        '
        'grpAction
        '
        Me.grpAction.BackColor = System.Drawing.Color.Transparent
        Me.grpAction.Controls.Add(Me.lblBrowse)
        Me.grpAction.Controls.Add(Me.lblFile)
        Me.grpAction.Controls.Add(Me.txtFilePath)
        Me.grpAction.Controls.Add(Me.rbtnWav)
        Me.grpAction.Controls.Add(Me.rbtnRunfile)
        Me.grpAction.Controls.Add(Me.rbtnShutdown)
        Me.grpAction.Controls.Add(Me.rbtnRestart)
        Me.grpAction.Controls.Add(Me.rbtnLogoff)
        Me.grpAction.ForeColor = System.Drawing.Color.Blue
        Me.grpAction.Location = New System.Drawing.Point(12, 167)
        Me.grpAction.Name = "grpAction"
        Me.grpAction.Size = New System.Drawing.Size(380, 72)
        Me.grpAction.TabIndex = 1
        Me.grpAction.TabStop = False
        Me.grpAction.Text = "Action"
        '
        'lblBrowse
        '
        Me.lblBrowse.AutoSize = True
        Me.lblBrowse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBrowse.Enabled = False
        Me.lblBrowse.ForeColor = System.Drawing.Color.White
        Me.lblBrowse.Location = New System.Drawing.Point(324, 50)
        Me.lblBrowse.Name = "lblBrowse"
        Me.lblBrowse.Size = New System.Drawing.Size(48, 13)
        Me.lblBrowse.TabIndex = 9
        Me.lblBrowse.Text = "Browse.."
        '
        'lblFile
        '
        Me.lblFile.AutoSize = True
        Me.lblFile.Enabled = False
        Me.lblFile.ForeColor = System.Drawing.Color.White
        Me.lblFile.Location = New System.Drawing.Point(5, 43)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(78, 13)
        Me.lblFile.TabIndex = 8
        Me.lblFile.Text = "File/Wav path:"
        '
        'txtFilePath
        '
        Me.txtFilePath.Enabled = False
        Me.txtFilePath.Location = New System.Drawing.Point(86, 43)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Size = New System.Drawing.Size(232, 20)
        Me.txtFilePath.TabIndex = 5
        '
        'rbtnWav
        '
        Me.rbtnWav.AutoSize = True
        Me.rbtnWav.ForeColor = System.Drawing.Color.White
        Me.rbtnWav.Location = New System.Drawing.Point(285, 19)
        Me.rbtnWav.Name = "rbtnWav"
        Me.rbtnWav.Size = New System.Drawing.Size(71, 17)
        Me.rbtnWav.TabIndex = 4
        Me.rbtnWav.TabStop = True
        Me.rbtnWav.Text = "Play Wav"
        Me.rbtnWav.UseVisualStyleBackColor = True
        '
        'rbtnRunfile
        '
        Me.rbtnRunfile.AutoSize = True
        Me.rbtnRunfile.ForeColor = System.Drawing.Color.White
        Me.rbtnRunfile.Location = New System.Drawing.Point(218, 19)
        Me.rbtnRunfile.Name = "rbtnRunfile"
        Me.rbtnRunfile.Size = New System.Drawing.Size(61, 17)
        Me.rbtnRunfile.TabIndex = 3
        Me.rbtnRunfile.TabStop = True
        Me.rbtnRunfile.Text = "Run file"
        Me.rbtnRunfile.UseVisualStyleBackColor = True
        '
        'rbtnShutdown
        '
        Me.rbtnShutdown.AutoSize = True
        Me.rbtnShutdown.ForeColor = System.Drawing.Color.White
        Me.rbtnShutdown.Location = New System.Drawing.Point(139, 19)
        Me.rbtnShutdown.Name = "rbtnShutdown"
        Me.rbtnShutdown.Size = New System.Drawing.Size(73, 17)
        Me.rbtnShutdown.TabIndex = 2
        Me.rbtnShutdown.TabStop = True
        Me.rbtnShutdown.Text = "Shutdown"
        Me.rbtnShutdown.UseVisualStyleBackColor = True
        '
        'rbtnRestart
        '
        Me.rbtnRestart.AutoSize = True
        Me.rbtnRestart.ForeColor = System.Drawing.Color.White
        Me.rbtnRestart.Location = New System.Drawing.Point(74, 19)
        Me.rbtnRestart.Name = "rbtnRestart"
        Me.rbtnRestart.Size = New System.Drawing.Size(59, 17)
        Me.rbtnRestart.TabIndex = 1
        Me.rbtnRestart.TabStop = True
        Me.rbtnRestart.Text = "Restart"
        Me.rbtnRestart.UseVisualStyleBackColor = True
        '
        'rbtnLogoff
        '
        Me.rbtnLogoff.AutoSize = True
        Me.rbtnLogoff.Checked = True
        Me.rbtnLogoff.ForeColor = System.Drawing.Color.White
        Me.rbtnLogoff.Location = New System.Drawing.Point(8, 19)
        Me.rbtnLogoff.Name = "rbtnLogoff"
        Me.rbtnLogoff.Size = New System.Drawing.Size(60, 17)
        Me.rbtnLogoff.TabIndex = 0
        Me.rbtnLogoff.TabStop = True
        Me.rbtnLogoff.Text = "Log Off"
        Me.rbtnLogoff.UseVisualStyleBackColor = True
        '
        'grpSched
        '
        Me.grpSched.BackColor = System.Drawing.Color.Transparent
        Me.grpSched.Controls.Add(Me.chkDaily)
        Me.grpSched.Controls.Add(Me.Label2)
        Me.grpSched.Controls.Add(Me.cmbMins)
        Me.grpSched.Controls.Add(Me.cmbHours)
        Me.grpSched.Controls.Add(Me.lblMins)
        Me.grpSched.Controls.Add(Me.txtMinutes)
        Me.grpSched.Controls.Add(Me.rbtnAt)
        Me.grpSched.Controls.Add(Me.rbtnIn)
        Me.grpSched.ForeColor = System.Drawing.Color.Blue
        Me.grpSched.Location = New System.Drawing.Point(12, 96)
        Me.grpSched.Name = "grpSched"
        Me.grpSched.Size = New System.Drawing.Size(380, 70)
        Me.grpSched.TabIndex = 0
        Me.grpSched.TabStop = False
        Me.grpSched.Text = "Schedule"
        '
        'chkDaily
        '
        Me.chkDaily.AutoSize = True
        Me.chkDaily.Enabled = False
        Me.chkDaily.ForeColor = System.Drawing.Color.White
        Me.chkDaily.Location = New System.Drawing.Point(188, 45)
        Me.chkDaily.Name = "chkDaily"
        Me.chkDaily.Size = New System.Drawing.Size(75, 17)
        Me.chkDaily.TabIndex = 9
        Me.chkDaily.Text = "Every Day"
        Me.chkDaily.UseVisualStyleBackColor = True
        Me.chkDaily.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(104, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(10, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = ":"
        '
        'cmbMins
        '
        Me.cmbMins.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMins.Enabled = False
        Me.cmbMins.FormattingEnabled = True
        Me.cmbMins.Location = New System.Drawing.Point(118, 41)
        Me.cmbMins.Name = "cmbMins"
        Me.cmbMins.Size = New System.Drawing.Size(54, 21)
        Me.cmbMins.TabIndex = 6
        '
        'cmbHours
        '
        Me.cmbHours.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHours.Enabled = False
        Me.cmbHours.FormattingEnabled = True
        Me.cmbHours.Location = New System.Drawing.Point(45, 41)
        Me.cmbHours.Name = "cmbHours"
        Me.cmbHours.Size = New System.Drawing.Size(54, 21)
        Me.cmbHours.TabIndex = 5
        '
        'lblMins
        '
        Me.lblMins.AutoSize = True
        Me.lblMins.ForeColor = System.Drawing.Color.White
        Me.lblMins.Location = New System.Drawing.Point(83, 21)
        Me.lblMins.Name = "lblMins"
        Me.lblMins.Size = New System.Drawing.Size(89, 13)
        Me.lblMins.TabIndex = 3
        Me.lblMins.Text = "minutes from now"
        '
        'txtMinutes
        '
        Me.txtMinutes.Location = New System.Drawing.Point(45, 16)
        Me.txtMinutes.MaxLength = 3
        Me.txtMinutes.Name = "txtMinutes"
        Me.txtMinutes.Size = New System.Drawing.Size(32, 20)
        Me.txtMinutes.TabIndex = 2
        Me.txtMinutes.Text = "60"
        '
        'rbtnAt
        '
        Me.rbtnAt.AutoSize = True
        Me.rbtnAt.ForeColor = System.Drawing.Color.White
        Me.rbtnAt.Location = New System.Drawing.Point(8, 42)
        Me.rbtnAt.Name = "rbtnAt"
        Me.rbtnAt.Size = New System.Drawing.Size(35, 17)
        Me.rbtnAt.TabIndex = 1
        Me.rbtnAt.TabStop = True
        Me.rbtnAt.Text = "At"
        Me.rbtnAt.UseVisualStyleBackColor = True
        '
        'rbtnIn
        '
        Me.rbtnIn.AutoSize = True
        Me.rbtnIn.Checked = True
        Me.rbtnIn.ForeColor = System.Drawing.Color.White
        Me.rbtnIn.Location = New System.Drawing.Point(8, 19)
        Me.rbtnIn.Name = "rbtnIn"
        Me.rbtnIn.Size = New System.Drawing.Size(34, 17)
        Me.rbtnIn.TabIndex = 0
        Me.rbtnIn.TabStop = True
        Me.rbtnIn.Text = "In"
        Me.rbtnIn.UseVisualStyleBackColor = True
        '
        'grpOptions
        '
        Me.grpOptions.BackColor = System.Drawing.Color.Transparent
        Me.grpOptions.Controls.Add(Me.chkRunAtStartup)
        Me.grpOptions.ForeColor = System.Drawing.Color.Blue
        Me.grpOptions.Location = New System.Drawing.Point(12, 243)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(380, 45)
        Me.grpOptions.TabIndex = 2
        Me.grpOptions.TabStop = False
        Me.grpOptions.Text = "Options"
        '
        'chkRunAtStartup
        '
        Me.chkRunAtStartup.AutoSize = True
        Me.chkRunAtStartup.ForeColor = System.Drawing.Color.White
        Me.chkRunAtStartup.Location = New System.Drawing.Point(8, 19)
        Me.chkRunAtStartup.Name = "chkRunAtStartup"
        Me.chkRunAtStartup.Size = New System.Drawing.Size(93, 17)
        Me.chkRunAtStartup.TabIndex = 10
        Me.chkRunAtStartup.Text = "Run at startup"
        Me.chkRunAtStartup.UseVisualStyleBackColor = True
        '
        'imgLstTime
        '
        Me.imgLstTime.ImageStream = CType(resources.GetObject("imgLstTime.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLstTime.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLstTime.Images.SetKeyName(0, "0.gif")
        Me.imgLstTime.Images.SetKeyName(1, "1.gif")
        Me.imgLstTime.Images.SetKeyName(2, "2.gif")
        Me.imgLstTime.Images.SetKeyName(3, "3.gif")
        Me.imgLstTime.Images.SetKeyName(4, "4.gif")
        Me.imgLstTime.Images.SetKeyName(5, "5.gif")
        Me.imgLstTime.Images.SetKeyName(6, "6.gif")
        Me.imgLstTime.Images.SetKeyName(7, "7.gif")
        Me.imgLstTime.Images.SetKeyName(8, "8.gif")
        Me.imgLstTime.Images.SetKeyName(9, "9.gif")
        Me.imgLstTime.Images.SetKeyName(10, "divider.gif")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.picMin2)
        Me.Panel1.Controls.Add(Me.picMin1)
        Me.Panel1.Controls.Add(Me.picDiv)
        Me.Panel1.Controls.Add(Me.picHour2)
        Me.Panel1.Controls.Add(Me.picHour1)
        Me.Panel1.Location = New System.Drawing.Point(180, 41)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(95, 52)
        Me.Panel1.TabIndex = 5
        Me.Panel1.Visible = False
        '
        'picMin2
        '
        Me.picMin2.Location = New System.Drawing.Point(66, 3)
        Me.picMin2.Name = "picMin2"
        Me.picMin2.Size = New System.Drawing.Size(15, 39)
        Me.picMin2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMin2.TabIndex = 4
        Me.picMin2.TabStop = False
        '
        'picMin1
        '
        Me.picMin1.Location = New System.Drawing.Point(47, 3)
        Me.picMin1.Name = "picMin1"
        Me.picMin1.Size = New System.Drawing.Size(15, 39)
        Me.picMin1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMin1.TabIndex = 3
        Me.picMin1.TabStop = False
        '
        'picDiv
        '
        Me.picDiv.Image = CType(resources.GetObject("picDiv.Image"), System.Drawing.Image)
        Me.picDiv.Location = New System.Drawing.Point(35, 3)
        Me.picDiv.Name = "picDiv"
        Me.picDiv.Size = New System.Drawing.Size(15, 39)
        Me.picDiv.TabIndex = 2
        Me.picDiv.TabStop = False
        '
        'picHour2
        '
        Me.picHour2.Location = New System.Drawing.Point(17, 3)
        Me.picHour2.Name = "picHour2"
        Me.picHour2.Size = New System.Drawing.Size(15, 39)
        Me.picHour2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHour2.TabIndex = 1
        Me.picHour2.TabStop = False
        '
        'picHour1
        '
        Me.picHour1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.picHour1.Location = New System.Drawing.Point(2, 3)
        Me.picHour1.Name = "picHour1"
        Me.picHour1.Size = New System.Drawing.Size(15, 39)
        Me.picHour1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHour1.TabIndex = 0
        Me.picHour1.TabStop = False
        '
        'oDlgWav
        '
        Me.oDlgWav.FileName = "OpenFileDialog1"
        '
        'nfIcon
        '
        Me.nfIcon.BalloonTipText = "Test" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.nfIcon.BalloonTipTitle = "fedsf"
        Me.nfIcon.ContextMenuStrip = Me.cMenuTray
        Me.nfIcon.Icon = CType(resources.GetObject("nfIcon.Icon"), System.Drawing.Icon)
        Me.nfIcon.Text = "NotifyIcon1"
        '
        'cMenuTray
        '
        Me.cMenuTray.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cMenuTray.BackgroundImage = CType(resources.GetObject("cMenuTray.BackgroundImage"), System.Drawing.Image)
        Me.cMenuTray.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cMenuTray.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cMenuTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuShow, Me.mnuActivate, Me.mnuDeactivate, Me.ToolStripMenuItem1, Me.mnuAbout, Me.mnuExit})
        Me.cMenuTray.Name = "cMenuTray"
        Me.cMenuTray.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.cMenuTray.ShowImageMargin = False
        Me.cMenuTray.Size = New System.Drawing.Size(102, 120)
        '
        'mnuShow
        '
        Me.mnuShow.ForeColor = System.Drawing.Color.White
        Me.mnuShow.Name = "mnuShow"
        Me.mnuShow.Size = New System.Drawing.Size(101, 22)
        Me.mnuShow.Text = "Show"
        '
        'mnuActivate
        '
        Me.mnuActivate.ForeColor = System.Drawing.Color.White
        Me.mnuActivate.Name = "mnuActivate"
        Me.mnuActivate.Size = New System.Drawing.Size(101, 22)
        Me.mnuActivate.Text = "Activate"
        '
        'mnuDeactivate
        '
        Me.mnuDeactivate.ForeColor = System.Drawing.Color.White
        Me.mnuDeactivate.Name = "mnuDeactivate"
        Me.mnuDeactivate.Size = New System.Drawing.Size(101, 22)
        Me.mnuDeactivate.Text = "Deactivate"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(98, 6)
        '
        'mnuAbout
        '
        Me.mnuAbout.ForeColor = System.Drawing.Color.White
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(101, 22)
        Me.mnuAbout.Text = "About"
        '
        'mnuExit
        '
        Me.mnuExit.ForeColor = System.Drawing.Color.White
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(101, 22)
        Me.mnuExit.Text = "Exit"
        '
        'picDock
        '
        Me.picDock.Image = CType(resources.GetObject("picDock.Image"), System.Drawing.Image)
        Me.picDock.Location = New System.Drawing.Point(353, 4)
        Me.picDock.Name = "picDock"
        Me.picDock.Size = New System.Drawing.Size(23, 23)
        Me.picDock.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDock.TabIndex = 9
        Me.picDock.TabStop = False
        Me.picDock.Tag = "Minimize to System Tray"
        '
        'imgLstButtons
        '
        Me.imgLstButtons.ImageStream = CType(resources.GetObject("imgLstButtons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLstButtons.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLstButtons.Images.SetKeyName(0, "min_1.bmp")
        Me.imgLstButtons.Images.SetKeyName(1, "min_2.bmp")
        Me.imgLstButtons.Images.SetKeyName(2, "close_1.bmp")
        Me.imgLstButtons.Images.SetKeyName(3, "close_2.bmp")
        '
        'picClose
        '
        Me.picClose.Image = CType(resources.GetObject("picClose.Image"), System.Drawing.Image)
        Me.picClose.Location = New System.Drawing.Point(379, 4)
        Me.picClose.Name = "picClose"
        Me.picClose.Size = New System.Drawing.Size(23, 23)
        Me.picClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picClose.TabIndex = 10
        Me.picClose.TabStop = False
        Me.picClose.Tag = "Close"
        '
        'picActivate
        '
        Me.picActivate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picActivate.Image = CType(resources.GetObject("picActivate.Image"), System.Drawing.Image)
        Me.picActivate.Location = New System.Drawing.Point(306, 41)
        Me.picActivate.Name = "picActivate"
        Me.picActivate.Size = New System.Drawing.Size(96, 24)
        Me.picActivate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picActivate.TabIndex = 11
        Me.picActivate.TabStop = False
        '
        'picDeactivate
        '
        Me.picDeactivate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picDeactivate.Image = CType(resources.GetObject("picDeactivate.Image"), System.Drawing.Image)
        Me.picDeactivate.Location = New System.Drawing.Point(296, 65)
        Me.picDeactivate.Name = "picDeactivate"
        Me.picDeactivate.Size = New System.Drawing.Size(96, 28)
        Me.picDeactivate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDeactivate.TabIndex = 12
        Me.picDeactivate.TabStop = False
        Me.picDeactivate.Visible = False
        '
        'lblBar
        '
        Me.lblBar.BackColor = System.Drawing.Color.Transparent
        Me.lblBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBar.ForeColor = System.Drawing.Color.White
        Me.lblBar.Location = New System.Drawing.Point(1, 0)
        Me.lblBar.Name = "lblBar"
        Me.lblBar.Size = New System.Drawing.Size(401, 27)
        Me.lblBar.TabIndex = 13
        Me.lblBar.Text = "Fendevik Software - Shutdown Timer"
        Me.lblBar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTimeLeft
        '
        Me.lblTimeLeft.AutoSize = True
        Me.lblTimeLeft.BackColor = System.Drawing.Color.Transparent
        Me.lblTimeLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeLeft.ForeColor = System.Drawing.Color.White
        Me.lblTimeLeft.Location = New System.Drawing.Point(42, 44)
        Me.lblTimeLeft.Name = "lblTimeLeft"
        Me.lblTimeLeft.Size = New System.Drawing.Size(103, 29)
        Me.lblTimeLeft.TabIndex = 14
        Me.lblTimeLeft.Text = "00:00:00"
        '
        'lblAbout
        '
        Me.lblAbout.AutoSize = True
        Me.lblAbout.BackColor = System.Drawing.Color.Transparent
        Me.lblAbout.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAbout.ForeColor = System.Drawing.Color.Blue
        Me.lblAbout.Location = New System.Drawing.Point(357, 293)
        Me.lblAbout.Name = "lblAbout"
        Me.lblAbout.Size = New System.Drawing.Size(35, 13)
        Me.lblAbout.TabIndex = 15
        Me.lblAbout.Tag = "About"
        Me.lblAbout.Text = "About"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(33, 60)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(404, 313)
        Me.Controls.Add(Me.lblTimeLeft)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.picClose)
        Me.Controls.Add(Me.picDock)
        Me.Controls.Add(Me.picActivate)
        Me.Controls.Add(Me.lblAbout)
        Me.Controls.Add(Me.grpOptions)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grpSched)
        Me.Controls.Add(Me.picDeactivate)
        Me.Controls.Add(Me.grpAction)
        Me.Controls.Add(Me.pbarTime)
        Me.Controls.Add(Me.lblBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "Shutdown Timer"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpAction.ResumeLayout(False)
        Me.grpAction.PerformLayout()
        Me.grpSched.ResumeLayout(False)
        Me.grpSched.PerformLayout()
        Me.grpOptions.ResumeLayout(False)
        Me.grpOptions.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picMin2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMin1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHour2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHour1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cMenuTray.ResumeLayout(False)
        CType(Me.picDock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picActivate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDeactivate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbarTime As System.Windows.Forms.ProgressBar
    Friend WithEvents grpAction As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnRunfile As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnShutdown As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRestart As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnLogoff As System.Windows.Forms.RadioButton
    Friend WithEvents grpSched As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnAt As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnIn As System.Windows.Forms.RadioButton
    Friend WithEvents cmbHours As System.Windows.Forms.ComboBox
    Friend WithEvents lblMins As System.Windows.Forms.Label
    Friend WithEvents txtMinutes As System.Windows.Forms.TextBox
    Friend WithEvents chkDaily As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbMins As System.Windows.Forms.ComboBox
    Friend WithEvents rbtnWav As System.Windows.Forms.RadioButton
    Friend WithEvents grpOptions As System.Windows.Forms.GroupBox
    Friend WithEvents chkRunAtStartup As System.Windows.Forms.CheckBox
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents lblBrowse As System.Windows.Forms.Label
    Friend WithEvents imgLstTime As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents picHour1 As System.Windows.Forms.PictureBox
    Friend WithEvents picHour2 As System.Windows.Forms.PictureBox
    Friend WithEvents picMin2 As System.Windows.Forms.PictureBox
    Friend WithEvents picMin1 As System.Windows.Forms.PictureBox
    Friend WithEvents picDiv As System.Windows.Forms.PictureBox
    Friend WithEvents oDlgWav As System.Windows.Forms.OpenFileDialog
    Friend WithEvents nfIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents cMenuTray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuActivate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picDock As System.Windows.Forms.PictureBox
    Friend WithEvents imgLstButtons As System.Windows.Forms.ImageList
    Friend WithEvents picClose As System.Windows.Forms.PictureBox
    Friend WithEvents mnuDeactivate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picActivate As System.Windows.Forms.PictureBox
    Friend WithEvents picDeactivate As System.Windows.Forms.PictureBox
    Friend WithEvents lblBar As System.Windows.Forms.Label
    Friend WithEvents lblTimeLeft As System.Windows.Forms.Label
    Friend WithEvents lblAbout As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
