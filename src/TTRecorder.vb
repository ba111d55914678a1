' Runs as a tray-resident recorder that starts and stops WAV recording with two system-wide
' hotkeys, sending MCI command strings through mciSendString. Settings are read from an XML file
' at load, copied into the form's controls by SetObjToForm, and copied back by SetFormToObj when
' Set is pressed; the file is then rewritten and the hotkeys are re-registered. WndProc receives
' WM_HOTKEY and compares its lParam with values precomputed in RegistHotKey to choose between
' RecStart and RecStop. In timer mode each record press adds minutes to RemainingTime, and
' Timer_Tick counts it down and stops recording at zero. SetIcon shows the state and the remaining
' time in the tray icon and its tooltip.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports System.Xml.Serialization

Public Class TTRecorder
    ''' <summary>
    ''' Replaced at load by the deserialized file. If the read fails, the defaults from this New
    ''' Settings stay in use.
    ''' </summary>
    Dim TTRSettings As New Settings
    ''' <summary>
    ''' The per-user application data folder. Loading and SerializeSettings both use this one path.
    ''' </summary>
    Dim SettingFileName As String = System.Windows.Forms.Application.UserAppDataPath() & "\TTRecSetting.xml"
    ''' <summary>
    ''' True only while the folder dialog is open. The dialog's modal loop still delivers messages
    ''' to this window, so WndProc checks this flag and ignores hotkeys meanwhile.
    ''' </summary>
    Dim bBusy As Boolean = False
    ''' <summary>
    ''' Each modifier is a separate bit, so adding the flags in RegistHotKey gives the same mask as
    ''' Or-ing them. The same mask makes up the low word of a WM_HOTKEY lParam.
    ''' </summary>
    Const MOD_ALT As Integer = &H1         'ALT
    Const MOD_CTRL As Integer = &H2         'CTRL
    Const MOD_SHIFT As Integer = &H4         'SHIFT
    Const MOD_WIN As Integer = &H8         'WIN
    Const WM_HOTKEY As Integer = &H312

    ' 関数定義
    Declare Function RegisterHotKey Lib "user32" (ByVal hwnd As IntPtr,
                        ByVal id As Integer,
                        ByVal fsModifiers As Integer,
                        ByVal vk As System.Windows.Forms.Keys) As Integer
    Declare Function UnregisterHotKey Lib "user32" (ByVal hwnd As IntPtr,
                        ByVal id As Integer) As Integer
    Declare Function GlobalAddAtom Lib "kernel32" Alias "GlobalAddAtomA" (lpString As String) As Short
    Declare Function GlobalDeleteAtom Lib "kernel32" (nAtom As Short) As Short
    Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal lpstrCommand As String,
                        ByVal lpstrReturnString As String,
                        ByVal uReturnLength As UInteger,
                        ByVal hwndCallback As Integer) As Integer

    ''' <summary>
    ''' Identifiers passed to RegisterHotKey and UnregisterHotKey. They come from GlobalAddAtom at
    ''' load and are deleted on close.
    ''' </summary>
    Dim HotKeyRec As Short
    Dim HotKeyStop As Short
    ''' <summary>
    ''' The lParam expected from WM_HOTKEY: key code in the high 16 bits, modifier mask in the low
    ''' 16. For example, Ctrl+Shift+R gives (&amp;H52 &lt;&lt; 16) + 6 = &amp;H520006.
    ''' </summary>
    Dim RecHotKeyParam As ULong
    Dim StopHotKeyParam As ULong
    ''' <summary>
    ''' True from RecStart's MCI open until a stop. RecStart checks it so the device alias is not
    ''' opened twice.
    ''' </summary>
    Dim bRecording As Boolean

    ''' <summary>
    ''' Set once per RecStart. Every later "save file" command writes to this path.
    ''' </summary>
    Dim strRecordingFileName As String
    ''' <summary>
    ''' Minutes left on the countdown in timer mode, and 0 when none is running. WndProc caps it at
    ''' 1440.
    ''' </summary>
    Dim RemainingTime As Long = 0

    Private Sub TTRecorder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'すでに起動していたら終了する
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            MessageBox.Show("既に起動されています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Close()
            ' Leaving here means the second instance never reads settings, adds atoms or registers
            ' hotkeys.
            Exit Sub
        End If

        Dim Serializer As New XmlSerializer(GetType(Settings))
        ' Any failure here, such as no file on first run or malformed XML, is swallowed and leaves
        ' the default settings in place.
        Try
            ' Reads UTF-8 without a byte order mark, the same encoding that SerializeSettings
            ' writes.
            Using reader As New System.IO.StreamReader(SettingFileName, New System.Text.UTF8Encoding(False))
                TTRSettings = DirectCast(Serializer.Deserialize(reader), Settings)
            End Using
        Catch ex As Exception

        End Try

        ' Shows the idle icon for the loaded icon style before anything else happens.
        SetIcon(False, 0)

        ' The combo boxes hold A–Z at indexes 0–25 and 0–9 at 26–35. SetObjToForm and SetFormToObj
        ' convert between key codes and indexes using exactly this order.
        For i = Asc("A") To Asc("Z")
            cmbRecAlphaNum.Items.Add(Chr(i))
            cmbStopAlphaNum.Items.Add(Chr(i))
        Next
        For i = Asc("0") To Asc("9")
            cmbRecAlphaNum.Items.Add(Chr(i))
            cmbStopAlphaNum.Items.Add(Chr(i))
        Next

        ' The combo items must already exist, because SetObjToForm assigns SelectedIndex.
        ' HotKeyChanged then validates the loaded combinations.
        SetObjToForm()
        HotKeyChanged()
        SettingChangeEnable(True)
        ' The form starts hidden, so only the tray icon is visible.
        Me.Visible = False
        HotKeyRec = GlobalAddAtom("GlobalHotKey " + Me.GetHashCode().ToString)
        HotKeyStop = GlobalAddAtom("GlobalHotKey " + Me.GetHashCode().ToString)
        ' Needs the window handle, because the hotkey messages are posted to this form.
        RegistHotKey()
        bRecording = False
    End Sub
    ''' <summary>
    ''' Builds the modifier mask for each hotkey and registers it. It also stores the lParam that
    ''' WndProc will compare against. Letter and digit key codes equal their uppercase ASCII codes,
    ''' which is why stored Asc values can be passed as Keys.
    ''' </summary>
    Private Sub RegistHotKey()
        Dim ModHotKey As Integer = 0
        If TTRSettings.RecHotKey_Alt Then
            ModHotKey += MOD_ALT
        End If
        If TTRSettings.RecHotKey_Shift Then
            ModHotKey += MOD_SHIFT
        End If
        If TTRSettings.RecHotKey_Ctrl Then
            ModHotKey += MOD_CTRL
        End If
        If TTRSettings.RecHotKey_Win Then
            ModHotKey += MOD_WIN
        End If
        RegisterHotKey(Me.Handle, HotKeyRec, ModHotKey, TTRSettings.RecHotKey_Key)
        RecHotKeyParam = (TTRSettings.RecHotKey_Key << 16) + ModHotKey

        ModHotKey = 0
        If TTRSettings.StopHotKey_Alt Then
            ModHotKey += MOD_ALT
        End If
        If TTRSettings.StopHotKey_Shift Then
            ModHotKey += MOD_SHIFT
        End If
        If TTRSettings.StopHotKey_Ctrl Then
            ModHotKey += MOD_CTRL
        End If
        If TTRSettings.StopHotKey_Win Then
            ModHotKey += MOD_WIN
        End If
        RegisterHotKey(Me.Handle, HotKeyStop, ModHotKey, TTRSettings.StopHotKey_Key)
        StopHotKeyParam = (TTRSettings.StopHotKey_Key << 16) + ModHotKey
    End Sub
    ''' <summary>
    ''' Called before RegistHotKey on Set, so the old combinations are released first, and again on
    ''' close.
    ''' </summary>
    Private Sub UnregistHotKey()
        UnregisterHotKey(Me.Handle, HotKeyRec)
        UnregisterHotKey(Me.Handle, HotKeyStop)
    End Sub

    ''' <summary>
    ''' Opens the dialog at the current folder and writes the selected path back to the label. bBusy
    ''' is set around the modal call so hotkeys are not handled meanwhile.
    ''' </summary>
    Private Sub btnSelFolder_Click_1(sender As Object, e As EventArgs) Handles btnSelFolder.Click
        Dim FolderDialog As New FolderBrowserDialog
        bBusy = True
        FolderDialog.SelectedPath = lblSaveFolder.Text
        FolderDialog.ShowDialog()
        lblSaveFolder.Text = FolderDialog.SelectedPath
        bBusy = False
    End Sub
    Private Sub btnSelFolder_Click(sender As Object, e As EventArgs)
        Dim FolderDialog As New FolderBrowserDialog
        FolderDialog.ShowDialog()
        lblSaveFolder.Text = FolderDialog.SelectedPath
    End Sub
    ''' <summary>
    ''' Order matters here. Form values go into TTRSettings first so RegistHotKey sees the new keys,
    ''' and the old registration is removed before the new one. SetIcon runs last because the icon
    ''' style may have changed.
    ''' </summary>
    Private Sub btnSet_Click(sender As Object, e As EventArgs) Handles btnSet.Click
        SetFormToObj()
        UnregistHotKey()
        RegistHotKey()
        SerializeSettings()
        SetIcon(bRecording, RemainingTime)

        Me.Visible = False
    End Sub
    Private Sub TTRecorder_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Minimizing hides the window and leaves only the tray icon.
        If Me.WindowState = FormWindowState.Minimized Then Me.Visible = False
    End Sub
    ''' <summary>
    ''' Called with False while recording, so settings cannot change mid-recording, and with True by
    ''' RecStop and at load.
    ''' </summary>
    Private Sub SettingChangeEnable(bEnable As Boolean)
        grpRecHotkey.Enabled = bEnable
        grpStopHotkey.Enabled = bEnable

        rbtnTimerOff.Enabled = bEnable
        rbtnTimerOn.Enabled = bEnable
        cmbTimerSetting.Enabled = bEnable
        lblTimer1.Enabled = bEnable
        lblTimer2.Enabled = bEnable

        rbtnNormal.Enabled = bEnable
        rbtnMic.Enabled = bEnable
        rbtnBar.Enabled = bEnable
        lblPause.Enabled = bEnable
        lblRec.Enabled = bEnable
        lblPause0.Enabled = bEnable
        lblBar1.Enabled = bEnable
        lblBar2.Enabled = bEnable
        lblBar3.Enabled = bEnable
        btnSelFolder.Enabled = bEnable

        btnSet.Enabled = bEnable
        btnCancel.Enabled = bEnable
    End Sub
    ''' <summary>
    ''' Maps stored key codes to combo indexes. Codes at or above Asc("A") are letters: 'R' (82)
    ''' gives 82 - 65 = 17. Anything else is a digit: '5' (53) gives 53 - 48 + 25 + 1 = 31.
    ''' </summary>
    Private Sub SetObjToForm()
        lblSaveFolder.Text = TTRSettings.Folder

        chkRecShift.Checked = TTRSettings.RecHotKey_Shift
        chkRecCtrl.Checked = TTRSettings.RecHotKey_Ctrl
        chkRecAlt.Checked = TTRSettings.RecHotKey_Alt
        chkRecWin.Checked = TTRSettings.RecHotKey_Win
        If TTRSettings.RecHotKey_Key >= Asc("A") Then
            cmbRecAlphaNum.SelectedIndex = TTRSettings.RecHotKey_Key - Asc("A")
        Else
            cmbRecAlphaNum.SelectedIndex = TTRSettings.RecHotKey_Key - Asc("0") + Asc("Z") - Asc("A") + 1
        End If

        chkStopShift.Checked = TTRSettings.StopHotKey_Shift
        chkStopCtrl.Checked = TTRSettings.StopHotKey_Ctrl
        chkStopAlt.Checked = TTRSettings.StopHotKey_Alt
        chkStopWin.Checked = TTRSettings.StopHotKey_Win
        cmbStopAlphaNum.SelectedText = TTRSettings.StopHotKey_Key
        If TTRSettings.StopHotKey_Key >= Asc("A") Then
            cmbStopAlphaNum.SelectedIndex = TTRSettings.StopHotKey_Key - Asc("A")
        Else
            cmbStopAlphaNum.SelectedIndex = TTRSettings.StopHotKey_Key - Asc("0") + Asc("Z") - Asc("A") + 1
        End If

        ' Both radio buttons are set explicitly, so the form is correct even when these handlers
        ' do not fire.
        If TTRSettings.TimerEnable Then
            rbtnTimerOn.Checked = True
            rbtnTimerOff.Checked = False
        Else
            rbtnTimerOff.Checked = True
            rbtnTimerOn.Checked = False
        End If
        cmbTimerSetting.Enabled = TTRSettings.TimerEnable
        lblTimer1.Enabled = TTRSettings.TimerEnable
        lblTimer2.Enabled = TTRSettings.TimerEnable

        ' Index 0 stands for 10 minutes. Any increment other than 15, 30 or 60 falls back to it.
        Select Case TTRSettings.TimerIncrement
            Case 15
                cmbTimerSetting.SelectedIndex = 1
            Case 30
                cmbTimerSetting.SelectedIndex = 2
            Case 60
                cmbTimerSetting.SelectedIndex = 3
            Case Else
                cmbTimerSetting.SelectedIndex = 0
        End Select

        ' 0 is the standard icon, 1 the microphone and 2 the bar. Any other value shows as
        ' standard.
        Select Case TTRSettings.Icon
            Case 1
                rbtnNormal.Checked = False
                rbtnMic.Checked = True
                rbtnBar.Checked = False
            Case 2
                rbtnNormal.Checked = False
                rbtnMic.Checked = False
                rbtnBar.Checked = True
            Case Else
                rbtnNormal.Checked = True
                rbtnMic.Checked = False
                rbtnBar.Checked = False
        End Select
    End Sub
    ''' <summary>
    ''' The inverse of SetObjToForm. Index 31 gives 31 + 48 - 25 - 1 = 53, which is '5'.
    ''' </summary>
    Private Sub SetFormToObj()
        TTRSettings.Folder = lblSaveFolder.Text
        TTRSettings.RecHotKey_Shift = chkRecShift.Checked
        TTRSettings.RecHotKey_Ctrl = chkRecCtrl.Checked
        TTRSettings.RecHotKey_Alt = chkRecAlt.Checked
        TTRSettings.RecHotKey_Win = chkRecWin.Checked
        If cmbRecAlphaNum.SelectedIndex <= 25 Then
            TTRSettings.RecHotKey_Key = cmbRecAlphaNum.SelectedIndex + Asc("A")
        Else
            TTRSettings.RecHotKey_Key = cmbRecAlphaNum.SelectedIndex + Asc("0") - 25 - 1
        End If
        TTRSettings.StopHotKey_Shift = chkStopShift.Checked
        TTRSettings.StopHotKey_Ctrl = chkStopCtrl.Checked
        TTRSettings.StopHotKey_Alt = chkStopAlt.Checked
        TTRSettings.StopHotKey_Win = chkStopWin.Checked
        If cmbStopAlphaNum.SelectedIndex <= 25 Then
            TTRSettings.StopHotKey_Key = cmbStopAlphaNum.SelectedIndex + Asc("A")
        Else
            TTRSettings.StopHotKey_Key = cmbStopAlphaNum.SelectedIndex + Asc("0") - 25 - 1
        End If

        If rbtnTimerOff.Checked Then
            TTRSettings.TimerEnable = False
        Else
            TTRSettings.TimerEnable = True
        End If
        ' 10 minutes is used for index 0 and for any index other than 1–3.
        TTRSettings.TimerIncrement = 10
        Select Case cmbTimerSetting.SelectedIndex
            Case 1
                TTRSettings.TimerIncrement = 15
            Case 2
                TTRSettings.TimerIncrement = 30
            Case 3
                TTRSettings.TimerIncrement = 60
            Case Else
                TTRSettings.TimerIncrement = 10
        End Select

        ' Stored values match the ones SetIcon and SetObjToForm test: 1 microphone, 2 bar,
        ' otherwise 0.
        If rbtnMic.Checked Then
            TTRSettings.Icon = 1
        ElseIf rbtnBar.Checked Then
            TTRSettings.Icon = 2
        Else
            TTRSettings.Icon = 0
        End If
    End Sub

    ''' <summary>
    ''' Counts the checked modifiers for each hotkey. Set is enabled only if both hotkeys use at
    ''' least two modifiers and the two combinations differ in some modifier or in the key.
    ''' </summary>
    Private Sub HotKeyChanged()
        Dim RecChecked As Integer = 0
        If chkRecShift.Checked Then
            RecChecked += 1
        End If
        If chkRecCtrl.Checked Then
            RecChecked += 1
        End If
        If chkRecAlt.Checked Then
            RecChecked += 1
        End If
        If chkRecWin.Checked Then
            RecChecked += 1
        End If

        Dim StopChecked As Integer = 0
        If chkStopShift.Checked Then
            StopChecked += 1
        End If
        If chkStopCtrl.Checked Then
            StopChecked += 1
        End If
        If chkStopAlt.Checked Then
            StopChecked += 1
        End If
        If chkStopWin.Checked Then
            StopChecked += 1
        End If

        If (RecChecked <= 1) Or (StopChecked <= 1) Then
            slblStatus.Text = "Ctrl、Shift、Alt、Winキーは2つ以上チェックしてください。"
            btnSet.Enabled = False
        ElseIf (RecChecked = StopChecked) And (chkRecShift.Checked = chkStopShift.Checked) And
            (chkRecCtrl.Checked = chkStopCtrl.Checked) And
            (chkRecAlt.Checked = chkStopAlt.Checked) And
            (chkRecWin.Checked = chkStopWin.Checked) And
            (cmbRecAlphaNum.SelectedIndex = cmbStopAlphaNum.SelectedIndex) Then
            slblStatus.Text = "録音開始と終了に同じキーが設定されています。"
            btnSet.Enabled = False
        Else
            slblStatus.Text = ""
            btnSet.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Overwrites the settings file (append is False) in UTF-8 without a byte order mark. Any
    ''' exception shows an error box instead of propagating.
    ''' </summary>
    Private Sub SerializeSettings()
        Dim serializer As New XmlSerializer(GetType(Settings))
        Try
            Dim writer As New StreamWriter(SettingFileName, False, New UTF8Encoding(False))
            serializer.Serialize(writer, TTRSettings)
            writer.Close()
        Catch ex As Exception
            MessageBox.Show("設定を保存できません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Every modifier checkbox and key combo handler re-runs validation, so Set's enabled state
    ''' always reflects the current controls.
    ''' </summary>
    Private Sub chkRecShift_CheckedChanged(sender As Object, e As EventArgs) Handles chkRecShift.CheckedChanged
        HotKeyChanged()
    End Sub
    Private Sub chkRecCtrl_CheckedChanged(sender As Object, e As EventArgs) Handles chkRecCtrl.CheckedChanged
        HotKeyChanged()
    End Sub
    Private Sub chkRecAlt_CheckedChanged(sender As Object, e As EventArgs) Handles chkRecAlt.CheckedChanged
        HotKeyChanged()
    End Sub
    Private Sub chkRecWin_CheckedChanged(sender As Object, e As EventArgs) Handles chkRecWin.CheckedChanged
        HotKeyChanged()
    End Sub
    Private Sub cmbRecAlphaNum_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbRecAlphaNum.SelectedIndexChanged
        HotKeyChanged()
    End Sub

    Private Sub chkStopShift_CheckedChanged(sender As Object, e As EventArgs) Handles chkStopShift.CheckedChanged
        HotKeyChanged()
    End Sub
    Private Sub chkStopCtrl_CheckedChanged(sender As Object, e As EventArgs) Handles chkStopCtrl.CheckedChanged
        HotKeyChanged()
    End Sub
    Private Sub chkStopAlt_CheckedChanged(sender As Object, e As EventArgs) Handles chkStopAlt.CheckedChanged
        HotKeyChanged()
    End Sub
    Private Sub chkStopWin_CheckedChanged(sender As Object, e As EventArgs) Handles chkStopWin.CheckedChanged
        HotKeyChanged()
    End Sub

    Private Sub cmbStopAlphaNum_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbStopAlphaNum.SelectedIndexChanged
        HotKeyChanged()
    End Sub

    Private Sub TTRecorder_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' A recording in progress is stopped, saved to its file and its device closed, so the
        ' audio is written before exit.
        If bRecording Then
            Dim ByStr As String = "stop file"
            Dim LPStr As String = ""
            ' The commands target the alias "file" opened in RecStart. Save comes before close,
            ' while the device still holds the recorded data.
            mciSendString(ByStr, LPStr, 0, 0)
            ByStr = "save file """ + strRecordingFileName + """"
            LPStr = ""
            mciSendString(ByStr, LPStr, 0, 0)
            ByStr = "close file"
            LPStr = ""
            mciSendString(ByStr, LPStr, 0, 0)
            bRecording = False
        End If
        ' Releases both hotkey registrations before the atoms that serve as their identifiers are
        ' deleted.
        UnregistHotKey()
        GlobalDeleteAtom(HotKeyRec)
        GlobalDeleteAtom(HotKeyStop)
        ' Takes the icon out of the tray before the form goes, so that no tray window is left to
        ' be removed during shutdown.
        NotifyIconTTRec.Visible = False
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' The base handler runs first, so normal form messages are handled even while bBusy is
        ' set.
        MyBase.WndProc(m)
        If bBusy Then Exit Sub
        '登録されたホットキーが押されたら
        If m.Msg = WM_HOTKEY Then
            ' Comparing the whole lParam matches both the key and the exact modifier set.
            If m.LParam = RecHotKeyParam Then
                'RecHotKey が押された
                If bRecording And Not TTRSettings.TimerEnable Then
                    Dim ByStr As String = "stop file"
                    Dim LPStr As String = ""
                    mciSendString(ByStr, LPStr, 0, 0)
                    ByStr = "save file """ + strRecordingFileName + """"
                    LPStr = ""
                    mciSendString(ByStr, LPStr, 0, 0)
                    ByStr = "close file"
                    LPStr = ""
                    mciSendString(ByStr, LPStr, 0, 0)
                    bRecording = False
                End If

                If TTRSettings.TimerEnable Then
                    ' With an increment of 15, three presses give 45 minutes. The cap of 1440
                    ' keeps the total to 24 hours.
                    RemainingTime += TTRSettings.TimerIncrement
                    If RemainingTime > 1440 Then
                        RemainingTime = 1440
                    End If
                End If

                RecStart()
            ElseIf m.LParam = StopHotKeyParam Then
                'StopHotKeyが押された。
                RecStop()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloading from TTRSettings discards any unsaved edits, so the next opening shows the saved
    ''' values.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Visible = False
        SetObjToForm()
    End Sub

    Private Sub TTRecorder_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
    End Sub

    Private Sub NotifyIconTTRec_MouseClick(sender As Object, e As MouseEventArgs) Handles NotifyIconTTRec.MouseClick
        ' A left click opens the settings only when they are hidden, refreshing the controls from
        ' the saved settings first.
        If (e.Button = MouseButtons.Left) And Not Me.Visible Then
            Me.Visible = True
            SetObjToForm()
            Me.WindowState = FormWindowState.Normal
            Me.Activate()
        End If
    End Sub
    Private Sub MenuSetting_Click(sender As Object, e As EventArgs) Handles MenuSetting.Click
        If Not Me.Visible Then
            Me.Visible = True
            SetObjToForm()
            Me.WindowState = FormWindowState.Normal
            Me.Activate()
        End If
    End Sub
    '閉じるボタンの削除（念のため）
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' The bit is Or-ed into the base class style so other styles are kept. Exit goes
            ' through the tray menu's MenuExit instead.
            cp.ClassStyle = cp.ClassStyle Or &H200
            Return cp
        End Get
    End Property
    Private Sub MenuExit_Click(sender As Object, e As EventArgs) Handles MenuExit.Click
        ' Closing runs TTRecorder_Closing, which saves any recording and releases the hotkeys and
        ' atoms.
        Me.Close()
    End Sub

    Private Sub rbtnTimerOff_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnTimerOff.CheckedChanged
        ' Both radio handlers fire on a switch. Each acts only for the button that became checked.
        If rbtnTimerOff.Checked Then
            cmbTimerSetting.Enabled = False
            lblTimer1.Enabled = False
            lblTimer2.Enabled = False
        End If
    End Sub
    Private Sub rbtnTimerOn_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnTimerOn.CheckedChanged
        If rbtnTimerOn.Checked Then
            cmbTimerSetting.Enabled = True
            lblTimer1.Enabled = True
            lblTimer2.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Counts down one per tick. For example, 2 becomes 1 and the tooltip shows the last minute;
    ''' the next tick reaches 0 and calls RecStop.
    ''' </summary>
    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        RemainingTime -= 1
        If RemainingTime <= 0 Then
            RecStop()
        Else
            SetIcon(bRecording, RemainingTime)
        End If
    End Sub
    ''' <summary>
    ''' The file name is built from the current time down to milliseconds, so successive recordings
    ''' get distinct names.
    ''' </summary>
    Private Sub RecStart()
        If Not bRecording Then
            strRecordingFileName = TTRSettings.Folder + "\" + Date.Now.ToString("yyyy-MM-dd_HH-mm-ss-fff.wav")

            ' The wave format is derived from the settings. For example, 16 bits, 2 channels and
            ' 44100 samples per second give 176400 bytes per second and an alignment of 4.
            Dim ByStr As String = "set file time format milliseconds" _
            & " channels " & TTRSettings.Rec_Channels _
            & " samplespersec " & TTRSettings.Rec_SamplingRate _
            & " bytespersec " & (TTRSettings.Rec_BitsPerSample * TTRSettings.Rec_Channels * TTRSettings.Rec_SamplingRate) / 8 _
            & " alignment " & (TTRSettings.Rec_BitsPerSample * TTRSettings.Rec_Channels) / 8 _
            & " bitspersample " & TTRSettings.Rec_BitsPerSample
            ' The open must come first because it creates the alias "file", which the set, record,
            ' stop, save and close commands all address.
            Dim OpenStr As String = "open new type waveaudio alias file"
            Dim LPStr As String = ""
            mciSendString(OpenStr, LPStr, 0, 0)
            LPStr = ""
            mciSendString(ByStr, LPStr, 0, 0)
            ByStr = "record file"
            LPStr = ""
            mciSendString(ByStr, LPStr, 0, 0)
            bRecording = True
            ' RemainingTime has already been increased by WndProc, so the countdown starts from
            ' that value.
            If TTRSettings.TimerEnable Then
                Timer.Enabled = True
            End If
            ' The controls are reloaded from the saved settings before being locked, so the form
            ' shows what is actually in use.
            SetObjToForm()
            SettingChangeEnable(False)
            slblStatus.Text = "録音中"
        End If
        ' Runs even when already recording, so time added by an extra record press appears at
        ' once.
        SetIcon(bRecording, RemainingTime)
    End Sub
    Private Sub RecStop()
        ' State is reset before the MCI commands. This covers both callers, the stop hotkey and
        ' the timer reaching zero.
        bRecording = False
        Timer.Enabled = False
        ' Zeroing means the next timed recording starts from a single increment.
        RemainingTime = 0
        SetIcon(bRecording, RemainingTime)
        SettingChangeEnable(True)

        Dim ByStr As String = "stop file"
        Dim LPStr As String = ""
        mciSendString(ByStr, LPStr, 0, 0)
        ByStr = "save file """ + strRecordingFileName + """"
        LPStr = ""
        mciSendString(ByStr, LPStr, 0, 0)
        ByStr = "close file"
        LPStr = ""
        mciSendString(ByStr, LPStr, 0, 0)
        slblStatus.Text = ""
    End Sub
    ''' <summary>
    ''' The parameters shadow the fields of the same name, so callers decide which values are shown.
    ''' In timer mode the microphone and bar icons follow RemainingTime rather than bRecording: 0,
    ''' up to 10, up to 20, and more than 20.
    ''' </summary>
    Private Sub SetIcon(bRecording As Boolean, RemainingTime As Long)
        '残り0(停止)、10分以下、20分以下、20分以上

        If TTRSettings.Icon = 0 Then
            '標準
            If bRecording Then
                NotifyIconTTRec.Icon = My.Resources.Rec
            Else
                NotifyIconTTRec.Icon = My.Resources.Pause
            End If
        ElseIf TTRSettings.Icon = 1 Then
            'マイク
            If TTRSettings.TimerEnable Then
                If RemainingTime = 0 Then
                    NotifyIconTTRec.Icon = My.Resources.Pause
                ElseIf RemainingTime <= 10 Then
                    NotifyIconTTRec.Icon = My.Resources.Rec1
                ElseIf RemainingTime <= 20 Then
                    NotifyIconTTRec.Icon = My.Resources.Rec2
                Else
                    NotifyIconTTRec.Icon = My.Resources.Rec3
                End If
            Else
                ' Without the timer there is no countdown to show, so the full icon means
                ' recording and the empty one means idle.
                If bRecording Then
                    NotifyIconTTRec.Icon = My.Resources.Rec3
                Else
                    NotifyIconTTRec.Icon = My.Resources.Pause
                End If
            End If
        ElseIf TTRSettings.Icon = 2 Then
            'バー
            If TTRSettings.TimerEnable Then
                If RemainingTime = 0 Then
                    NotifyIconTTRec.Icon = My.Resources.Bar0
                ElseIf RemainingTime <= 10 Then
                    NotifyIconTTRec.Icon = My.Resources.Bar1
                ElseIf RemainingTime <= 20 Then
                    NotifyIconTTRec.Icon = My.Resources.Bar2
                Else
                    NotifyIconTTRec.Icon = My.Resources.Bar3
                End If
            Else
                If bRecording Then
                    NotifyIconTTRec.Icon = My.Resources.Bar3
                Else
                    NotifyIconTTRec.Icon = My.Resources.Bar0
                End If
            End If
        End If

        ' The tooltip shows remaining time only in timer mode. A value of exactly 1 is worded as
        ' one minute or less, since it is the last tick.
        If TTRSettings.TimerEnable Then
            If RemainingTime = 0 Then
                NotifyIconTTRec.Text = "TTRecorder"
            ElseIf RemainingTime = 1 Then
                NotifyIconTTRec.Text = "TTRecorder" + vbCrLf + "残り 1分以下"
            ElseIf RemainingTime < 60 Then
                NotifyIconTTRec.Text = "TTRecorder" + vbCrLf + "残り " + RemainingTime.ToString("D") + "分"
            Else
                ' Splits the minutes into hours and minutes. For example, 135 gives 15 minutes and
                ' (135 - 15) / 60 = 2 hours.
                Dim TimeMin As Long = (RemainingTime Mod 60)
                Dim timeHour As Long = (RemainingTime - TimeMin) / 60

                NotifyIconTTRec.Text = "TTRecorder" + vbCrLf + "残り " + timeHour.ToString("D") + "時間" + TimeMin.ToString("D") + "分"
            End If
        Else
            NotifyIconTTRec.Text = "TTRecorder"
        End If
    End Sub
End Class
