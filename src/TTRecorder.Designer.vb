<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TTRecorder
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    Friend WithEvents NotifyIconTTRec As NotifyIcon

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TTRecorder))
        Me.NotifyIconTTRec = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TTRContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuSetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpRecHotkey = New System.Windows.Forms.GroupBox()
        Me.chkRecWin = New System.Windows.Forms.CheckBox()
        Me.lblRecKey = New System.Windows.Forms.Label()
        Me.cmbRecAlphaNum = New System.Windows.Forms.ComboBox()
        Me.chkRecAlt = New System.Windows.Forms.CheckBox()
        Me.chkRecCtrl = New System.Windows.Forms.CheckBox()
        Me.chkRecShift = New System.Windows.Forms.CheckBox()
        Me.grpStopHotkey = New System.Windows.Forms.GroupBox()
        Me.chkStopWin = New System.Windows.Forms.CheckBox()
        Me.lblStopKey = New System.Windows.Forms.Label()
        Me.cmbStopAlphaNum = New System.Windows.Forms.ComboBox()
        Me.chkStopAlt = New System.Windows.Forms.CheckBox()
        Me.chkStopCtrl = New System.Windows.Forms.CheckBox()
        Me.chkStopShift = New System.Windows.Forms.CheckBox()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.btnSelFolder = New System.Windows.Forms.Button()
        Me.lblSaveFolder = New System.Windows.Forms.Label()
        Me.strStatus = New System.Windows.Forms.StatusStrip()
        Me.slblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabHotKey = New System.Windows.Forms.TabPage()
        Me.TabRecTimer = New System.Windows.Forms.TabPage()
        Me.lblTimer2 = New System.Windows.Forms.Label()
        Me.cmbTimerSetting = New System.Windows.Forms.ComboBox()
        Me.lblTimer1 = New System.Windows.Forms.Label()
        Me.rbtnTimerOn = New System.Windows.Forms.RadioButton()
        Me.rbtnTimerOff = New System.Windows.Forms.RadioButton()
        Me.TabIcon = New System.Windows.Forms.TabPage()
        Me.rbtnBar = New System.Windows.Forms.RadioButton()
        Me.rbtnMic = New System.Windows.Forms.RadioButton()
        Me.rbtnNormal = New System.Windows.Forms.RadioButton()
        Me.lblBar2 = New System.Windows.Forms.Label()
        Me.lblBar1 = New System.Windows.Forms.Label()
        Me.lblBar3 = New System.Windows.Forms.Label()
        Me.lblPause0 = New System.Windows.Forms.Label()
        Me.lblRec = New System.Windows.Forms.Label()
        Me.lblPause = New System.Windows.Forms.Label()
        Me.pctBar3 = New System.Windows.Forms.PictureBox()
        Me.pctBar2 = New System.Windows.Forms.PictureBox()
        Me.pctBar1 = New System.Windows.Forms.PictureBox()
        Me.pctBar0 = New System.Windows.Forms.PictureBox()
        Me.pctRec3 = New System.Windows.Forms.PictureBox()
        Me.pctRec2 = New System.Windows.Forms.PictureBox()
        Me.pctRec1 = New System.Windows.Forms.PictureBox()
        Me.pctRec0 = New System.Windows.Forms.PictureBox()
        Me.pctRec = New System.Windows.Forms.PictureBox()
        Me.pctPause = New System.Windows.Forms.PictureBox()
        Me.TabFolder = New System.Windows.Forms.TabPage()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.TTRContextMenu.SuspendLayout()
        Me.grpRecHotkey.SuspendLayout()
        Me.grpStopHotkey.SuspendLayout()
        Me.strStatus.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabHotKey.SuspendLayout()
        Me.TabRecTimer.SuspendLayout()
        Me.TabIcon.SuspendLayout()
        CType(Me.pctBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctBar0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctRec3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctRec2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctRec1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctRec0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctRec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctPause, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabFolder.SuspendLayout()
        Me.SuspendLayout()
        '
        'NotifyIconTTRec
        '
        Me.NotifyIconTTRec.ContextMenuStrip = Me.TTRContextMenu
        Me.NotifyIconTTRec.Text = "TTRecorder"
        Me.NotifyIconTTRec.Visible = True
        '
        'TTRContextMenu
        '
        Me.TTRContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSetting, Me.MenuExit})
        Me.TTRContextMenu.Name = "ContextMenu"
        Me.TTRContextMenu.Size = New System.Drawing.Size(99, 48)
        '
        'MenuSetting
        '
        Me.MenuSetting.Name = "MenuSetting"
        Me.MenuSetting.Size = New System.Drawing.Size(98, 22)
        Me.MenuSetting.Text = "設定"
        '
        'MenuExit
        '
        Me.MenuExit.Name = "MenuExit"
        Me.MenuExit.Size = New System.Drawing.Size(98, 22)
        Me.MenuExit.Text = "終了"
        '
        'grpRecHotkey
        '
        Me.grpRecHotkey.Controls.Add(Me.chkRecWin)
        Me.grpRecHotkey.Controls.Add(Me.lblRecKey)
        Me.grpRecHotkey.Controls.Add(Me.cmbRecAlphaNum)
        Me.grpRecHotkey.Controls.Add(Me.chkRecAlt)
        Me.grpRecHotkey.Controls.Add(Me.chkRecCtrl)
        Me.grpRecHotkey.Controls.Add(Me.chkRecShift)
        Me.grpRecHotkey.Location = New System.Drawing.Point(18, 17)
        Me.grpRecHotkey.Name = "grpRecHotkey"
        Me.grpRecHotkey.Size = New System.Drawing.Size(479, 79)
        Me.grpRecHotkey.TabIndex = 4
        Me.grpRecHotkey.TabStop = False
        Me.grpRecHotkey.Text = "録音開始"
        '
        'chkRecWin
        '
        Me.chkRecWin.AutoSize = True
        Me.chkRecWin.Location = New System.Drawing.Point(259, 33)
        Me.chkRecWin.Name = "chkRecWin"
        Me.chkRecWin.Size = New System.Drawing.Size(42, 16)
        Me.chkRecWin.TabIndex = 8
        Me.chkRecWin.Text = "Win"
        Me.chkRecWin.UseVisualStyleBackColor = True
        '
        'lblRecKey
        '
        Me.lblRecKey.AutoSize = True
        Me.lblRecKey.Location = New System.Drawing.Point(345, 34)
        Me.lblRecKey.Name = "lblRecKey"
        Me.lblRecKey.Size = New System.Drawing.Size(24, 12)
        Me.lblRecKey.TabIndex = 9
        Me.lblRecKey.Text = "Key"
        '
        'cmbRecAlphaNum
        '
        Me.cmbRecAlphaNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRecAlphaNum.FormattingEnabled = True
        Me.cmbRecAlphaNum.Location = New System.Drawing.Point(375, 31)
        Me.cmbRecAlphaNum.Name = "cmbRecAlphaNum"
        Me.cmbRecAlphaNum.Size = New System.Drawing.Size(70, 20)
        Me.cmbRecAlphaNum.TabIndex = 10
        '
        'chkRecAlt
        '
        Me.chkRecAlt.AutoSize = True
        Me.chkRecAlt.Location = New System.Drawing.Point(187, 33)
        Me.chkRecAlt.Name = "chkRecAlt"
        Me.chkRecAlt.Size = New System.Drawing.Size(39, 16)
        Me.chkRecAlt.TabIndex = 7
        Me.chkRecAlt.Text = "Alt"
        Me.chkRecAlt.UseVisualStyleBackColor = True
        '
        'chkRecCtrl
        '
        Me.chkRecCtrl.AutoSize = True
        Me.chkRecCtrl.Location = New System.Drawing.Point(111, 33)
        Me.chkRecCtrl.Name = "chkRecCtrl"
        Me.chkRecCtrl.Size = New System.Drawing.Size(43, 16)
        Me.chkRecCtrl.TabIndex = 6
        Me.chkRecCtrl.Text = "Ctrl"
        Me.chkRecCtrl.UseVisualStyleBackColor = True
        '
        'chkRecShift
        '
        Me.chkRecShift.AutoSize = True
        Me.chkRecShift.Location = New System.Drawing.Point(30, 33)
        Me.chkRecShift.Name = "chkRecShift"
        Me.chkRecShift.Size = New System.Drawing.Size(48, 16)
        Me.chkRecShift.TabIndex = 5
        Me.chkRecShift.Text = "Shift"
        Me.chkRecShift.UseVisualStyleBackColor = True
        '
        'grpStopHotkey
        '
        Me.grpStopHotkey.Controls.Add(Me.chkStopWin)
        Me.grpStopHotkey.Controls.Add(Me.lblStopKey)
        Me.grpStopHotkey.Controls.Add(Me.cmbStopAlphaNum)
        Me.grpStopHotkey.Controls.Add(Me.chkStopAlt)
        Me.grpStopHotkey.Controls.Add(Me.chkStopCtrl)
        Me.grpStopHotkey.Controls.Add(Me.chkStopShift)
        Me.grpStopHotkey.Location = New System.Drawing.Point(18, 115)
        Me.grpStopHotkey.Name = "grpStopHotkey"
        Me.grpStopHotkey.Size = New System.Drawing.Size(479, 79)
        Me.grpStopHotkey.TabIndex = 11
        Me.grpStopHotkey.TabStop = False
        Me.grpStopHotkey.Text = "録音終了"
        '
        'chkStopWin
        '
        Me.chkStopWin.AutoSize = True
        Me.chkStopWin.Location = New System.Drawing.Point(259, 33)
        Me.chkStopWin.Name = "chkStopWin"
        Me.chkStopWin.Size = New System.Drawing.Size(42, 16)
        Me.chkStopWin.TabIndex = 15
        Me.chkStopWin.Text = "Win"
        Me.chkStopWin.UseVisualStyleBackColor = True
        '
        'lblStopKey
        '
        Me.lblStopKey.AutoSize = True
        Me.lblStopKey.Location = New System.Drawing.Point(345, 33)
        Me.lblStopKey.Name = "lblStopKey"
        Me.lblStopKey.Size = New System.Drawing.Size(24, 12)
        Me.lblStopKey.TabIndex = 16
        Me.lblStopKey.Text = "Key"
        '
        'cmbStopAlphaNum
        '
        Me.cmbStopAlphaNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStopAlphaNum.FormattingEnabled = True
        Me.cmbStopAlphaNum.Location = New System.Drawing.Point(375, 31)
        Me.cmbStopAlphaNum.Name = "cmbStopAlphaNum"
        Me.cmbStopAlphaNum.Size = New System.Drawing.Size(70, 20)
        Me.cmbStopAlphaNum.TabIndex = 17
        '
        'chkStopAlt
        '
        Me.chkStopAlt.AutoSize = True
        Me.chkStopAlt.Location = New System.Drawing.Point(187, 33)
        Me.chkStopAlt.Name = "chkStopAlt"
        Me.chkStopAlt.Size = New System.Drawing.Size(39, 16)
        Me.chkStopAlt.TabIndex = 14
        Me.chkStopAlt.Text = "Alt"
        Me.chkStopAlt.UseVisualStyleBackColor = True
        '
        'chkStopCtrl
        '
        Me.chkStopCtrl.AutoSize = True
        Me.chkStopCtrl.Location = New System.Drawing.Point(111, 33)
        Me.chkStopCtrl.Name = "chkStopCtrl"
        Me.chkStopCtrl.Size = New System.Drawing.Size(43, 16)
        Me.chkStopCtrl.TabIndex = 13
        Me.chkStopCtrl.Text = "Ctrl"
        Me.chkStopCtrl.UseVisualStyleBackColor = True
        '
        'chkStopShift
        '
        Me.chkStopShift.AutoSize = True
        Me.chkStopShift.Location = New System.Drawing.Point(28, 33)
        Me.chkStopShift.Name = "chkStopShift"
        Me.chkStopShift.Size = New System.Drawing.Size(48, 16)
        Me.chkStopShift.TabIndex = 12
        Me.chkStopShift.Text = "Shift"
        Me.chkStopShift.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(268, 376)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(130, 35)
        Me.btnSet.TabIndex = 18
        Me.btnSet.Text = "設定"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'btnSelFolder
        '
        Me.btnSelFolder.Location = New System.Drawing.Point(338, 98)
        Me.btnSelFolder.Name = "btnSelFolder"
        Me.btnSelFolder.Size = New System.Drawing.Size(130, 35)
        Me.btnSelFolder.TabIndex = 2
        Me.btnSelFolder.Text = "参照"
        Me.btnSelFolder.UseVisualStyleBackColor = True
        '
        'lblSaveFolder
        '
        Me.lblSaveFolder.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaveFolder.Location = New System.Drawing.Point(21, 36)
        Me.lblSaveFolder.Name = "lblSaveFolder"
        Me.lblSaveFolder.Size = New System.Drawing.Size(482, 43)
        Me.lblSaveFolder.TabIndex = 1
        Me.lblSaveFolder.Text = "Label1"
        '
        'strStatus
        '
        Me.strStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.slblStatus})
        Me.strStatus.Location = New System.Drawing.Point(0, 420)
        Me.strStatus.Name = "strStatus"
        Me.strStatus.Size = New System.Drawing.Size(560, 22)
        Me.strStatus.TabIndex = 20
        Me.strStatus.Text = "StatusStrip1"
        '
        'slblStatus
        '
        Me.slblStatus.Name = "slblStatus"
        Me.slblStatus.Size = New System.Drawing.Size(0, 17)
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(410, 376)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(130, 35)
        Me.btnCancel.TabIndex = 19
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabHotKey)
        Me.TabControl1.Controls.Add(Me.TabRecTimer)
        Me.TabControl1.Controls.Add(Me.TabIcon)
        Me.TabControl1.Controls.Add(Me.TabFolder)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(533, 358)
        Me.TabControl1.TabIndex = 21
        '
        'TabHotKey
        '
        Me.TabHotKey.Controls.Add(Me.grpStopHotkey)
        Me.TabHotKey.Controls.Add(Me.grpRecHotkey)
        Me.TabHotKey.Location = New System.Drawing.Point(4, 22)
        Me.TabHotKey.Name = "TabHotKey"
        Me.TabHotKey.Padding = New System.Windows.Forms.Padding(3)
        Me.TabHotKey.Size = New System.Drawing.Size(525, 332)
        Me.TabHotKey.TabIndex = 1
        Me.TabHotKey.Text = "操作キー"
        Me.TabHotKey.UseVisualStyleBackColor = True
        '
        'TabRecTimer
        '
        Me.TabRecTimer.Controls.Add(Me.lblTimer2)
        Me.TabRecTimer.Controls.Add(Me.cmbTimerSetting)
        Me.TabRecTimer.Controls.Add(Me.lblTimer1)
        Me.TabRecTimer.Controls.Add(Me.rbtnTimerOn)
        Me.TabRecTimer.Controls.Add(Me.rbtnTimerOff)
        Me.TabRecTimer.Location = New System.Drawing.Point(4, 22)
        Me.TabRecTimer.Name = "TabRecTimer"
        Me.TabRecTimer.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRecTimer.Size = New System.Drawing.Size(525, 332)
        Me.TabRecTimer.TabIndex = 0
        Me.TabRecTimer.Text = "録音時間"
        Me.TabRecTimer.UseVisualStyleBackColor = True
        '
        'lblTimer2
        '
        Me.lblTimer2.AutoSize = True
        Me.lblTimer2.Location = New System.Drawing.Point(148, 172)
        Me.lblTimer2.Name = "lblTimer2"
        Me.lblTimer2.Size = New System.Drawing.Size(53, 12)
        Me.lblTimer2.TabIndex = 4
        Me.lblTimer2.Text = "分間録音"
        '
        'cmbTimerSetting
        '
        Me.cmbTimerSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTimerSetting.FormattingEnabled = True
        Me.cmbTimerSetting.Items.AddRange(New Object() {"10", "15", "30", "60"})
        Me.cmbTimerSetting.Location = New System.Drawing.Point(74, 168)
        Me.cmbTimerSetting.Name = "cmbTimerSetting"
        Me.cmbTimerSetting.Size = New System.Drawing.Size(59, 20)
        Me.cmbTimerSetting.TabIndex = 3
        '
        'lblTimer1
        '
        Me.lblTimer1.AutoSize = True
        Me.lblTimer1.Location = New System.Drawing.Point(73, 146)
        Me.lblTimer1.Name = "lblTimer1"
        Me.lblTimer1.Size = New System.Drawing.Size(130, 12)
        Me.lblTimer1.TabIndex = 2
        Me.lblTimer1.Text = "録音開始キーを押すごとに"
        '
        'rbtnTimerOn
        '
        Me.rbtnTimerOn.AutoSize = True
        Me.rbtnTimerOn.Location = New System.Drawing.Point(50, 119)
        Me.rbtnTimerOn.Name = "rbtnTimerOn"
        Me.rbtnTimerOn.Size = New System.Drawing.Size(83, 16)
        Me.rbtnTimerOn.TabIndex = 1
        Me.rbtnTimerOn.TabStop = True
        Me.rbtnTimerOn.Text = "終了タイマー"
        Me.rbtnTimerOn.UseVisualStyleBackColor = True
        '
        'rbtnTimerOff
        '
        Me.rbtnTimerOff.AutoSize = True
        Me.rbtnTimerOff.Location = New System.Drawing.Point(50, 58)
        Me.rbtnTimerOff.Name = "rbtnTimerOff"
        Me.rbtnTimerOff.Size = New System.Drawing.Size(59, 16)
        Me.rbtnTimerOff.TabIndex = 0
        Me.rbtnTimerOff.TabStop = True
        Me.rbtnTimerOff.Text = "無制限"
        Me.rbtnTimerOff.UseVisualStyleBackColor = True
        '
        'TabIcon
        '
        Me.TabIcon.Controls.Add(Me.rbtnBar)
        Me.TabIcon.Controls.Add(Me.rbtnMic)
        Me.TabIcon.Controls.Add(Me.rbtnNormal)
        Me.TabIcon.Controls.Add(Me.lblBar2)
        Me.TabIcon.Controls.Add(Me.lblBar1)
        Me.TabIcon.Controls.Add(Me.lblBar3)
        Me.TabIcon.Controls.Add(Me.lblPause0)
        Me.TabIcon.Controls.Add(Me.lblRec)
        Me.TabIcon.Controls.Add(Me.lblPause)
        Me.TabIcon.Controls.Add(Me.pctBar3)
        Me.TabIcon.Controls.Add(Me.pctBar2)
        Me.TabIcon.Controls.Add(Me.pctBar1)
        Me.TabIcon.Controls.Add(Me.pctBar0)
        Me.TabIcon.Controls.Add(Me.pctRec3)
        Me.TabIcon.Controls.Add(Me.pctRec2)
        Me.TabIcon.Controls.Add(Me.pctRec1)
        Me.TabIcon.Controls.Add(Me.pctRec0)
        Me.TabIcon.Controls.Add(Me.pctRec)
        Me.TabIcon.Controls.Add(Me.pctPause)
        Me.TabIcon.Location = New System.Drawing.Point(4, 22)
        Me.TabIcon.Name = "TabIcon"
        Me.TabIcon.Size = New System.Drawing.Size(525, 332)
        Me.TabIcon.TabIndex = 2
        Me.TabIcon.Text = "アイコン"
        Me.TabIcon.UseVisualStyleBackColor = True
        '
        'rbtnBar
        '
        Me.rbtnBar.AutoSize = True
        Me.rbtnBar.Location = New System.Drawing.Point(61, 234)
        Me.rbtnBar.Name = "rbtnBar"
        Me.rbtnBar.Size = New System.Drawing.Size(14, 13)
        Me.rbtnBar.TabIndex = 18
        Me.rbtnBar.UseVisualStyleBackColor = True
        '
        'rbtnMic
        '
        Me.rbtnMic.AutoSize = True
        Me.rbtnMic.Location = New System.Drawing.Point(61, 185)
        Me.rbtnMic.Name = "rbtnMic"
        Me.rbtnMic.Size = New System.Drawing.Size(14, 13)
        Me.rbtnMic.TabIndex = 17
        Me.rbtnMic.UseVisualStyleBackColor = True
        '
        'rbtnNormal
        '
        Me.rbtnNormal.AutoSize = True
        Me.rbtnNormal.Checked = True
        Me.rbtnNormal.Location = New System.Drawing.Point(61, 75)
        Me.rbtnNormal.Name = "rbtnNormal"
        Me.rbtnNormal.Size = New System.Drawing.Size(14, 13)
        Me.rbtnNormal.TabIndex = 16
        Me.rbtnNormal.TabStop = True
        Me.rbtnNormal.UseVisualStyleBackColor = True
        '
        'lblBar2
        '
        Me.lblBar2.AutoSize = True
        Me.lblBar2.Location = New System.Drawing.Point(271, 138)
        Me.lblBar2.Name = "lblBar2"
        Me.lblBar2.Size = New System.Drawing.Size(53, 24)
        Me.lblBar2.TabIndex = 15
        Me.lblBar2.Text = "残り" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "20分未満"
        Me.lblBar2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBar1
        '
        Me.lblBar1.AutoSize = True
        Me.lblBar1.Location = New System.Drawing.Point(181, 138)
        Me.lblBar1.Name = "lblBar1"
        Me.lblBar1.Size = New System.Drawing.Size(53, 24)
        Me.lblBar1.TabIndex = 14
        Me.lblBar1.Text = "残り" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "10分未満"
        Me.lblBar1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBar3
        '
        Me.lblBar3.AutoSize = True
        Me.lblBar3.Location = New System.Drawing.Point(361, 138)
        Me.lblBar3.Name = "lblBar3"
        Me.lblBar3.Size = New System.Drawing.Size(53, 24)
        Me.lblBar3.TabIndex = 13
        Me.lblBar3.Text = "残り" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "20分以上"
        Me.lblBar3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPause0
        '
        Me.lblPause0.AutoSize = True
        Me.lblPause0.Location = New System.Drawing.Point(104, 150)
        Me.lblPause0.Name = "lblPause0"
        Me.lblPause0.Size = New System.Drawing.Size(29, 12)
        Me.lblPause0.TabIndex = 12
        Me.lblPause0.Text = "終了"
        Me.lblPause0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRec
        '
        Me.lblRec.AutoSize = True
        Me.lblRec.Location = New System.Drawing.Point(373, 42)
        Me.lblRec.Name = "lblRec"
        Me.lblRec.Size = New System.Drawing.Size(29, 12)
        Me.lblRec.TabIndex = 11
        Me.lblRec.Text = "録音"
        Me.lblRec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPause
        '
        Me.lblPause.AutoSize = True
        Me.lblPause.Location = New System.Drawing.Point(104, 42)
        Me.lblPause.Name = "lblPause"
        Me.lblPause.Size = New System.Drawing.Size(29, 12)
        Me.lblPause.TabIndex = 10
        Me.lblPause.Text = "終了"
        Me.lblPause.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pctBar3
        '
        Me.pctBar3.Image = My.Resources.Resources.Bar3_gif
        Me.pctBar3.Location = New System.Drawing.Point(372, 225)
        Me.pctBar3.Name = "pctBar3"
        Me.pctBar3.Size = New System.Drawing.Size(32, 32)
        Me.pctBar3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctBar3.TabIndex = 9
        Me.pctBar3.TabStop = False
        '
        'pctBar2
        '
        Me.pctBar2.Image = My.Resources.Resources.Bar2_gif
        Me.pctBar2.Location = New System.Drawing.Point(282, 225)
        Me.pctBar2.Name = "pctBar2"
        Me.pctBar2.Size = New System.Drawing.Size(32, 32)
        Me.pctBar2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctBar2.TabIndex = 8
        Me.pctBar2.TabStop = False
        '
        'pctBar1
        '
        Me.pctBar1.Image = My.Resources.Resources.Bar1_gif
        Me.pctBar1.Location = New System.Drawing.Point(192, 225)
        Me.pctBar1.Name = "pctBar1"
        Me.pctBar1.Size = New System.Drawing.Size(32, 32)
        Me.pctBar1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctBar1.TabIndex = 7
        Me.pctBar1.TabStop = False
        '
        'pctBar0
        '
        Me.pctBar0.Image = My.Resources.Resources.Bar0_gif
        Me.pctBar0.Location = New System.Drawing.Point(102, 225)
        Me.pctBar0.Name = "pctBar0"
        Me.pctBar0.Size = New System.Drawing.Size(32, 32)
        Me.pctBar0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctBar0.TabIndex = 6
        Me.pctBar0.TabStop = False
        '
        'pctRec3
        '
        Me.pctRec3.Image = My.Resources.Resources.Rec3_gif
        Me.pctRec3.Location = New System.Drawing.Point(372, 175)
        Me.pctRec3.Name = "pctRec3"
        Me.pctRec3.Size = New System.Drawing.Size(32, 32)
        Me.pctRec3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctRec3.TabIndex = 5
        Me.pctRec3.TabStop = False
        '
        'pctRec2
        '
        Me.pctRec2.Image = My.Resources.Resources.Rec2_gif
        Me.pctRec2.Location = New System.Drawing.Point(282, 175)
        Me.pctRec2.Name = "pctRec2"
        Me.pctRec2.Size = New System.Drawing.Size(32, 32)
        Me.pctRec2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctRec2.TabIndex = 4
        Me.pctRec2.TabStop = False
        '
        'pctRec1
        '
        Me.pctRec1.Image = My.Resources.Resources.Rec1_gif
        Me.pctRec1.Location = New System.Drawing.Point(192, 175)
        Me.pctRec1.Name = "pctRec1"
        Me.pctRec1.Size = New System.Drawing.Size(32, 32)
        Me.pctRec1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctRec1.TabIndex = 3
        Me.pctRec1.TabStop = False
        '
        'pctRec0
        '
        Me.pctRec0.Image = My.Resources.Resources.Pause_gif1
        Me.pctRec0.Location = New System.Drawing.Point(102, 175)
        Me.pctRec0.Name = "pctRec0"
        Me.pctRec0.Size = New System.Drawing.Size(32, 32)
        Me.pctRec0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctRec0.TabIndex = 2
        Me.pctRec0.TabStop = False
        '
        'pctRec
        '
        Me.pctRec.Image = My.Resources.Resources.Rec_gif
        Me.pctRec.Location = New System.Drawing.Point(372, 67)
        Me.pctRec.Name = "pctRec"
        Me.pctRec.Size = New System.Drawing.Size(32, 32)
        Me.pctRec.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctRec.TabIndex = 1
        Me.pctRec.TabStop = False
        '
        'pctPause
        '
        Me.pctPause.Image = My.Resources.Resources.Pause_gif
        Me.pctPause.Location = New System.Drawing.Point(102, 67)
        Me.pctPause.Name = "pctPause"
        Me.pctPause.Size = New System.Drawing.Size(32, 32)
        Me.pctPause.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctPause.TabIndex = 0
        Me.pctPause.TabStop = False
        '
        'TabFolder
        '
        Me.TabFolder.Controls.Add(Me.btnSelFolder)
        Me.TabFolder.Controls.Add(Me.lblSaveFolder)
        Me.TabFolder.Location = New System.Drawing.Point(4, 22)
        Me.TabFolder.Name = "TabFolder"
        Me.TabFolder.Size = New System.Drawing.Size(525, 332)
        Me.TabFolder.TabIndex = 3
        Me.TabFolder.Text = "保存フォルダー"
        Me.TabFolder.UseVisualStyleBackColor = True
        '
        'Timer
        '
        Me.Timer.Interval = 60000
        '
        'TTRecorder
        '
        Me.AcceptButton = Me.btnSet
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(560, 442)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.strStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "TTRecorder"
        Me.ShowInTaskbar = False
        Me.Text = "TTRecorder (Ver 1.1.00)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.TTRContextMenu.ResumeLayout(False)
        Me.grpRecHotkey.ResumeLayout(False)
        Me.grpRecHotkey.PerformLayout()
        Me.grpStopHotkey.ResumeLayout(False)
        Me.grpStopHotkey.PerformLayout()
        Me.strStatus.ResumeLayout(False)
        Me.strStatus.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabHotKey.ResumeLayout(False)
        Me.TabRecTimer.ResumeLayout(False)
        Me.TabRecTimer.PerformLayout()
        Me.TabIcon.ResumeLayout(False)
        Me.TabIcon.PerformLayout()
        CType(Me.pctBar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctBar0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctRec3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctRec2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctRec1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctRec0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctRec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctPause, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabFolder.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpRecHotkey As GroupBox
    Friend WithEvents lblRecKey As Label
    Friend WithEvents cmbRecAlphaNum As ComboBox
    Friend WithEvents chkRecAlt As CheckBox
    Friend WithEvents chkRecCtrl As CheckBox
    Friend WithEvents chkRecShift As CheckBox
    Friend WithEvents grpStopHotkey As GroupBox
    Friend WithEvents lblStopKey As Label
    Friend WithEvents cmbStopAlphaNum As ComboBox
    Friend WithEvents chkStopAlt As CheckBox
    Friend WithEvents chkStopCtrl As CheckBox
    Friend WithEvents chkStopShift As CheckBox
    Friend WithEvents chkRecWin As CheckBox
    Friend WithEvents chkStopWin As CheckBox
    Friend WithEvents btnSet As Button
    Friend WithEvents btnSelFolder As Button
    Friend WithEvents lblSaveFolder As Label
    Friend WithEvents strStatus As StatusStrip
    Friend WithEvents slblStatus As ToolStripStatusLabel
    Friend WithEvents btnCancel As Button
    Friend WithEvents TTRContextMenu As ContextMenuStrip
    Friend WithEvents MenuSetting As ToolStripMenuItem
    Friend WithEvents MenuExit As ToolStripMenuItem
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabRecTimer As TabPage
    Friend WithEvents TabHotKey As TabPage
    Friend WithEvents TabIcon As TabPage
    Friend WithEvents TabFolder As TabPage
    Friend WithEvents pctPause As PictureBox
    Friend WithEvents pctRec As PictureBox
    Friend WithEvents pctBar3 As PictureBox
    Friend WithEvents pctBar2 As PictureBox
    Friend WithEvents pctBar1 As PictureBox
    Friend WithEvents pctBar0 As PictureBox
    Friend WithEvents pctRec3 As PictureBox
    Friend WithEvents pctRec2 As PictureBox
    Friend WithEvents pctRec1 As PictureBox
    Friend WithEvents pctRec0 As PictureBox
    Friend WithEvents rbtnBar As RadioButton
    Friend WithEvents rbtnMic As RadioButton
    Friend WithEvents rbtnNormal As RadioButton
    Friend WithEvents lblBar2 As Label
    Friend WithEvents lblBar1 As Label
    Friend WithEvents lblBar3 As Label
    Friend WithEvents lblPause0 As Label
    Friend WithEvents lblRec As Label
    Friend WithEvents lblPause As Label
    Friend WithEvents rbtnTimerOn As RadioButton
    Friend WithEvents rbtnTimerOff As RadioButton
    Friend WithEvents lblTimer1 As Label
    Friend WithEvents lblTimer2 As Label
    Friend WithEvents cmbTimerSetting As ComboBox
    Friend WithEvents Timer As System.Windows.Forms.Timer
End Class
