' Holds the settings and current reading of one digital input: its type, display strings, scaling,
' filter time, setpoint, alarm messages, and alarm, record and upload flags. Setters for limited
' fields either cut, clamp or reject the value. A rejected number shows a message box and keeps
' the previous value instead of throwing.
Option Explicit On
Option Strict On

Public Class clsDi

    Enum enmDiType As Byte
        NotUse = 0
        Counter = 1
        Status = 2
    End Enum

    ''' <summary>
    ''' Me.ToString gives the run-time type name unless it is overridden, so a derived class shows
    ''' its own name in error titles.
    ''' </summary>
    Protected strErrTitle As String = "Error!  Obj " & Me.ToString & " - " & frmMain.ProgramName
    Protected m_Order As Byte
    Protected m_BaseName As String = "Di"
    Protected m_Type As enmDiType = clsDi.enmDiType.NotUse
    Protected m_AlarmEnable As Boolean = False
    Protected m_RecordEnable As Boolean = False
    Protected m_UploadEnable As Boolean = False
    Protected m_DataConfigRef As clsDataCfgV2_0_0
    Protected m_Value As Single
    Protected m_Setpoint As Single = 0
    Protected m_FilTM As Byte = 1
    Protected m_Name As String
    Protected m_Unit As String
    Protected m_Point As Byte = 0
    Protected m_Multiply As Single = 1
    Protected m_TotalName As String
    Protected m_TotalCtrl As Boolean = False
    Protected m_MsgHi As String
    Protected m_MsgLow As String

    Property MsgHi() As String
        Get
            MsgHi = m_MsgHi
        End Get
        Set(ByVal Value As String)
            ' Longer text is cut to its first 64 characters rather than rejected, and MsgLow uses
            ' the same limit. Callers must not assign Nothing, because Length is read before any
            ' check.
            If Value.Length > 64 Then
                m_MsgHi = Value.Substring(0, 64)
            Else
                m_MsgHi = Value
            End If
        End Set
    End Property
    Property MsgLow() As String
        Get
            MsgLow = m_MsgLow
        End Get
        Set(ByVal Value As String)
            If Value.Length > 64 Then
                m_MsgLow = Value.Substring(0, 64)
            Else
                m_MsgLow = Value
            End If
        End Set
    End Property
    Property Setpoint() As Single
        Get
            Setpoint = m_Setpoint
        End Get
        Set(ByVal Value As Single)
            ' Accepts 0 through 4294967295 inclusive. A negative value such as -1 shows the
            ' message and leaves the old setpoint in place.
            If Value >= 0 And Value <= 4294967295 Then
                m_Setpoint = Value
            Else
                MessageBox.Show("Error! Property Di.Setpoint(Set) : Value Out Of Range = " & Value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    Property Name() As String
        Get
            Name = m_Name
        End Get
        Set(ByVal Value As String)
            ' Name keeps at most 16 characters and Unit at most 12. For example, a 20-character
            ' name keeps only its first 16.
            If Value.Length > 16 Then
                m_Name = Value.Substring(0, 16)
            Else
                m_Name = Value
            End If
        End Set
    End Property
    Property Unit() As String
        Get
            Unit = m_Unit
        End Get
        Set(ByVal Value As String)
            If Value.Length > 12 Then
                m_Unit = Value.Substring(0, 12)
            Else
                m_Unit = Value
            End If
        End Set
    End Property
    Property Point() As Byte
        Get
            Point = m_Point
        End Get
        Set(ByVal Value As Byte)
            ' Point is clamped, not rejected: 7 becomes 5, and values 0 to 5 pass unchanged.
            If Value > 5 Then Value = CType(5, Byte)
            m_Point = Value
        End Set
    End Property
    Property Multiply() As Single
        Get
            Multiply = m_Multiply
        End Get
        Set(ByVal Value As Single)
            m_Multiply = Value
        End Set
    End Property
    Property TotalName() As String
        Get
            TotalName = m_TotalName
        End Get
        Set(ByVal Value As String)
            m_TotalName = Value
        End Set
    End Property
    Property TotalCtrl() As Boolean
        Get
            TotalCtrl = m_TotalCtrl
        End Get
        Set(ByVal Value As Boolean)
            m_TotalCtrl = Value
        End Set
    End Property
    Property FilTM() As Byte
        Get
            FilTM = m_FilTM
        End Get
        Set(ByVal Value As Byte)
            ' A Byte cannot exceed 255, so only 0 reaches the message branch. In that case the
            ' previous filter time, initially 1, is kept.
            If Value >= 1 And Value <= 255 Then
                m_FilTM = Value
            Else
                MessageBox.Show("Error! Property Di.FilTM : Value Out Of Range = " & Value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    Property Value() As Single
        Get
            Return m_Value
        End Get
        Set(ByVal Val As Single)
            m_Value = Val
        End Set
    End Property
    Property AlarmEnable() As Boolean
        Get
            AlarmEnable = m_AlarmEnable
        End Get
        Set(ByVal Value As Boolean)
            m_AlarmEnable = Value
        End Set
    End Property

    Property RecordEnable() As Boolean
        Get
            RecordEnable = m_RecordEnable
        End Get
        Set(ByVal Value As Boolean)
            m_RecordEnable = Value
        End Set
    End Property

    Property UploadEnable() As Boolean
        Get
            UploadEnable = m_UploadEnable
        End Get
        Set(ByVal Value As Boolean)
            m_UploadEnable = Value
        End Set
    End Property


    ''' <summary>
    ''' Overridable lets a derived class change how Type is checked. TypeStr reads through this
    ''' property, so an override also changes the text.
    ''' </summary>
    Overridable Property Type() As enmDiType
        Get
            Type = m_Type
        End Get
        Set(ByVal Value As enmDiType)
            ' Accepts the enum's underlying values 0 to 2. A number cast to enmDiType outside that
            ' range shows the message instead of being stored.
            If Value >= 0 And Value <= 2 Then
                m_Type = Value
            Else
                MessageBox.Show("Error! Property Di.Type : Set value Out Of Range = " & Value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    ReadOnly Property TypeStr() As String
        Get
            ' Underscores become spaces, each lowercase q becomes a hyphen, and leading spaces are
            ' dropped. The three current names contain none of these, so "Counter" comes out
            ' unchanged.
            Return Type.ToString.Replace("_"c, " "c).Replace("q"c, "-"c).TrimStart()
        End Get
    End Property
    ReadOnly Property Order() As Byte
        Get
            Return m_Order
        End Get
    End Property
    ReadOnly Property BaseName() As String
        Get
            Return m_BaseName
        End Get
    End Property
    ''' <summary>
    ''' BaseName becomes "Di" followed by the order, so Order 12 gives "Di12".
    ''' </summary>
    Sub New(ByVal Order As Byte, ByRef DataConfigRef As clsDataCfgV2_0_0)
        m_Order = Order
        m_BaseName = "Di" & Order.ToString
    End Sub
End Class
