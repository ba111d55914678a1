<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's form as the application does, and reaches what the tests drive that is
''' not public: the hotkey message to WndProc, the timer's tick and the settings file's name.
''' </summary>
Friend Module TestForm
    Friend Const WM_HOTKEY As Integer = &H312
    Friend Const MOD_CTRL_SHIFT As Integer = &H2 Or &H4

    ''' <summary>
    ''' Writes the saved settings, or removes them when there are none, then shows the form, whose
    ''' Load reads them.
    ''' </summary>
    Friend Function Start(Optional saved As Settings = Nothing) As TTRecorder
        Dim form As New TTRecorder()
        Dim fileName As String = SettingFileName(form)
        If saved Is Nothing Then
            File.Delete(fileName)
        Else
            Using writer As New StreamWriter(fileName, False, New UTF8Encoding(False))
                Dim serializer As New XmlSerializer(GetType(Settings))
                serializer.Serialize(writer, saved)
            End Using
        End If
        form.Show()
        Return form
    End Function

    Friend Function SettingFileName(form As TTRecorder) As String
        Return CStr(GetType(TTRecorder).GetField("SettingFileName", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form))
    End Function

    Friend Function ReadSettingFile(form As TTRecorder) As Settings
        Using reader As New StreamReader(SettingFileName(form))
            Return DirectCast(New XmlSerializer(GetType(Settings)).Deserialize(reader), Settings)
        End Using
    End Function

    ''' <summary>Sends WM_HOTKEY with the key and modifiers packed in lParam, as Windows does.</summary>
    Friend Sub Press(form As TTRecorder, key As Keys, Optional modifiers As Integer = MOD_CTRL_SHIFT)
        Dim m As Message = Message.Create(form.Handle, WM_HOTKEY, IntPtr.Zero, New IntPtr((key << 16) Or modifiers))
        GetType(TTRecorder).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {m})
    End Sub

    ''' <summary>One minute of the stop timer.</summary>
    Friend Sub Tick(form As TTRecorder)
        GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.Timer, New Object() {EventArgs.Empty})
    End Sub

    Friend Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>The placeholder icons are flat colours, one to each resource.</summary>
    Friend Function Colour(icon As Icon) As Color
        Return icon.ToBitmap().GetPixel(8, 8)
    End Function
End Module
