' A single form schedules one action: shutdown, logoff, restart, playing a WAV file or launching
' an executable. The action runs either at a chosen hour and minute or a number of minutes from
' now. Radio-button handlers store the chosen action as a keyword in strAction. Activation
' validates the inputs, builds strAlarmTime as an "HH:mm:ss" string and sets blnTimeSet. Each
' timer tick then shows the time left and runs the action when the clock string equals
' strAlarmTime, after which the schedule is cleared. Control values are saved on closing and
' restored on load, and the form can hide in a tray icon, at startup too when given "-minimize".
Imports Microsoft.Win32
Public Class frmMain
    ''' <summary>
    ''' Holds the first five characters of TimeString, the hours and minutes; the tick refreshes it
    ''' only while the form is not hidden in the tray.
    ''' </summary>
    Dim strTime As String = TimeString.Substring(0, 5)
    Dim intX As Integer = 0
    Dim intY As Integer = 0
    Dim strFileLaunch As String = ""
    ''' <summary>
    ''' True while a schedule is active; the tick compares the clock with the alarm only then.
    ''' TimeSettings sets and clears it, and RunAction clears it after running.
    ''' </summary>
    Dim blnTimeSet As Boolean = False
    Dim blnSetPBarMax As Boolean = False
    Dim strAppName = "Shutdown Timer"
    Dim strAppExecPath = Application.ExecutablePath
    ''' <summary>
    ''' Keyword that RunAction selects on: "shutdown", "logoff", "restart", "playwav" or "runfile";
    ''' an unchecked action radio button sets it to empty.
    ''' </summary>
    Dim strAction As String = ""
    ''' <summary>
    ''' Time of day as "HH:mm:ss" in 24-hour form, compared by exact string with the clock; empty
    ''' until the first activation.
    ''' </summary>
    Dim strAlarmTime As String = ""
    Dim blnDocked As Boolean = False
    ''' <summary>
    ''' Negated press position inside lblBar, added to the cursor's screen position while dragging.
    ''' </summary>
    Dim mouse_offset As Point

    Public Sub New()
        InitializeComponent()
        ' Together with lblBar_MouseMove this lets the label drag the borderless form.
        AddHandler lblBar.MouseDown, AddressOf lblBar_MouseDown
    End Sub

    Private Sub tmrTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Flipping picDiv on every tick makes it blink at the timer's interval.
        If picDiv.Visible Then
            picDiv.Visible = False
        Else
            picDiv.Visible = True
        End If
        If blnDocked = False Then
            If TimeString.Substring(0, 5) <> strTime Then
                strTime = TimeString.Substring(0, 5)
            End If
        End If
        If blnTimeSet Then
            ' The alarm fires on an exact string match of "HH:mm:ss". The invariant culture gives a
            ' ten-character date, a space and a 24-hour time whatever the regional settings, so
            ' Substring(11, 8) is the time. AlarmTime builds its value the same way.
            Dim strTimeNow As String = Now.ToString(Globalization.CultureInfo.InvariantCulture)
            strTimeNow = strTimeNow.Substring(11, 8)
            lblTimeLeft.Text = TimeDifference()
            ' Only equal strings fire the action, so it runs on a tick that falls within the
            ' alarm's second.
            If strTimeNow = strAlarmTime Then
                RunAction(strAction)
            End If
        End If

    End Sub
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        saveSetting()
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Values under 10 get a leading zero by string concatenation, so 5 becomes "05". The combo
        ' text then has the two digits that AlarmTime and TimeDifference expect.
        For i As Single = 0 To 59
            If i < 10 Then
                cmbMins.Items.Add(0 & i)
            Else
                cmbMins.Items.Add(i)
            End If
        Next
        For i As Single = 0 To 23
            If i < 10 Then
                cmbHours.Items.Add(0 & i)
            Else
                cmbHours.Items.Add(i)
            End If
        Next
        ' Saved values are applied after both lists are filled.
        loadSetting()
    End Sub

    Private Sub lblBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBrowse.Click

        Dim strFilePath As String = txtFilePath.Text
        ' With neither file action selected, the dialog keeps its previous filter and file name.
        If rbtnRunfile.Checked Then
            oDlgWav.Filter = "EXE Files |*.exe"
            oDlgWav.FileName = ""
        ElseIf rbtnWav.Checked Then
            oDlgWav.Filter = "Wav Files |*.wav"
            oDlgWav.FileName = ""
        End If
        oDlgWav.ShowDialog()
        Dim strFile = oDlgWav.FileName
        ' FileName was reset to empty before showing, so an empty result means the dialog was
        ' cancelled and the old path is kept.
        If strFile = "" Then
            txtFilePath.Text = strFilePath
        Else
            txtFilePath.Text = strFile
        End If
        ' TimeSettings copies the box into strFileLaunch again on activation, so later edits of
        ' the path are picked up.
        strFileLaunch = txtFilePath.Text
    End Sub


    Private Sub lblBar_MouseDown(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        mouse_offset = New Point(-e.X, -e.Y)
    End Sub

    Private Sub lblBar_MouseMove(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblBar.MouseMove
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' MousePosition is in screen coordinates, and the negative offset moves the form by
            ' the grab point. A press at (30, 10) with the cursor at (500, 300) puts the form at
            ' (470, 290).
            Dim p As Point = Sender.findform.MousePosition
            p.Offset(mouse_offset.X, mouse_offset.Y)
            Sender.findform.Location = p
        End If
    End Sub

    Private Sub rbtnAt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnAt.CheckedChanged
        If Not rbtnAt.Checked Then
            cmbHours.Enabled = False
            cmbMins.Enabled = False
            chkDaily.Enabled = False
        Else
            cmbHours.Enabled = True
            cmbMins.Enabled = True
            chkDaily.Enabled = True
        End If
    End Sub

    Private Sub rbtnIn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnIn.CheckedChanged
        If Not rbtnIn.Checked Then
            txtMinutes.Enabled = False
            lblMins.Enabled = False
        Else
            txtMinutes.Enabled = True
            lblMins.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Run-file and play-WAV share the path box and browse label, so checking either enables them
    ''' and stores its keyword.
    ''' </summary>
    Private Sub rbtnRunfile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnRunfile.CheckedChanged
        If Not rbtnRunfile.Checked Then
            txtFilePath.Enabled = False
            lblBrowse.Enabled = False
            lblFile.Enabled = False
            strAction = ""
        Else
            txtFilePath.Enabled = True
            lblBrowse.Enabled = True
            lblFile.Enabled = True
            strAction = "runfile"
        End If
    End Sub

    Private Sub rbtnWav_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnWav.CheckedChanged
        If Not rbtnWav.Checked Then
            txtFilePath.Enabled = False
            lblBrowse.Enabled = False
            lblFile.Enabled = False
            strAction = ""
        Else
            txtFilePath.Enabled = True
            lblBrowse.Enabled = True
            lblFile.Enabled = True
            strAction = "playwav"
        End If
    End Sub

    Private Sub chkRunAtStartup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRunAtStartup.CheckedChanged
        ' The value under the Run key carries " -minimize", which frmMain_Shown reads to start
        ' hidden in the tray. loadSetting sets this checkbox too, so a restored change rewrites or
        ' deletes the entry at load.
        If chkRunAtStartup.Checked Then
            AddRegKey(strAppName, strAppExecPath & " -minimize")
        Else
            RemoveRegKey(strAppName, strAppExecPath & " -minimize")
        End If
    End Sub
    Private Sub AddRegKey(ByVal name As String, ByVal path As String)
        Dim regkey As RegistryKey
        ' Passing True opens the key writable, which SetValue and DeleteValue need.
        regkey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
        regkey.SetValue(name, path)
        regkey.Close()
    End Sub
    Private Sub RemoveRegKey(ByVal name As String, ByVal path As String)
        Dim regkey As RegistryKey
        regkey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
        ' With False as the second argument, DeleteValue does not throw when the value is already
        ' absent.
        regkey.DeleteValue(name, False)
        regkey.Close()
    End Sub


    Private Sub picDock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDock.Click
        DockInTray(True)
    End Sub

    Private Sub picDock_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDock.MouseEnter
        picDock.Image = imgLstButtons.Images.Item(1)
    End Sub

    ''' <summary>
    ''' Also handles Click so the dock button returns to its normal image before the form hides.
    ''' Images 0 and 1 are the dock button's normal and hover states, and 2 and 3 belong to the
    ''' close button.
    ''' </summary>
    Private Sub picDock_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDock.MouseLeave, picDock.Click
        picDock.Image = imgLstButtons.Images.Item(0)
    End Sub

    Private Sub picClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picClose.Click
        Me.Close()
    End Sub

    Private Sub picClose_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picClose.MouseEnter
        picClose.Image = imgLstButtons.Images.Item(3)
    End Sub

    Private Sub picClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picClose.MouseLeave
        Try
            picClose.Image = imgLstButtons.Images.Item(2)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Hiding sets the tray tooltip to the current schedule, and setting blnDocked stops the tick
    ''' refreshing strTime.
    ''' </summary>
    Private Sub DockInTray(ByVal blnDock As Boolean)
        If blnDock Then
            nfIcon.Visible = True
            If Not strAlarmTime = "" Then
                nfIcon.Text = strAppName & " : Schedule:" & strAlarmTime
            Else
                nfIcon.Text = strAppName & " : no Schedule"
            End If
            Me.Visible = False
            blnDocked = True
        Else
            nfIcon.Visible = False
            Me.Visible = True
            blnDocked = False
        End If
    End Sub


    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Mono crashes on exit while a tray icon is still shown, so the icon goes first.
        nfIcon.Visible = False
        Me.Close()
    End Sub

    Private Sub mnuShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShow.Click
        DockInTray(False)
    End Sub

    Private Sub picActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picActivate.Click
        If rbtnAt.Checked Then
            ' Only an empty hour or minute box is rejected here.
            If cmbHours.Text = "" Or cmbMins.Text = "" Then
                MessageBox.Show("Insert a time value", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Else
            Try
                ' Or evaluates both sides, so comparing the text with 0 converts it to a number
                ' even when it is empty. Empty or non-numeric text such as "abc" throws
                ' InvalidCastException, which reaches the same error message.
                If txtMinutes.Text = "" Or txtMinutes.Text <= 0 Then
                    MessageBox.Show("Insert a correct time value", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Catch ex As InvalidCastException
                MessageBox.Show("Insert a correct time value", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

        End If
        ' Only the file actions need a path; shutdown, logoff, restart, or no action at all,
        ' activate at once.
        If strAction = "runfile" Or strAction = "playwav" Then
            If txtFilePath.Text = "" Then
                MessageBox.Show("Please Insert a File to Play/Run", "File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                TimeSettings(True)
            End If
        Else
            TimeSettings(True)
        End If
    End Sub
    Private Sub picDeactivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDeactivate.Click
        TimeSettings(False)
    End Sub
    ''' <summary>
    ''' Activating computes the alarm and locks the three option groups, so the settings cannot
    ''' change while a schedule runs. Deactivating resets the countdown label and unlocks them.
    ''' </summary>
    Sub TimeSettings(ByVal blnSet As Boolean)
        If blnSet Then
            If rbtnAt.Checked Then
                AlarmTime("at")
            End If
            If rbtnIn.Checked Then
                AlarmTime("in")
            End If
            strFileLaunch = txtFilePath.Text
            blnTimeSet = True
            picActivate.Visible = False
            picDeactivate.Visible = True
            nfIcon.Text = strAppName & " : Schedule:" & strAlarmTime
            grpSched.Enabled = False
            grpAction.Enabled = False
            grpOptions.Enabled = False
        Else
            blnTimeSet = False
            picActivate.Visible = True
            picDeactivate.Visible = False
            nfIcon.Text = strAppName & " : no Schedule"
            lblTimeLeft.Text = "00:00:00"
            grpSched.Enabled = True
            grpAction.Enabled = True
            grpOptions.Enabled = True

        End If

    End Sub

    Private Sub mnuActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuActivate.Click
        picActivate_Click(sender, e)
    End Sub

    Private Sub mnuDeactivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeactivate.Click
        TimeSettings(False)
    End Sub

    ''' <summary>
    ''' Stores the alarm in strAlarmTime and also returns it.
    ''' </summary>
    Private Function AlarmTime(ByVal strMethod As String)
        Select Case strMethod
            Case "in"
                Dim dtmDateTime As DateTime = Now()
                ' picActivate_Click has already checked that the text is a positive number.
                Dim intMins As Integer = CType(txtMinutes.Text, Integer)
                Dim tspanMinsFromNow As New TimeSpan(0, intMins, 0)
                ' Formatted as in tmrTime_Tick, so Substring(11, 8) keeps only the time of day.
                ' Passing midnight works: 23:30:15 plus 90 minutes gives "01:00:15", matched when
                ' the clock next reads that.
                Dim strTimeAdded As String = dtmDateTime.Add(tspanMinsFromNow).ToString(Globalization.CultureInfo.InvariantCulture)
                AlarmTime = strTimeAdded.Substring(11, 8)
                strAlarmTime = AlarmTime
            Case "at"
                ' Hour "07" and minute "05" give "07:05:00"; seconds are always zero for a fixed
                ' time.
                strAlarmTime = cmbHours.Text & ":" & cmbMins.Text & ":" & "00"
                Return strAlarmTime
        End Select
    End Function

    ''' <summary>
    ''' The three system actions call the Windows shutdown command with a zero delay: /s shuts down,
    ''' /l logs off and /r restarts.
    ''' </summary>
    Sub RunAction(ByVal strAction As String)
        Try
            Select Case strAction
                Case "shutdown"
                    Shell("Shutdown /s -t 00")
                Case "logoff"
                    Shell("Shutdown /l -t 00")
                Case "restart"
                    Shell("Shutdown /r -t 00")
                Case "playwav"
                    ' My.Computer.Audio.Play with only a path plays the sound in the background,
                    ' so the method continues at once.
                    My.Computer.Audio.Play(strFileLaunch)
                Case "runfile"
                    ' The path is wrapped in quotes so that a path with spaces is passed to Shell
                    ' as a single program name.
                    Shell("""" & strFileLaunch & """", AppWinStyle.NormalFocus)
            End Select
        Catch ex As Exception
            ' A missing or unplayable file is reported. The message box keeps ticking, so the
            ' schedule is cleared first.
            blnTimeSet = False
            MessageBox.Show(ex.Message, "File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Success or failure, the schedule ends here and the controls unlock, so each activation
        ' runs its action once.
        blnTimeSet = False
        TimeSettings(False)
    End Sub

    ''' <summary>
    ''' Logoff, restart and shutdown each store their keyword when checked and empty it when
    ''' unchecked.
    ''' </summary>
    Private Sub rbtnLogoff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnLogoff.CheckedChanged
        If rbtnLogoff.Checked Then
            strAction = "logoff"
        Else
            strAction = ""
        End If
    End Sub

    Private Sub rbtnRestart_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnRestart.CheckedChanged
        If rbtnRestart.Checked Then
            strAction = "restart"
        Else
            strAction = ""
        End If
    End Sub

    Private Sub rbtnShutdown_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnShutdown.CheckedChanged
        If rbtnShutdown.Checked Then
            strAction = "shutdown"
        Else
            strAction = ""
        End If
    End Sub

    Private Sub nfIcon_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles nfIcon.MouseDoubleClick
        DockInTray(False)
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Only "-minimize", the argument the Run entry adds, hides the form.
        For Each applicationParameter As String In My.Application.CommandLineArgs
            If applicationParameter = "-minimize" Then
                DockInTray(True)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the time left as "hh:mm:ss". A fixed time reads the hour and minute combos with zero
    ''' seconds. A relative time slices the two-digit fields out of strAlarmTime at positions 0, 3
    ''' and 6.
    ''' </summary>
    Public Function TimeDifference()
        Dim dtmNow As DateTime = Now
        ' Dropping the fractional second keeps the difference a whole number of seconds, so its
        ' text has no fraction part.
        Dim dtmNowWholeSeconds As DateTime = New DateTime(dtmNow.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)
        Dim strmins = ""
        Dim strHours = ""
        Dim strsecs = ""
        If rbtnAt.Checked Then
            strmins = cmbMins.Text
            strHours = cmbHours.Text
            strsecs = 0
        Else
            strHours = strAlarmTime.Substring(0, 2)
            strmins = strAlarmTime.Substring(3, 2)
            strsecs = strAlarmTime.Substring(6, 2)
        End If

        ' An alarm time earlier than now falls on tomorrow, as the tick next matches it then, and
        ' removing the sign gives the time left. For example, now 10:00:00 and alarm 10:45:30 give
        ' "00:45:30", and now 23:30:00 and alarm 01:00:00 give "01:30:00".
        Dim dtmFuture As DateTime = New DateTime(Now.Year, Now.Month, Now.Day, CInt(strHours), CInt(strmins), CInt(strsecs))
        If dtmFuture < dtmNowWholeSeconds Then dtmFuture = dtmFuture.AddDays(1)
        ' Now minus the later alarm is negative, for example -00:45:30, and removing the minus
        ' sign gives the positive time left.
        Dim tsdiffoftwodates As TimeSpan = dtmNowWholeSeconds.Subtract(dtmFuture)
        Dim strDiff = tsdiffoftwodates.ToString.Replace("-", "")
        Return strDiff
    End Function

    Private Sub lblAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAbout.Click, mnuAbout.Click
        frmAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each control's value goes into My.Settings, and Save persists them so loadSetting can
    ''' restore them on the next start.
    ''' </summary>
    Public Sub saveSetting()
        With My.Settings
            .SettingAtMin = cmbMins.Text
            .SettingAt = rbtnAt.Checked
            .SettingAtHour = cmbHours.Text
            .SettingFilePath = txtFilePath.Text
            .SettingIn = rbtnIn.Checked
            .SettingInMin = txtMinutes.Text
            .SettingLogOff = rbtnLogoff.Checked
            .SettingPlayWav = rbtnWav.Checked
            .SettingRestart = rbtnRestart.Checked
            .SettingRunAtStartup = chkRunAtStartup.Checked
            .SettingRunFile = rbtnRunfile.Checked
            .SettingShutdown = rbtnShutdown.Checked
            .Save()
        End With
    End Sub

    ''' <summary>
    ''' Setting the radio buttons fires their CheckedChanged handlers, which enable the matching
    ''' controls and set strAction as if the user had clicked.
    ''' </summary>
    Public Sub loadSetting()
        With My.Settings
            cmbMins.Text = .SettingAtMin
            rbtnAt.Checked = .SettingAt
            cmbHours.Text = .SettingAtHour
            txtFilePath.Text = .SettingFilePath
            rbtnIn.Checked = .SettingIn
            txtMinutes.Text = .SettingInMin
            rbtnLogoff.Checked = .SettingLogOff
            rbtnWav.Checked = .SettingPlayWav
            rbtnRestart.Checked = .SettingRestart
            chkRunAtStartup.Checked = .SettingRunAtStartup
            rbtnRunfile.Checked = .SettingRunFile
            rbtnShutdown.Checked = .SettingShutdown
        End With
    End Sub

End Class
