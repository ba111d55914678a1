' Holds the user-adjustable options as plain get/set properties over private fields, with defaults
' filled in by the constructor. Two hotkeys are each described by four modifier flags plus one key
' code, and the recording format is kept as a sampling rate, a bit depth and a channel count. No
' property validates or limits its value, so callers read back exactly what they set.
Option Strict On
Option Explicit On

Public Class Settings
    Private sFolder As String
    Public Property Folder As String
        Get
            Return sFolder
        End Get
        Set(value As String)
            sFolder = value
        End Set
    End Property

    ''' <summary>
    ''' The record hotkey is the combination of whichever of the four modifier flags are True plus
    ''' the key code in RecHotKey_Key; the defaults give Ctrl+Shift+R.
    ''' </summary>
    Private bRecHotKey_Ctrl As Boolean
    Public Property RecHotKey_Ctrl As Boolean
        Get
            Return bRecHotKey_Ctrl
        End Get
        Set(value As Boolean)
            bRecHotKey_Ctrl = value
        End Set
    End Property

    Private bRecHotKey_Alt As Boolean
    Public Property RecHotKey_Alt As Boolean
        Get
            Return bRecHotKey_Alt
        End Get
        Set(value As Boolean)
            bRecHotKey_Alt = value
        End Set
    End Property

    Private bRecHotKey_Shift As Boolean
    Public Property RecHotKey_Shift As Boolean
        Get
            Return bRecHotKey_Shift
        End Get
        Set(value As Boolean)
            bRecHotKey_Shift = value
        End Set
    End Property

    Private bRecHotKey_Win As Boolean
    Public Property RecHotKey_Win As Boolean
        Get
            Return bRecHotKey_Win
        End Get
        Set(value As Boolean)
            bRecHotKey_Win = value
        End Set
    End Property

    ''' <summary>
    ''' The key code is held as an Integer carrying a Keys value. Assigning Keys.R here compiles
    ''' under Option Strict because an enum widens to its Integer underlying type.
    ''' </summary>
    Private iRecHotKey_Key As Integer
    Public Property RecHotKey_Key As Integer
        Get
            Return iRecHotKey_Key
        End Get
        Set(value As Integer)
            iRecHotKey_Key = value
        End Set
    End Property

    ''' <summary>
    ''' The stop hotkey uses the same flags-plus-key scheme as the record hotkey, defaulting to
    ''' Ctrl+Shift+S.
    ''' </summary>
    Private bStopHotKey_Ctrl As Boolean
    Public Property StopHotKey_Ctrl As Boolean
        Get
            Return bStopHotKey_Ctrl
        End Get
        Set(value As Boolean)
            bStopHotKey_Ctrl = value
        End Set
    End Property

    Private bStopHotKey_Alt As Boolean
    Public Property StopHotKey_Alt As Boolean
        Get
            Return bStopHotKey_Alt
        End Get
        Set(value As Boolean)
            bStopHotKey_Alt = value
        End Set
    End Property

    Private bStopHotKey_Shift As Boolean
    Public Property StopHotKey_Shift As Boolean
        Get
            Return bStopHotKey_Shift
        End Get
        Set(value As Boolean)
            bStopHotKey_Shift = value
        End Set
    End Property

    Private bStopHotKey_Win As Boolean
    Public Property StopHotKey_Win As Boolean
        Get
            Return bStopHotKey_Win
        End Get
        Set(value As Boolean)
            bStopHotKey_Win = value
        End Set
    End Property

    Private iStopHotKey_Key As Integer
    Public Property StopHotKey_Key As Integer
        Get
            Return iStopHotKey_Key
        End Get
        Set(value As Integer)
            iStopHotKey_Key = value
        End Set
    End Property

    ''' <summary>
    ''' The three format values are not checked against each other. With the defaults of 44100 Hz,
    ''' 16 bits and 1 channel, each second of uncompressed audio is 44100 × 2 bytes = 88200 bytes.
    ''' </summary>
    Private iRec_SamplingRate As Integer
    Public Property Rec_SamplingRate As Integer
        Get
            Return iRec_SamplingRate
        End Get
        Set(value As Integer)
            iRec_SamplingRate = value
        End Set
    End Property

    Private iRec_BitsPerSample As Integer
    Public Property Rec_BitsPerSample As Integer
        Get
            Return iRec_BitsPerSample
        End Get
        Set(value As Integer)
            iRec_BitsPerSample = value
        End Set
    End Property

    Private iRec_Channels As Integer
    Public Property Rec_Channels As Integer
        Get
            Return iRec_Channels
        End Get
        Set(value As Integer)
            iRec_Channels = value
        End Set
    End Property

    Private iIcon As Integer
    Public Property Icon As Integer
        Get
            Return iIcon
        End Get
        Set(value As Integer)
            iIcon = value
        End Set
    End Property

    ''' <summary>
    ''' The flag is backed by an Integer. The setter stores CInt(value), which in Visual Basic is -1
    ''' for True and 0 for False. The getter treats any nonzero value, such as 1, as True.
    ''' </summary>
    Private bTimerEnable As Integer
    Public Property TimerEnable As Boolean
        Get
            Return bTimerEnable <> 0
        End Get
        Set(value As Boolean)
            bTimerEnable = CInt(value)
        End Set
    End Property

    Private iTimerIncrement As Integer
    Public Property TimerIncrement As Integer
        Get
            Return iTimerIncrement
        End Get
        Set(value As Integer)
            iTimerIncrement = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults are written straight to the backing fields rather than through the properties. The
    ''' timer starts disabled with an increment of 10.
    ''' </summary>
    Public Sub New()
        ' The current user's desktop path is looked up once, when the object is created.
        sFolder = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        bRecHotKey_Ctrl = True
        bRecHotKey_Alt = False
        bRecHotKey_Shift = True
        bRecHotKey_Win = False
        iRecHotKey_Key = Keys.R
        bStopHotKey_Ctrl = True
        bStopHotKey_Alt = False
        bStopHotKey_Shift = True
        bStopHotKey_Win = False
        iStopHotKey_Key = Keys.S
        iRec_SamplingRate = 44100
        iRec_BitsPerSample = 16
        iRec_Channels = 1
        iIcon = 0
        bTimerEnable = 0
        iTimerIncrement = 10
    End Sub

End Class
