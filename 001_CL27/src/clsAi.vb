''' <summary>
''' Holds the configuration and live readings of one analog input channel: display name and unit,
''' input and scale limits, calibration values, record and upload flags, and two child clsAlarm
''' objects created in the constructor. The alarms live in a Collection keyed by each alarm's
''' BaseName and are reached by 1-based index through Alarm or the default Item property. Setting
''' MaxScale or MinScale is the only setter that affects other state. It passes the raw limits to
''' both alarms, sorts them into an ordered range, derives the hysteresis span from that range, then
''' raises Ev_RangeSetPoint and Ev_RangeHyster with the new bounds. The other setters store their
''' value, with length limits on Name and Unit, a cap on Point and a range check on Type.
''' </summary>
Public Class clsAi

    Public Enum enmAiType As Byte
        NotUse = 0
        _4q20mA = 1
    End Enum

    Public Enum enmArmType As Byte
        Low = 0
        High = 1
    End Enum

    Public Enum enmHysMode As Byte
        Direct = 0
        Device = 1
    End Enum

    ''' <summary>
    ''' Me.ToString is evaluated once when the instance is created, so the dialog title carries this
    ''' object's type name unless ToString is overridden.
    ''' </summary>
    Protected strErrTitle As String = "Error!  Obj " & Me.ToString & " - " & frmMain.ProgramName

    Protected m_Order As Byte
    Protected m_BaseName As String = "Ai"
    Protected m_Type As enmAiType = enmAiType.NotUse
    Protected m_AiType As Integer = 60
    Protected m_RecordEnable As Boolean = False
    Protected m_UploadEnable As Boolean = False
    Protected m_ArmType1 As enmArmType = enmArmType.Low
    Protected m_DataConfigRef As clsDataCfgV2_0_0
    Protected m_ScalValue As Single
    Protected m_Value As Single 'Dữ liệu giá trị tại đầu vào (cộng bias)
    Protected m_SetpointHi As Single = 0.0F
    Protected m_SetpointLow As Single = 0.0F
    Protected m_HysterHi As Single = 0.0F
    Protected m_HysterLow As Single = 0.0F
    Protected m_FilTM As Byte = 1
    Protected m_MaxScale As Single = 0.0F
    Protected m_MinScale As Single = 0.0F
    Protected m_MaxIn As Single = 0.0F
    Protected m_MinIn As Single = 0.0F
    Protected m_Span As Single = 0.0F
    Protected m_Zero As Single = 0.0F
    Protected m_Bias As Single = 0.0F
    Protected m_RTerminate As Single = 100.0F
    Protected m_CurrExec As Single = 0.0F
    Protected m_ResOff As Single = 0.0F
    Protected m_Attend As Single = 0.0F
    Protected m_Name As String
    Protected m_Unit As String
    Protected m_Point As Byte = 0
    ''' <summary>
    ''' Ordered copies of the scale limits, so the max is never below the min even when MaxScale is
    ''' set lower than MinScale. m_MaxRangeHyster is their difference.
    ''' </summary>
    Private m_MaxRangeScale As Single = 0.0F
    Private m_MinRangeScale As Single = 0.0F
    Private m_MaxRangeHyster As Single = 0.0F
    Protected m_MsgHi As String
    ''' <summary>
    ''' Filled in New with exactly two alarms, keyed by their BaseName. Like any VB Collection it is
    ''' 1-based.
    ''' </summary>
    Private m_Alarm As New Collection

    Public Event Ev_RangeSetPoint(ByVal MaxRange As Single, ByVal MinRange As Single)
    Public Event Ev_RangeHyster(ByVal MaxRange As Single)

    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal Value As String)
            ' Names longer than 16 characters are cut to the first 16 rather than rejected. A
            ' Nothing value throws when .Length is read.
            If Value.Length > 16 Then
                m_Name = Value.Substring(0, 16)
            Else
                m_Name = Value
            End If
        End Set
    End Property

    Public Property Unit() As String
        Get
            Return m_Unit
        End Get
        Set(ByVal Value As String)
            ' Same truncation rule as Name, with a 12-character limit.
            If Value.Length > 12 Then
                m_Unit = Value.Substring(0, 12)
            Else
                m_Unit = Value
            End If
        End Set
    End Property

    Public Property Point() As Byte
        Get
            Return m_Point
        End Get
        Set(ByVal Value As Byte)
            ' Values above 3 are clamped to 3 instead of raising an error. Byte already excludes
            ' negatives.
            If Value > 3 Then Value = 3
            m_Point = Value
        End Set
    End Property

    Public Property Span() As Single
        Get
            Return m_Span
        End Get
        Set(ByVal Value As Single)
            m_Span = Value
        End Set
    End Property

    Public Property Zero() As Single
        Get
            Return m_Zero
        End Get
        Set(ByVal Value As Single)
            m_Zero = Value
        End Set
    End Property

    Public Property Bias() As Single
        Get
            Return m_Bias
        End Get
        Set(ByVal Value As Single)
            m_Bias = Value
        End Set
    End Property

    Public Property RTer() As Single
        Get
            Return m_RTerminate
        End Get
        Set(ByVal Value As Single)
            m_RTerminate = Value
        End Set
    End Property

    Public Property MaxScale() As Single
        Get
            Return m_MaxScale
        End Get
        Set(ByVal Value As Single)
            m_MaxScale = Value
            ' The alarms receive the limits as set, not the ordered pair computed below.
            Alarm(1).UpdateMinMaxRangeScale(m_MaxScale, m_MinScale)
            Alarm(2).UpdateMinMaxRangeScale(m_MaxScale, m_MinScale)

            ' UpdateMinMaxRangeScale must run before UpdateMaxRangeHyster, which reads the ordered
            ' pair, and both must finish before the events fire. Example: MaxScale 100 with
            ' MinScale 20 raises Ev_RangeSetPoint(100, 20) and Ev_RangeHyster(80).
            UpdateMinMaxRangeScale()
            UpdateMaxRangeHyster()
            RaiseEvent Ev_RangeSetPoint(m_MaxRangeScale, m_MinRangeScale)
            RaiseEvent Ev_RangeHyster(m_MaxRangeHyster)

        End Set
    End Property

    Public Property MinScale() As Single
        Get
            Return m_MinScale
        End Get
        Set(ByVal Value As Single)
            m_MinScale = Value
            Alarm(1).UpdateMinMaxRangeScale(m_MaxScale, m_MinScale)
            Alarm(2).UpdateMinMaxRangeScale(m_MaxScale, m_MinScale)

            ' Same sequence as the MaxScale setter, so a change to either limit updates the
            ' alarms, the ordered range and the listeners alike.
            UpdateMinMaxRangeScale()
            UpdateMaxRangeHyster()
            RaiseEvent Ev_RangeSetPoint(m_MaxRangeScale, m_MinRangeScale)
            RaiseEvent Ev_RangeHyster(m_MaxRangeHyster)

        End Set
    End Property

    Public Property CurrExecute() As Single
        Get
            Return m_CurrExec
        End Get
        Set(ByVal Value As Single)
            m_CurrExec = Value
        End Set
    End Property

    Public Property ResOffset() As Single
        Get
            Return m_ResOff
        End Get
        Set(ByVal Value As Single)
            m_ResOff = Value
        End Set
    End Property

    Public Property Attend() As Single
        Get
            Return m_Attend
        End Get
        Set(ByVal Value As Single)
            m_Attend = Value
        End Set
    End Property

    Public Property MaxIn() As Single
        Get
            Return m_MaxIn
        End Get
        Set(ByVal Value As Single)
            m_MaxIn = Value
        End Set
    End Property

    Public Property MinIn() As Single
        Get
            Return m_MinIn
        End Get
        Set(ByVal Value As Single)
            m_MinIn = Value
        End Set
    End Property

    Public Property ScalValue() As Single
        Get
            Return m_ScalValue
        End Get
        Set(ByVal Value As Single)
            m_ScalValue = Value
        End Set
    End Property

    Public Property Value() As Single
        Get
            Return m_Value
        End Get
        Set(ByVal Value As Single)
            m_Value = Value
        End Set
    End Property

    Public Property RecordEnable() As Boolean
        Get
            Return m_RecordEnable
        End Get
        Set(ByVal Value As Boolean)
            m_RecordEnable = Value
        End Set
    End Property

    Public Property UploadEnable() As Boolean
        Get
            Return m_UploadEnable
        End Get
        Set(ByVal Value As Boolean)
            m_UploadEnable = Value
        End Set
    End Property

    Public Property AiType() As Integer
        Get
            Return m_AiType
        End Get
        Set(ByVal Value As Integer)
            m_AiType = Value
        End Set
    End Property

    Public Overridable Property [Type]() As enmAiType
        Get
            Return m_Type
        End Get
        Set(ByVal Value As enmAiType)
            ' An out-of-range value leaves m_Type unchanged and only shows a message box, so the
            ' caller gets no exception.
            If (Value >= 0) And (Value <= 1) Then
                m_Type = Value
            Else
                MessageBox.Show("Error! Property " & m_BaseName & ".Type : Set value Out Of Range = " & Value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public ReadOnly Property TypeStr() As String
        Get
            ' Example: _4q20mA becomes " 4q20mA", then " 4-20mA", then "4-20mA" after TrimStart.
            ' NotUse has no underscore or q, so it passes through unchanged.
            Return [Type].ToString.Replace("_"c, " "c).Replace("q"c, "-"c).TrimStart()

        End Get
    End Property

    Public ReadOnly Property Order() As Byte
        Get
            Return m_Order
        End Get
    End Property

    Public ReadOnly Property BaseName() As String
        Get
            Return m_BaseName
        End Get
    End Property

    Public Sub New(ByVal Order As Byte, ByRef DataConfigRef As clsDataCfgV2_0_0)
        Dim i As Byte
        Dim objAlarm As clsAlarm

        m_Order = Order

        ' Order 3 gives "Ai3", which replaces the plain "Ai" set by the field initializer.
        m_BaseName = "Ai" & Order.ToString

        ' Alarms are numbered 1 and 2 and receive this channel as their owner. Collection.Add
        ' throws if two alarms report the same BaseName key.
        For i = 1 To 2
            objAlarm = New clsAlarm(i, Me)
            m_Alarm.Add(objAlarm, objAlarm.BaseName, Nothing, Nothing)
        Next

    End Sub

    Public ReadOnly Property Alarm() As Collection
        Get
            Return m_Alarm
        End Get
    End Property

    ''' <summary>
    ''' Index is 1-based, as in Collection, so only 1 and 2 return an alarm.
    ''' </summary>
    Public ReadOnly Property Alarm(ByVal Index As Integer) As clsAlarm
        Get
            Return m_Alarm(Index)
        End Get
    End Property

    ''' <summary>
    ''' Looks up an alarm by the BaseName it was keyed with in New.
    ''' </summary>
    Public ReadOnly Property Alarm(ByVal Key As String) As clsAlarm
        Get
            Return m_Alarm(Key)
        End Get
    End Property

    ''' <summary>
    ''' Lets callers write ai(1) for the first alarm, with the same 1-based indexing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Integer) As clsAlarm
        Get
            Return Alarm(Index)
        End Get
    End Property

    Private Sub UpdateMaxRangeHyster()
        ' Reads the ordered pair, so the span is never negative. MaxScale 0 with MinScale 50 still
        ' gives 50.
        m_MaxRangeHyster = m_MaxRangeScale - m_MinRangeScale
    End Sub

    Private Sub UpdateMinMaxRangeScale()
        ' Example: MaxScale 0 with MinScale 50 takes the Else branch and gives a range of 50 down
        ' to 0. Equal limits also take the Else branch and give a zero-width range and a zero
        ' hysteresis span.
        If m_MaxScale > m_MinScale Then
            m_MaxRangeScale = m_MaxScale
            m_MinRangeScale = m_MinScale
        Else
            m_MaxRangeScale = m_MinScale
            m_MinRangeScale = m_MaxScale
        End If
    End Sub

End Class
