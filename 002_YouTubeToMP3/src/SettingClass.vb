''' <summary>
''' Plain data holders with no logic, where each property stores and returns its value unchanged
''' with no validation or conversion. ConvertParm describes one conversion job: input and output
''' names, status text, play time and trim range. ConvertSetting and InitSetting each hold an output
''' preset made of an extension plus audio sample rate, channel, encoder and bit rate, all as
''' strings. The two preset classes carry the same fields, except that only ConvertSetting has a
''' description.
''' </summary>
Public Class ConvertParm

    ''' <summary>
    ''' Short, so IDs are limited to -32768 through 32767.
    ''' </summary>
    Private _id As Short
    ''' <summary>
    ''' Full-name and plain-name pairs are separate fields; setting one never updates the other, so
    ''' callers must keep them consistent.
    ''' </summary>
    Private _fullNameInput As String
    Private _fullNameOutput As String
    Private _NameInput As String
    Private _NameOutput As String
    ''' <summary>
    ''' The only field given a starting value, so Video_ConvertStatus reads "" rather than Nothing
    ''' before it is first set, while the other strings start as Nothing.
    ''' </summary>
    Private _ConvertStatus As String = ""
    ''' <summary>
    ''' Play time is held both as seconds and as text in _playTime_String; neither setter derives
    ''' the other, so a change to one leaves the other stale.
    ''' </summary>
    Private _playTime_Sec As Integer
    Private _playTime_String As String
    ''' <summary>
    ''' Trim start and end are free-form strings and _TrimmedLength is a separate integer; nothing
    ''' checks that the length matches the range or that the start comes before the end.
    ''' </summary>
    Private _StartedTime As String
    Private _EndTime As String
    Private _TrimmedLength As Integer

    Public Property Video_SettingID() As Short
        Get
            Return (Me._id)
        End Get
        Set(ByVal Value As Short)
            Me._id = Value
        End Set
    End Property
    Public Property Video_FullNameInput() As String
        Get
            Return (Me._fullNameInput)
        End Get
        Set(ByVal Value As String)
            Me._fullNameInput = Value
        End Set
    End Property
    Public Property Video_FullNameOutput() As String
        Get
            Return (Me._fullNameOutput)
        End Get
        Set(ByVal Value As String)
            Me._fullNameOutput = Value
        End Set
    End Property
    Public Property Video_NameOutput() As String
        Get
            Return (Me._NameOutput)
        End Get
        Set(ByVal Value As String)
            Me._NameOutput = Value
        End Set
    End Property
    Public Property Video_ConvertStatus() As String
        Get
            Return (Me._ConvertStatus)
        End Get
        Set(ByVal Value As String)
            Me._ConvertStatus = Value
        End Set
    End Property
    Public Property Video_TrimmedStartedTime() As String
        Get
            Return (Me._StartedTime)
        End Get
        Set(ByVal Value As String)
            Me._StartedTime = Value
        End Set
    End Property
    Public Property Video_TrimmedEndTime() As String
        Get
            Return (Me._EndTime)
        End Get
        Set(ByVal Value As String)
            Me._EndTime = Value
        End Set
    End Property
    Public Property Video_NameInput() As String
        Get
            Return (Me._NameInput)
        End Get
        Set(ByVal Value As String)
            Me._NameInput = Value
        End Set
    End Property
    Public Property Video_PlayTime_Sec() As Integer
        Get
            Return (Me._playTime_Sec)
        End Get
        Set(ByVal Value As Integer)
            Me._playTime_Sec = Value
        End Set
    End Property
    Public Property Video_PlayTime_String() As String
        Get
            Return (Me._playTime_String)
        End Get
        Set(ByVal Value As String)
            Me._playTime_String = Value
        End Set
    End Property
    Public Property Video_TrimmedLength() As Integer
        Get
            Return (Me._TrimmedLength)
        End Get
        Set(ByVal Value As Integer)
            Me._TrimmedLength = Value
        End Set
    End Property
End Class

''' <summary>
''' Output preset with a display description; every value, including numeric ones such as sample
''' rate and bit rate, is stored as a string, so any parsing or format check is left to whoever
''' reads it.
''' </summary>
Public Class ConvertSetting

    Private _Name As String
    Private _Description As String
    Private _ExtName As String

    ''' <summary>
    ''' Values are kept exactly as supplied, e.g. a bit rate of "128" stays "128" with no unit
    ''' added.
    ''' </summary>
    Private _a_SampleRate As String
    Private _a_Channel As String
    Private _a_Encoder As String
    Private _a_BitRate As String
    Public Property Setting_ExtName() As String
        Get
            Return (Me._ExtName)
        End Get
        Set(ByVal Value As String)
            Me._ExtName = Value
        End Set
    End Property
    Public Property Setting_Name() As String
        Get
            Return (Me._Name)
        End Get
        Set(ByVal Value As String)
            Me._Name = Value
        End Set
    End Property
    Public Property Setting_Description() As String
        Get
            Return (Me._Description)
        End Get
        Set(ByVal Value As String)
            Me._Description = Value
        End Set
    End Property
    Public Property Setting_AudioSampleRate() As String
        Get
            Return (Me._a_SampleRate)
        End Get
        Set(ByVal Value As String)
            Me._a_SampleRate = Value
        End Set
    End Property
    Public Property Setting_AudioChannel() As String
        Get
            Return (Me._a_Channel)
        End Get
        Set(ByVal Value As String)
            Me._a_Channel = Value
        End Set
    End Property
    Public Property Setting_AudioEncoder() As String
        Get
            Return (Me._a_Encoder)
        End Get
        Set(ByVal Value As String)
            Me._a_Encoder = Value
        End Set
    End Property
    Public Property Setting_AudioBitRate() As String
        Get
            Return (Me._a_BitRate)
        End Get
        Set(ByVal Value As String)
            Me._a_BitRate = Value
        End Set
    End Property
End Class
''' <summary>
''' Same preset fields as ConvertSetting minus the description; the two classes share no base type,
''' so values must be copied property by property between them.
''' </summary>
Public Class InitSetting

    Private _Name As String
    Private _ExtName As String

    Private _a_SampleRate As String
    Private _a_Channel As String
    Private _a_Encoder As String
    Private _a_BitRate As String

    Public Property Setting_ExtName() As String
        Get
            Return (Me._ExtName)
        End Get
        Set(ByVal Value As String)
            Me._ExtName = Value
        End Set
    End Property
    Public Property Setting_Name() As String
        Get
            Return (Me._Name)
        End Get
        Set(ByVal Value As String)
            Me._Name = Value
        End Set
    End Property

    Public Property Setting_AudioSampleRate() As String
        Get
            Return (Me._a_SampleRate)
        End Get
        Set(ByVal Value As String)
            Me._a_SampleRate = Value
        End Set
    End Property
    Public Property Setting_AudioChannel() As String
        Get
            Return (Me._a_Channel)
        End Get
        Set(ByVal Value As String)
            Me._a_Channel = Value
        End Set
    End Property
    Public Property Setting_AudioEncoder() As String
        Get
            Return (Me._a_Encoder)
        End Get
        Set(ByVal Value As String)
            Me._a_Encoder = Value
        End Set
    End Property
    Public Property Setting_AudioBitRate() As String
        Get
            Return (Me._a_BitRate)
        End Get
        Set(ByVal Value As String)
            Me._a_BitRate = Value
        End Set
    End Property
End Class
