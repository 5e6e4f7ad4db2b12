''' <summary>
''' One test a job of the main form, driven through its own controls, under regional settings with
''' a short date and a 12-hour clock. The README's test command runs them with the stand-ins of
''' stubs/ (Shutdown on PATH, ALSA_CONFIG_PATH).
''' </summary>
Public Class FrmMainTests

    ''' <summary>
    ''' This is the per-user Run key that the startup test reads for the "Shutdown Timer" value.
    ''' </summary>
    Const RunKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    ''' <summary>
    ''' The alarm test expects this file to end up with exactly one line for each of the shutdown,
    ''' restart and logoff actions.
    ''' </summary>
    Const ShutdownLog As String = "/tmp/shutdowntimer-shutdown.log"
    ''' <summary>
    ''' The alarm test passes the sound check only when this file exists and holds at least one byte
    ''' after the wav action fires.
    ''' </summary>
    Const SoundFile As String = "/tmp/shutdowntimer-sound.raw"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with the Run key present and
    ''' with the culture below.
    ''' </summary>
    Public Sub New()
        ' The Run key always exists on Windows; Mono's registry starts without it.
        Registry.CurrentUser.CreateSubKey(RunKey).Close()
        ' InvariantCulture is read-only, so a clone is needed before its date and time patterns
        ' can be changed.
        Dim culture As Globalization.CultureInfo = CType(Globalization.CultureInfo.InvariantCulture.Clone, Globalization.CultureInfo)
        ' A day-first short date and a 12-hour long time with AM/PM mean that code relying on
        ' culture defaults sees, for example, 1:05:00 PM rather than 13:05:00.
        culture.DateTimeFormat.ShortDatePattern = "d/M/yy"
        culture.DateTimeFormat.LongTimePattern = "h:mm:ss tt"
        ' Only the test thread gets this culture, and that is the thread the forms run on.
        Threading.Thread.CurrentThread.CurrentCulture = culture
    End Sub

    ''' <summary>
    ''' Arms the timer the way a user does, by raising the activate picture's own OnClick.
    ''' </summary>
    Private Shared Sub Activate(ByVal frm As frmMain)
        Raise(frm.picActivate, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' When armed, the three setting groups are disabled, the activate picture is hidden and the
    ''' deactivate picture is shown. When disarmed, each of these is reversed.
    ''' </summary>
    Private Shared Sub AssertArmed(ByVal frm As frmMain, ByVal armed As Boolean)
        Assert.Equal(Not armed, frm.grpSched.Enabled)
        Assert.Equal(Not armed, frm.grpAction.Enabled)
        Assert.Equal(Not armed, frm.grpOptions.Enabled)
        Assert.Equal(Not armed, frm.picActivate.Visible)
        Assert.Equal(armed, frm.picDeactivate.Visible)
    End Sub

    ''' <summary>
    ''' Arms a relative countdown of the given minutes with the logoff action and returns the shown
    ''' form, which the caller must dispose.
    ''' </summary>
    Private Shared Function ArmIn(ByVal minutes As String) As frmMain
        Dim frm As frmMain = NewForm()
        frm.rbtnIn.Checked = True
        frm.rbtnLogoff.Checked = True
        frm.txtMinutes.Text = minutes
        Activate(frm)
        ' The label changes only when the form's messages are processed, so this pumps for up to 3
        ' seconds until the first tick leaves "00:00:00".
        Pump(Function() frm.lblTimeLeft.Text <> "00:00:00", 3)
        Return frm
    End Function

    <Fact>
    Public Sub LoadFillsTheHourAndMinuteLists()
        Using frm As frmMain = NewForm()
            ' The hour list holds 24 two-digit entries from 00 to 23, and the minute list holds 60
            ' entries padded the same way, for example index 9 is "09".
            Assert.Equal(24, frm.cmbHours.Items.Count)
            Assert.Equal("00", frm.cmbHours.Items(0).ToString)
            Assert.Equal("23", frm.cmbHours.Items(23).ToString)
            Assert.Equal(60, frm.cmbMins.Items.Count)
            Assert.Equal("09", frm.cmbMins.Items(9).ToString)
            Assert.Equal("59", frm.cmbMins.Items(59).ToString)
        End Using
    End Sub

    <Fact>
    Public Sub InArmsForNMinutesAndCountsDown()
        Using frm As frmMain = ArmIn("2")
            AssertArmed(frm, True)
            Dim first As String = frm.lblTimeLeft.Text
            ' Two minutes is 120 seconds. The lower bound of 117 leaves room for up to 3 seconds
            ' spent pumping before the label is read.
            Assert.InRange(TimeSpan.Parse(first).TotalSeconds, 117, 120)
            ' Waits for the next tick, after which the remaining time must be strictly smaller.
            Pump(Function() frm.lblTimeLeft.Text <> first, 3)
            Assert.True(TimeSpan.Parse(frm.lblTimeLeft.Text) < TimeSpan.Parse(first))
        End Using
    End Sub

    <Fact>
    Public Sub InRefusesEmptyNonNumericAndNonPositiveMinutes()
        Using frm As frmMain = NewForm()
            frm.rbtnIn.Checked = True
            ' Empty, non-numeric and zero input must each raise an Error dialog and leave the form
            ' unarmed. DialogShown closes the dialog because no answer is given.
            For Each minutes As String In {"", "abc", "0"}
                frm.txtMinutes.Text = minutes
                Assert.True(DialogShown("Error", Sub() Activate(frm)), "no error for '" & minutes & "'")
                AssertArmed(frm, False)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AtNeedsBothListsThenCountsDownToThatTimeTodayOrTomorrow()
        Using frm As frmMain = NewForm()
            frm.rbtnAt.Checked = True
            frm.rbtnLogoff.Checked = True
            frm.cmbHours.Text = "12"
            ' The hour list has text but the minute list has nothing selected, so the At schedule
            ' must be refused.
            frm.cmbMins.SelectedIndex = -1
            Assert.True(DialogShown("Error", Sub() Activate(frm)))
            AssertArmed(frm, False)

            ' A target 90 minutes ahead falls later today. A target 90 minutes back is already
            ' past, so the alarm must be set for that time tomorrow.
            For Each minutes As Integer In {90, -90}
                Dim target As DateTime = Now.AddMinutes(minutes)
                frm.cmbHours.Text = target.ToString("HH")
                frm.cmbMins.Text = target.ToString("mm")
                Activate(frm)
                AssertArmed(frm, True)
                Pump(Function() frm.lblTimeLeft.Text <> "00:00:00", 3)
                ' Seconds are dropped because the lists hold only hour and minute. For example, at
                ' 10:15:40 with -90, the target is 08:45:40, so the alarm is tomorrow at 08:45:00.
                ' Building from target.Date keeps this right across midnight.
                Dim alarm As DateTime = target.Date.AddHours(target.Hour).AddMinutes(target.Minute).AddDays(If(minutes < 0, 1, 0))
                ' The shown remaining time must be within 2 seconds of the computed gap.
                Assert.InRange(TimeSpan.Parse(frm.lblTimeLeft.Text).TotalSeconds, (alarm - Now).TotalSeconds - 2, (alarm - Now).TotalSeconds + 2)
                ' Disarms through the tray menu so that the next iteration can arm the same form
                ' again.
                frm.mnuDeactivate.PerformClick()
            Next
        End Using
    End Sub

    <Fact>
    Public Sub RunFileWithAnEmptyPathIsRefused()
        Using frm As frmMain = NewForm()
            frm.rbtnIn.Checked = True
            frm.txtMinutes.Text = "5"
            frm.rbtnRunfile.Checked = True
            frm.txtFilePath.Text = ""
            ' The Run file action with an empty path must show a dialog titled "File Error" and
            ' must not arm.
            Assert.True(DialogShown("File Error", Sub() Activate(frm)))
            AssertArmed(frm, False)
        End Using
    End Sub

    <Fact>
    Public Sub DeactivateByButtonOrTrayMenuUnlocksAndResets()
        Using frm As frmMain = ArmIn("5")
            Raise(frm.picDeactivate, "OnClick", EventArgs.Empty)
            AssertArmed(frm, False)
            Assert.Equal("00:00:00", frm.lblTimeLeft.Text)
        End Using
        ' A second form is armed so that each disarm route, button or tray menu, starts from a
        ' fresh armed state.
        Using frm As frmMain = ArmIn("5")
            frm.mnuDeactivate.PerformClick()
            AssertArmed(frm, False)
            Assert.Equal("00:00:00", frm.lblTimeLeft.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AtTheAlarmEachActionRunsOnceAndTheFormResets()
        ' The space in the script name checks that the path is still run as a single argument.
        Dim script As String = Path.Combine(Path.GetTempPath(), "shutdowntimer test.sh")
        Dim ran As String = script & ".ran"
        Dim wav As String = Path.Combine(Path.GetTempPath(), "shutdowntimer-test.wav")
        ' Results from an earlier run are deleted so that leftover files cannot satisfy the checks
        ' below.
        For Each f As String In {ShutdownLog, SoundFile, ran}
            File.Delete(f)
        Next
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "touch '" & ran & "'" & vbLf)
        ' The script must be executable to run directly. WaitForExit makes sure the mode is set
        ' before any alarm fires.
        Diagnostics.Process.Start("chmod", "+x '" & script & "'").WaitForExit()
        ' Writes a one-second mono PCM WAV at 8000 Hz with 8-bit samples: a RIFF size of 36 plus
        ' the data, a 16-byte fmt chunk, format 1, one channel, a byte rate of 8000, a block align
        ' of 1 and 8000 data bytes.
        Using w As New BinaryWriter(File.Create(wav))
            w.Write("RIFF".ToCharArray) : w.Write(36 + 8000) : w.Write("WAVEfmt ".ToCharArray)
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(8000) : w.Write(CShort(1)) : w.Write(CShort(8))
            w.Write("data".ToCharArray) : w.Write(8000)
            ' Ten samples at 64 followed by ten at 192 repeat every 20 samples, giving a 400 Hz
            ' square wave at this rate.
            For i As Integer = 1 To 8000
                w.Write(CByte(If(i Mod 20 < 10, 64, 192)))
            Next
        End Using

        ' Arming takes a moment: start early enough in the minute that the alarm second is still ahead.
        Pump(Function() Now.Second < 55, 6)
        ' The lists fix only hour and minute, so the alarm fires at the start of the next minute.
        ' Because the current second is below 55, that is at least 5 seconds away.
        Dim alarm As DateTime = Now.AddMinutes(1)
        Dim forms As New List(Of frmMain)
        ' Six forms are armed, one each for shutdown, restart, logoff, run file and wav, plus a
        ' second run-file form.
        For Each choose As Action(Of frmMain) In {
                Sub(frm As frmMain) frm.rbtnShutdown.Checked = True,
                Sub(frm As frmMain) frm.rbtnRestart.Checked = True,
                Sub(frm As frmMain) frm.rbtnLogoff.Checked = True,
                Sub(frm As frmMain) frm.rbtnRunfile.Checked = True,
                Sub(frm As frmMain) frm.rbtnWav.Checked = True,
                Sub(frm As frmMain) frm.rbtnRunfile.Checked = True}
            Dim frm As frmMain = NewForm()
            frm.rbtnAt.Checked = True
            frm.cmbHours.Text = alarm.ToString("HH")
            frm.cmbMins.Text = alarm.ToString("mm")
            choose(frm)
            ' The last form's file is missing: it reports that and resets like the others.
            frm.txtFilePath.Text = If(frm.rbtnWav.Checked, wav, If(forms.Count = 5, script & ".missing", script))
            Activate(frm)
            AssertArmed(frm, True)
            forms.Add(frm)
        Next

        ' Waits up to 65 seconds for every form to show its activate picture again. DialogShown
        ' closes the error for the missing file and returns True only if it was titled "File
        ' Error".
        Assert.True(DialogShown("File Error", Sub() Pump(Function() forms.TrueForAll(Function(frm) frm.picActivate.Visible), 65)))
        ' The side effects can land after the forms reset, so this waits up to 10 seconds for the
        ' marker file, the sound output and three log lines.
        Pump(Function() File.Exists(ran) AndAlso File.Exists(SoundFile) AndAlso New FileInfo(SoundFile).Length > 0 _
                 AndAlso File.Exists(ShutdownLog) AndAlso File.ReadAllLines(ShutdownLog).Length >= 3, 10)
        ' The condition is never met, so this simply pumps for 2 seconds. Any repeated action gets
        ' time to append to the log, and the exact comparison below would then fail.
        Pump(Function() False, 2)
        Dim lines As String() = File.ReadAllLines(ShutdownLog)
        ' The three actions fire in no fixed order. Sorting puts /l, /r and /s in a stable order.
        Array.Sort(lines)
        Assert.Equal({"Shutdown /l -t 00", "Shutdown /r -t 00", "Shutdown /s -t 00"}, lines)
        Assert.True(File.Exists(ran), "the chosen file did not run")
        Assert.True(New FileInfo(SoundFile).Length > 0, "no samples reached the sound device")
        For Each frm As frmMain In forms
            AssertArmed(frm, False)
            Assert.Equal("00:00:00", frm.lblTimeLeft.Text)
            ' These forms are not in Using blocks, so each is closed here.
            frm.Close()
        Next
    End Sub

    <Fact>
    Public Sub BrowseFiltersByActionFillsThePathAndKeepsItWhenCancelled()
        Dim chosen As String = Path.Combine(Path.GetTempPath(), "shutdowntimer-test.exe")
        File.WriteAllText(chosen, "")
        Using frm As frmMain = NewForm()
            Dim browse As Action = Sub() Raise(frm.lblBrowse, "OnClick", EventArgs.Empty)
            frm.rbtnWav.Checked = True
            frm.txtFilePath.Text = "/kept.wav"
            ' With no answer given, the Open dialog is just closed, which is a cancel, so the wav
            ' filter is set and the old path stays.
            Assert.True(DialogShown("Open", browse))
            Assert.Equal("Wav Files |*.wav", frm.oDlgWav.Filter)
            Assert.Equal("/kept.wav", frm.txtFilePath.Text)

            frm.rbtnRunfile.Checked = True
            Assert.True(DialogShown("Open", browse,
                Sub(dlg)
                    ' The file dialog is a Form here, so its file-name box is found as the
                    ' editable DropDown ComboBox, and accepting then confirms the typed path.
                    dlg.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = chosen
                    CType(dlg.AcceptButton, Button).PerformClick()
                End Sub))
            ' The same dialog object serves both actions, with only its filter changing to match
            ' the chosen action.
            Assert.Equal("EXE Files |*.exe", frm.oDlgWav.Filter)
            Assert.Equal(chosen, frm.txtFilePath.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TrayDocksShowsArmsAndExitsFromItsMenu()
        Using frm As frmMain = NewForm()
            frm.rbtnIn.Checked = True
            frm.txtMinutes.Text = "5"
            ' Docking hides the form and shows the tray icon, whose text reports that nothing is
            ' scheduled while disarmed.
            Raise(frm.picDock, "OnClick", EventArgs.Empty)
            Assert.False(frm.Visible)
            Assert.True(frm.nfIcon.Visible)
            Assert.Equal("Shutdown Timer : no Schedule", frm.nfIcon.Text)

            frm.mnuShow.PerformClick()
            Assert.True(frm.Visible)
            Assert.False(frm.nfIcon.Visible)

            frm.txtMinutes.Text = ""
            ' Arming from the tray menu validates the input the same way as the activate picture.
            Assert.True(DialogShown("Error", Sub() frm.mnuActivate.PerformClick()))
            AssertArmed(frm, False)
            frm.txtMinutes.Text = "5"
            frm.mnuActivate.PerformClick()
            AssertArmed(frm, True)
            Raise(frm.picDock, "OnClick", EventArgs.Empty)
            ' "Shutdown Timer : Schedule:" is 26 characters and HH:mm adds 5, so the first 31
            ' characters are compared and anything after them is ignored.
            Assert.Equal("Shutdown Timer : Schedule:" & Now.AddMinutes(5).ToString("HH:mm"), frm.nfIcon.Text.Substring(0, 31))

            ' Exit closes and disposes the form and hides the tray icon.
            frm.mnuExit.PerformClick()
            Assert.True(frm.IsDisposed)
            Assert.False(frm.nfIcon.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub RunAtStartupWritesAndRemovesTheRunValue()
        Using frm As frmMain = NewForm()
            frm.chkRunAtStartup.Checked = False
            ' Unchecking first makes this assignment a real change whatever state Load restored,
            ' so the check handler runs and writes the value.
            frm.chkRunAtStartup.Checked = True
            ' The value is the executable path followed by " -minimize".
            Assert.Equal(Application.ExecutablePath & " -minimize", Registry.CurrentUser.OpenSubKey(RunKey).GetValue("Shutdown Timer"))
            frm.chkRunAtStartup.Checked = False
            Assert.Null(Registry.CurrentUser.OpenSubKey(RunKey).GetValue("Shutdown Timer"))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingSavesTheChoicesAndTheNextStartRestoresThem()
        ' No Using here, because the Exit menu closes the form and the choices are saved on the
        ' way out.
        Dim frm As frmMain = NewForm()
        ' Turning startup off stops this test from leaving a Run value behind.
        frm.chkRunAtStartup.Checked = False
        frm.rbtnAt.Checked = True
        frm.cmbHours.Text = "07"
        frm.cmbMins.Text = "30"
        frm.rbtnRestart.Checked = True
        frm.txtFilePath.Text = "/tmp/chosen.exe"
        frm.mnuExit.PerformClick()

        ' A fresh form must restore the At schedule, both list texts, the Restart action and the
        ' file path.
        Using again As frmMain = NewForm()
            Assert.True(again.rbtnAt.Checked)
            Assert.Equal("07", again.cmbHours.Text)
            Assert.Equal("30", again.cmbMins.Text)
            Assert.True(again.rbtnRestart.Checked)
            Assert.Equal("/tmp/chosen.exe", again.txtFilePath.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AboutLinkAndTrayMenuOpenTheAboutDialog()
        Using frm As frmMain = NewForm()
            ' The About dialog opens both from the link label and from the tray menu.
            For Each open As Action In {Sub() Raise(frm.lblAbout, "OnClick", EventArgs.Empty), Sub() frm.mnuAbout.PerformClick()}
                Dim about As frmAbout = Nothing
                Assert.True(DialogShown("About", open,
                    Sub(dlg)
                        ' Keeps the dialog so its labels can be checked after pressing OK closes
                        ' it.
                        about = CType(dlg, frmAbout)
                        about.cmdOK.PerformClick()
                    End Sub))
                Assert.Equal("shutdowntimer", about.lblName.Text)
                ' The expected version comes from the same assembly version that the About form
                ' reads on load.
                Assert.Equal("Version " & GetType(frmAbout).Assembly.GetName().Version.ToString, about.lblVersion.Text)
                Assert.False(about.Visible)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DraggingTheTitleBarMovesTheWindowByTheDragDistance()
        Using frm As frmMain = NewForm()
            Cursor.Position = New Point(300, 200)
            ' The grab point is (20, 10) inside the bar, so the window is moved so that this point
            ' stays under the cursor.
            Raise(frm.lblBar, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 20, 10, 0))
            Raise(frm.lblBar, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 20, 10, 0))
            ' The cursor at (300, 200) minus the grab point (20, 10) gives (280, 190).
            Assert.Equal(New Point(280, 190), frm.Location)
            Cursor.Position = New Point(350, 230)
            Raise(frm.lblBar, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 20, 10, 0))
            ' Moving the cursor to (350, 230) gives (330, 220), a shift of (50, 30), the same as
            ' the drag distance.
            Assert.Equal(New Point(330, 220), frm.Location)
        End Using
    End Sub

    <Fact>
    Public Sub DockAndCloseButtonsShowTheirOwnImages()
        Using frm As frmMain = NewForm()
            ' Each button is paired with the index of its normal image in the list. The image at
            ' the next index is its hover image.
            For Each button As Tuple(Of PictureBox, Integer) In {Tuple.Create(frm.picDock, 0), Tuple.Create(frm.picClose, 2)}
                Raise(button.Item1, "OnMouseEnter", EventArgs.Empty)
                ' Two bitmaps are compared by one pixel, because equality on the images themselves
                ' would only compare references.
                Assert.Equal(CType(frm.imgLstButtons.Images(button.Item2 + 1), Bitmap).GetPixel(5, 5), CType(button.Item1.Image, Bitmap).GetPixel(5, 5))
                Raise(button.Item1, "OnMouseLeave", EventArgs.Empty)
                Assert.Equal(CType(frm.imgLstButtons.Images(button.Item2), Bitmap).GetPixel(5, 5), CType(button.Item1.Image, Bitmap).GetPixel(5, 5))
            Next
        End Using
    End Sub

End Class
