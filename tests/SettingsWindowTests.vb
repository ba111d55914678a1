''' <summary>
''' Checks the settings window. It covers the defaults used with no settings file, saved settings
''' loaded into the controls, writing them on Set and dropping edits on Cancel. It also covers
''' opening from the tray, the hotkey rules that enable Set, and refusing a second start. Each test
''' starts the form through Start, which writes or deletes the settings file before Load reads it.
''' Each closes the form in Finally.
''' </summary>
Public Class SettingsWindowTests
    <Fact>
    Public Sub StartsHiddenInTheTrayWithTheDefaultsWhenNothingIsSaved()
        ' With no settings passed, Start deletes the settings file, so every value checked here is
        ' a built-in default.
        Dim form As TTRecorder = Start()
        Try
            Assert.False(form.Visible)
            Assert.True(form.NotifyIconTTRec.Visible)
            Assert.Equal("TTRecorder", form.NotifyIconTTRec.Text)
            Assert.Equal(Colour(Global.TTRecorder.My.Resources.Resources.Pause), Colour(form.NotifyIconTTRec.Icon))
            Assert.True(form.chkRecCtrl.Checked And form.chkRecShift.Checked)
            Assert.False(form.chkRecAlt.Checked Or form.chkRecWin.Checked)
            Assert.Equal("R", form.cmbRecAlphaNum.Text)
            Assert.Equal("S", form.cmbStopAlphaNum.Text)
            Assert.True(form.rbtnTimerOff.Checked)
            Assert.True(form.rbtnNormal.Checked)
            Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), form.lblSaveFolder.Text)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ASecondStartShowsTheErrorAndClosesWithoutFailing()
        ' A process under this one's name stands for the program that already runs.
        Dim running As String = Path.Combine(NewFolder(), Process.GetCurrentProcess.ProcessName)
        ' sleep stays alive for the 60 seconds given, with no window, and is killed in Finally.
        File.Copy("/bin/sleep", running)
        Dim other As Process = Process.Start(running, "60")
        Dim failures As New List(Of Exception)
        ' Exceptions on the UI thread go to Application.ThreadException instead of propagating, so
        ' they are collected and asserted empty at the end.
        Dim onFailure As Threading.ThreadExceptionEventHandler = Sub(sender, e) failures.Add(e.Exception)
        Dim title As String = Nothing
        ' Every 100 ms, the first open form that is not a TTRecorder is taken as the error box:
        ' its title is recorded and it is closed so Show can return.
        Dim dismiss As New Timer With {.Interval = 100}
        AddHandler dismiss.Tick, Sub()
                                     Dim box As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) TypeOf f IsNot TTRecorder)
                                     If box IsNot Nothing Then title = box.Text : box.Close()
                                 End Sub
        AddHandler Application.ThreadException, onFailure
        Dim form As New TTRecorder()
        Try
            dismiss.Start()
            form.Show()
        Catch ex As ObjectDisposedException
            ' Mono's Form goes on to show the form that its Load has closed.
        Finally
            dismiss.Dispose()
            RemoveHandler Application.ThreadException, onFailure
            other.Kill()
        End Try
        ' The error title, no failures and a disposed form together show that Load reported the
        ' running copy and closed the form.
        Assert.Equal("エラー", title)
        Assert.Empty(failures)
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub StartShowsTheSavedSettingsInTheWindow()
        ' StopHotKey_Ctrl is left unset, yet Ctrl is expected checked below, so its default is
        ' True and stop shows as Ctrl+Alt+Z.
        Dim saved As New Settings With {.Folder = NewFolder(), .RecHotKey_Ctrl = False, .RecHotKey_Shift = False,
            .RecHotKey_Alt = True, .RecHotKey_Win = True, .RecHotKey_Key = Keys.D7,
            .StopHotKey_Shift = False, .StopHotKey_Alt = True, .StopHotKey_Key = Keys.Z,
            .TimerEnable = True, .TimerIncrement = 30, .Icon = 2}
        Dim form As TTRecorder = Start(saved)
        Try
            Assert.Equal(saved.Folder, form.lblSaveFolder.Text)
            Assert.False(form.chkRecCtrl.Checked Or form.chkRecShift.Checked)
            Assert.True(form.chkRecAlt.Checked And form.chkRecWin.Checked)
            ' Keys.D7 is shown by its digit alone.
            Assert.Equal("7", form.cmbRecAlphaNum.Text)
            Assert.True(form.chkStopCtrl.Checked And form.chkStopAlt.Checked)
            Assert.Equal("Z", form.cmbStopAlphaNum.Text)
            Assert.True(form.rbtnTimerOn.Checked)
            Assert.Equal("30", form.cmbTimerSetting.Text)
            ' Icon 2 selects the bar option, and while idle the tray shows the empty bar.
            Assert.True(form.rbtnBar.Checked)
            Assert.Equal(Colour(Global.TTRecorder.My.Resources.Resources.Bar0), Colour(form.NotifyIconTTRec.Icon))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OpensOnALeftClickOnTheTrayIconOrFromTheMenu()
        Dim form As TTRecorder = Start()
        Try
            ' The tray click handler is private, so it is called by reflection with constructed
            ' mouse arguments.
            Dim onClick As MethodInfo = GetType(TTRecorder).GetMethod("NotifyIconTTRec_MouseClick", BindingFlags.NonPublic Or BindingFlags.Instance)
            ' A right click leaves the window hidden, and a left click opens it.
            onClick.Invoke(form, New Object() {form.NotifyIconTTRec, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)})
            Assert.False(form.Visible)
            onClick.Invoke(form, New Object() {form.NotifyIconTTRec, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
            Assert.True(form.Visible)
            form.btnCancel.PerformClick()
            form.MenuSetting.PerformClick()
            Assert.True(form.Visible)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SetWritesTheSettingsFileFromTheWindowAndHidesIt()
        Dim form As TTRecorder = Start()
        Try
            form.MenuSetting.PerformClick()
            Dim folder As String = NewFolder()
            form.lblSaveFolder.Text = folder
            form.chkRecAlt.Checked = True
            ' The key lists hold Char items and the timer list holds strings, so each is selected
            ' with a value of its own type.
            form.cmbRecAlphaNum.SelectedItem = "0"c
            form.chkStopWin.Checked = True
            form.cmbStopAlphaNum.SelectedItem = "9"c
            form.rbtnTimerOn.Checked = True
            form.cmbTimerSetting.SelectedItem = "60"
            form.rbtnMic.Checked = True
            form.btnSet.PerformClick()

            Assert.False(form.Visible)
            Dim written As Settings = ReadSettingFile(form)
            Assert.Equal(folder, written.Folder)
            ' Ctrl and Shift stay checked from the defaults, so all three modifiers are written.
            Assert.True(written.RecHotKey_Alt And written.RecHotKey_Ctrl And written.RecHotKey_Shift)
            Assert.Equal(CInt(Keys.D0), written.RecHotKey_Key)
            Assert.True(written.StopHotKey_Win)
            Assert.Equal(CInt(Keys.D9), written.StopHotKey_Key)
            Assert.True(written.TimerEnable)
            Assert.Equal(60, written.TimerIncrement)
            ' The mic option is stored as Icon 1, and the idle tray icon stays the pause icon.
            Assert.Equal(1, written.Icon)
            Assert.Equal(Colour(Global.TTRecorder.My.Resources.Resources.Pause), Colour(form.NotifyIconTTRec.Icon))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub HotKeysNeedTwoModifiersAndMustDiffer()
        Dim form As TTRecorder = Start()
        Try
            ' Only Ctrl is left checked, which breaks the two-modifier rule: the status bar
            ' reports it and Set is disabled.
            form.chkRecShift.Checked = False
            Assert.Equal("Ctrl、Shift、Alt、Winキーは2つ以上チェックしてください。", form.slblStatus.Text)
            Assert.False(form.btnSet.Enabled)

            form.chkRecShift.Checked = True
            Assert.Equal("", form.slblStatus.Text)
            Assert.True(form.btnSet.Enabled)

            ' Both hotkeys are now Ctrl+Shift+R, and that clash is reported the same way.
            form.cmbStopAlphaNum.SelectedItem = "R"c
            Assert.Equal("録音開始と終了に同じキーが設定されています。", form.slblStatus.Text)
            Assert.False(form.btnSet.Enabled)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CancelHidesTheWindowAndDropsTheEdits()
        Dim form As TTRecorder = Start()
        Try
            form.MenuSetting.PerformClick()
            form.chkRecAlt.Checked = True
            form.cmbRecAlphaNum.SelectedItem = "Q"c
            form.rbtnBar.Checked = True
            form.btnCancel.PerformClick()

            Assert.False(form.Visible)
            ' Start deleted the settings file and Cancel wrote none.
            Assert.False(File.Exists(SettingFileName(form)))
            form.MenuSetting.PerformClick()
            Assert.False(form.chkRecAlt.Checked)
            Assert.Equal("R", form.cmbRecAlphaNum.Text)
            Assert.True(form.rbtnNormal.Checked)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TheTimerChoiceEnablesAndDisablesItsControls()
        Dim form As TTRecorder = Start()
        Try
            form.MenuSetting.PerformClick()
            ' The timer list and its labels start disabled because the timer is off by default.
            Assert.False(form.cmbTimerSetting.Enabled Or form.lblTimer1.Enabled Or form.lblTimer2.Enabled)
            form.rbtnTimerOn.Checked = True
            Assert.True(form.cmbTimerSetting.Enabled And form.lblTimer1.Enabled And form.lblTimer2.Enabled)
            form.rbtnTimerOff.Checked = True
            Assert.False(form.cmbTimerSetting.Enabled Or form.lblTimer1.Enabled Or form.lblTimer2.Enabled)
        Finally
            form.Close()
        End Try
    End Sub
End Class
