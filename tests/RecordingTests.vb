''' <summary>
''' Drives recording through simulated hotkey messages and stop-timer ticks, then checks the saved
''' WAV files, the status text, the tray icon and its tooltip. Saved gives each test a fresh empty
''' folder, so Files counts only that test's recordings, sorted by name. Most tests start the form
''' with such settings and press the default Ctrl+Shift+R and Ctrl+Shift+S keys. They then close the
''' form in Finally, so a failed assert leaves no form open.
''' </summary>
Public Class RecordingTests
    ''' <summary>
    ''' File names are a start time down to milliseconds, each field zero-padded, so sorting the
    ''' names sorts the recordings by start time.
    ''' </summary>
    Private Const WavName As String = "^\d{4}-\d{2}-\d{2}_\d{2}-\d{2}-\d{2}-\d{3}\.wav$"

    Private Shared Function Saved(Optional timer As Boolean = False, Optional increment As Integer = 10, Optional icon As Integer = 0) As Settings
        Return New Settings With {.Folder = NewFolder(), .TimerEnable = timer, .TimerIncrement = increment, .Icon = icon}
    End Function

    Private Shared Function Files(form As TTRecorder) As String()
        Dim found As String() = Directory.GetFiles(form.lblSaveFolder.Text)
        Array.Sort(found)
        Return found
    End Function

    <Fact>
    Public Sub StartAndStopHotKeysSaveAWavFileInTheFormatOfTheSettings()
        Dim settings As Settings = Saved()
        settings.Rec_Channels = 2
        settings.Rec_SamplingRate = 22050
        settings.Rec_BitsPerSample = 16
        Dim form As TTRecorder = Start(settings)
        Try
            Press(form, Keys.R)
            Assert.Equal("録音中", form.slblStatus.Text)
            Assert.False(form.grpRecHotkey.Enabled Or form.btnSet.Enabled)
            Assert.Equal(Colour(Global.TTRecorder.My.Resources.Resources.Rec), Colour(form.NotifyIconTTRec.Icon))
            Threading.Thread.Sleep(300)
            Press(form, Keys.S)

            Dim wav As String = Assert.Single(Files(form))
            Assert.Matches(WavName, Path.GetFileName(wav))
            Dim header As Byte() = File.ReadAllBytes(wav)
            ' These offsets follow the canonical 44-byte RIFF WAVE header: channels at 22, sample
            ' rate at 24, byte rate at 28, bits per sample at 34 and data chunk size at 40.
            Assert.Equal("RIFF", Encoding.ASCII.GetString(header, 0, 4))
            Assert.Equal(2, BitConverter.ToInt16(header, 22))
            Assert.Equal(22050, BitConverter.ToInt32(header, 24))
            Assert.Equal(22050 * 4, BitConverter.ToInt32(header, 28))
            Assert.Equal(16, BitConverter.ToInt16(header, 34))
            Dim length As Integer = BitConverter.ToInt32(header, 40)
            ' The byte rate is 22050 × 2 channels × 2 bytes = 88200, so the 0.3 s sleep gives at
            ' least 26460 bytes; the bound allows up to three seconds.
            Assert.InRange(length, 22050 * 4 * 3 \ 10, 22050 * 4 * 3)
            ' A data size equal to the file size less 44 means the data chunk follows the header
            ' directly.
            Assert.Equal(header.Length - 44, length)
            Assert.Equal("", form.slblStatus.Text)
            Assert.True(form.grpRecHotkey.Enabled And form.btnSet.Enabled)
            Assert.Equal(Colour(Global.TTRecorder.My.Resources.Resources.Pause), Colour(form.NotifyIconTTRec.Icon))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub StartPressedAgainWithoutTheTimerSavesTheFileAndBeginsAnother()
        Dim form As TTRecorder = Start(Saved())
        Try
            Press(form, Keys.R)
            ' Keeps the two start times apart so their millisecond-stamped names differ.
            Threading.Thread.Sleep(20)
            Press(form, Keys.R)
            ' The second start has saved the first recording and is itself still recording.
            Assert.Single(Files(form))
            Assert.Equal("録音中", form.slblStatus.Text)
            Threading.Thread.Sleep(20)
            Press(form, Keys.S)
            Assert.Equal(2, Files(form).Length)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TheTimerAddsEachIncrementUpToADayShowsTheTimeLeftAndStopsAtTheEnd()
        Dim form As TTRecorder = Start(Saved(timer:=True, increment:=60))
        Try
            Press(form, Keys.R)
            ' With the timer on, each start press adds the increment to the time left instead of
            ' splitting the file.
            Assert.Equal("TTRecorder" & vbCrLf & "残り 1時間0分", form.NotifyIconTTRec.Text)
            ' These 24 presses would reach 25 hours, but the time left stays capped at 24.
            For count = 2 To 25
                Press(form, Keys.R)
            Next
            Assert.Equal("TTRecorder" & vbCrLf & "残り 24時間0分", form.NotifyIconTTRec.Text)
            Tick(form)
            Assert.Equal("TTRecorder" & vbCrLf & "残り 23時間59分", form.NotifyIconTTRec.Text)
            Press(form, Keys.S)
            Assert.Equal("TTRecorder", form.NotifyIconTTRec.Text)

            form.MenuSetting.PerformClick()
            form.cmbTimerSetting.SelectedItem = "10"
            form.btnSet.PerformClick()
            Press(form, Keys.R)
            Assert.Equal("TTRecorder" & vbCrLf & "残り 10分", form.NotifyIconTTRec.Text)
            For count = 1 To 9
                Tick(form)
            Next
            ' Nine one-minute ticks leave one minute, shown as the last-minute text instead of a
            ' count.
            Assert.Equal("TTRecorder" & vbCrLf & "残り 1分以下", form.NotifyIconTTRec.Text)
            Assert.Single(Files(form))
            ' The tick that ends the time stops the recording, saves the second file and clears
            ' both texts.
            Tick(form)
            Assert.Equal(2, Files(form).Length)
            Assert.Equal("", form.slblStatus.Text)
            Assert.Equal("TTRecorder", form.NotifyIconTTRec.Text)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TheBarIconShowsTheTimeLeft()
        ' With the bar icon and the default 10 minute increment, the presses leave 10, 20 and 30
        ' minutes, each a fuller bar, and stopping returns the empty bar.
        Dim form As TTRecorder = Start(Saved(timer:=True, icon:=2))
        Try
            Dim shown As New List(Of Color)
            For count = 1 To 3
                Press(form, Keys.R)
                shown.Add(Colour(form.NotifyIconTTRec.Icon))
            Next
            Press(form, Keys.S)
            shown.Add(Colour(form.NotifyIconTTRec.Icon))
            Assert.Equal({Global.TTRecorder.My.Resources.Resources.Bar1, Global.TTRecorder.My.Resources.Resources.Bar2,
                          Global.TTRecorder.My.Resources.Resources.Bar3, Global.TTRecorder.My.Resources.Resources.Bar0}.Select(AddressOf Colour), shown)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ClosingDuringARecordingSavesIt()
        ' There is no Finally here, because the exit menu closes the form itself.
        Dim form As TTRecorder = Start(Saved())
        Press(form, Keys.R)
        form.MenuExit.PerformClick()
        Assert.Matches(WavName, Path.GetFileName(Assert.Single(Files(form))))
        Assert.False(form.NotifyIconTTRec.Visible)
    End Sub
End Class
