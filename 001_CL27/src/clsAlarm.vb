' Holds one analog input's alarm settings: an arm type choosing the high or low limit, two
' setpoints clamped to a scale range, and two hysteresis widths. Each width can be read or written
' as a raw width (Direct) or as the absolute level where the alarm releases (Device). Call
' UpdateMinMaxRangeScale before any setpoint or hysteresis. Until then both range bounds are 0, so
' every setpoint clamps to 0 and every Direct width clamps to 0. A rejected or clamped value pops
' a message box. GetV1 and GetV2 give the setpoint and release level for the current arm type.
Option Strict On
Option Explicit On

Public Class clsAlarm

#Region " Public Members "

    Public Enum enmArmType As Byte
        [Low]
        High
    End Enum

    Public Enum enmHysMode As Byte
        [Direct] 'VH = VSp-H  or  VL = VSp+L
        [Device] 'H = VSp-VSp-H  or  L = VSp+L-VSp 
    End Enum

#End Region


#Region " Protected Members "

    'Err Msg Title
    Protected strErrTitle As String = "Error!  Obj " & Me.ToString & " - " & _
                                      frmMain.ProgramName

    Protected m_AlarmEnable As Boolean = False
    Protected m_OnRelayAlarm As Boolean = False
    Protected m_ArmType As enmArmType = enmArmType.Low
    Protected m_BaseName As String = "Ai"
    Protected m_FilTM As Byte = 1
    Protected m_SetpointHi As Single = 0.0!
    Protected m_SetpointLow As Single = 0.0!
    ''' <summary>
    ''' Stored as widths, not absolute levels. Both setters keep them between 0 and
    ''' m_MaxRangeHyster, whichever mode is used.
    ''' </summary>
    Protected m_HysterHi As Single = 0.0!
    Protected m_HysterLow As Single = 0.0!
    ''' <summary>
    ''' Bounds for both setpoints. They are set only by UpdateMinMaxRangeScale, which keeps max
    ''' &gt;= min; m_MaxRangeHyster is their difference.
    ''' </summary>
    Private m_MaxRangeScale As Single = 0.0!
    Private m_MinRangeScale As Single = 0.0!
    Private m_MaxRangeHyster As Single = 0.0!

    'Alarm Messages
    Protected m_MsgArm As String
    Protected m_MsgNor As String

#End Region


#Region " Public Properties "

    Public Property MsgArm() As String
        Get
            Return m_MsgArm
        End Get
        Set(ByVal Value As String)
            'Shorten String if too long
            If (Value.Length > 64) Then
                m_MsgArm = (Value.Substring(0, 64))
            Else
                m_MsgArm = Value
            End If
        End Set
    End Property

    Public Property MsgNor() As String
        Get
            Return m_MsgNor
        End Get
        Set(ByVal Value As String)
            'Shorten String if too long
            If (Value.Length > 64) Then
                m_MsgNor = (Value.Substring(0, 64))
            Else
                m_MsgNor = Value
            End If
        End Set
    End Property

    Public Property ArmType() As enmArmType
        Get
            Return m_ArmType
        End Get
        Set(ByVal Value As enmArmType)
            ' A value outside 0 to 2 shows a message and keeps the previous arm type.
            If Value >= 0 And Value <= 2 Then
                m_ArmType = Value
            Else
                MessageBox.Show("Error! Property " & m_BaseName & _
                    ".ArmType(Set) : Value Out Of Range = " & _
                    Value.ToString, _
                    strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property



    Public Property AlarmEnable() As Boolean
        Get
            Return m_AlarmEnable
        End Get
        Set(ByVal Value As Boolean)
            m_AlarmEnable = Value
        End Set
    End Property

    Public ReadOnly Property BaseName() As String
        Get
            Return m_BaseName
        End Get
    End Property

    Public Property OnRelayAlarm() As Boolean
        Get
            Return m_OnRelayAlarm
        End Get
        Set(ByVal Value As Boolean)
            m_OnRelayAlarm = Value
        End Set
    End Property

    Public Property FilTM() As Byte
        Get
            Return m_FilTM
        End Get
        Set(ByVal Value As Byte)
            ' Only 0 can fail this test for a Byte; it shows a message and keeps the previous
            ' value.
            If Value >= 1 And Value <= 255 Then
                m_FilTM = Value
            Else
                MessageBox.Show("Error! Property " & m_BaseName & _
                    ".FilTM : Value Out Of Range = " & Value.ToString, _
                    strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property


    Public Property SetpointHi() As Single
        Get
            Return m_SetpointHi
        End Get
        Set(ByVal Value As Single)
            ' Out-of-range input is clamped to the nearest bound, not rejected, so the field still
            ' changes. With range 0..100, setting 120 stores 100 and shows a message. The stored
            ' hysteresis width is kept, so a Device reading moves with the setpoint.
            If Value > m_MaxRangeScale Then
                m_SetpointHi = m_MaxRangeScale
                MessageBox.Show("Error! Property " & m_BaseName & _
                    ".SetpointHi(Set) : Value Out Of Range = " & _
                    Value.ToString, _
                    strErrTitle, MessageBoxButtons.OK)
            ElseIf Value < m_MinRangeScale Then
                m_SetpointHi = m_MinRangeScale
                MessageBox.Show("Error! Property " & m_BaseName & _
                    ".SetpointHi(Set) : Value Out Of Range = " & _
                    Value.ToString, _
                    strErrTitle, MessageBoxButtons.OK)
            Else
                m_SetpointHi = Value
            End If
        End Set
    End Property

    Public Property SetpointLow() As Single
        Get
            Return m_SetpointLow
        End Get
        Set(ByVal Value As Single)
            ' Clamped in the same way as SetpointHi and checked separately from it. Nothing here
            ' makes SetpointLow stay below SetpointHi.
            If Value > m_MaxRangeScale Then
                m_SetpointLow = m_MaxRangeScale
                MessageBox.Show("Error! Property " & m_BaseName & _
                    ".SetpointLow(Set) : Value Out Of Range = " & _
                    Value.ToString, _
                    strErrTitle, MessageBoxButtons.OK)
            ElseIf Value < m_MinRangeScale Then
                m_SetpointLow = m_MinRangeScale
                MessageBox.Show("Error! Property " & m_BaseName & _
                    ".SetpointLow(Set) : Value Out Of Range = " & _
                    Value.ToString, _
                    strErrTitle, MessageBoxButtons.OK)
            Else
                m_SetpointLow = Value
            End If
        End Set
    End Property

    Public ReadOnly Property GetV1() As Single
        Get
            ' High gives SetpointHi and Low gives SetpointLow. Any other stored value matches no
            ' case and returns the Single default, 0.
            Select Case m_ArmType
                Case enmArmType.High
                    Return (Me.SetpointHi)
                Case enmArmType.Low
                    Return (Me.SetpointLow)
            End Select
        End Get
    End Property


    Public ReadOnly Property GetV2() As Single
        Get
            ' Returns the release level in Device form for the active limit, so it pairs with
            ' GetV1.
            Select Case m_ArmType
                Case enmArmType.High
                    Return (Me.HysterHi(enmHysMode.Device))
                Case enmArmType.Low
                    Return (Me.HysterLow(enmHysMode.Device))
            End Select
        End Get
    End Property

    ''' <summary>
    ''' The default indexer always goes to HysterHi; HysterLow can only be reached through its own
    ''' property.
    ''' </summary>
    Default Public Property Item(ByVal HysMode As enmHysMode) As Single
        Get
            Return HysterHi(HysMode)
        End Get
        Set(ByVal value As Single)
            HysterHi(HysMode) = value
        End Set
    End Property

    Public Property HysterHi(Optional ByVal HysMode As enmHysMode = enmHysMode.Direct) As Single
        Get
            ' Device turns the width into a level below the setpoint: SetpointHi 80 with width 5
            ' gives 75.
            Select Case HysMode
                Case enmHysMode.Direct
                    Return m_HysterHi
                Case enmHysMode.Device
                    Return m_SetpointHi - m_HysterHi
            End Select
        End Get
        Set(ByVal Value As Single)
            Select Case HysMode
                Case enmHysMode.Direct
                    ' Direct writes are clamped to 0..m_MaxRangeHyster, with a message on each
                    ' clamp.
                    If Value > m_MaxRangeHyster Then
                        m_HysterHi = m_MaxRangeHyster
                        MessageBox.Show("Error! Property " & m_BaseName & _
                            ".HysterHi(Direct) : Value Out Of Range = " & _
                            Value.ToString, _
                            strErrTitle, MessageBoxButtons.OK)
                    ElseIf Value < 0 Then
                        m_HysterHi = 0
                        MessageBox.Show("Error! Property " & m_BaseName & _
                            ".HysterHi(Direct) : Value Out Of Range = " & _
                            Value.ToString, _
                            strErrTitle, MessageBoxButtons.OK)
                    Else
                        m_HysterHi = Value
                    End If

                Case enmHysMode.Device
                    ' A release level above the setpoint sets the width to 0, and one more than
                    ' the full span below it sets the width to the span. Otherwise width =
                    ' setpoint - level. With SetpointHi 80 and span 100, writing 70 stores 10, and
                    ' writing -30 stores 100.
                    If Value > m_SetpointHi Then
                        m_HysterHi = 0
                        MessageBox.Show("Error! Property " & m_BaseName & _
                            ".HysterHi(Device) : Value Out Of Range = " & _
                            Value.ToString, _
                            strErrTitle, MessageBoxButtons.OK)
                    Else
                        If Value < (m_SetpointHi - m_MaxRangeHyster) Then
                            m_HysterHi = m_MaxRangeHyster
                            MessageBox.Show("Error! Property " & _
                                m_BaseName & _
                                ".HysterHi(Device) : Value Out Of Range = " & _
                                Value.ToString, _
                                strErrTitle, MessageBoxButtons.OK)
                        Else
                            m_HysterHi = (m_SetpointHi - Value)
                        End If
                    End If
            End Select
        End Set
    End Property


    Public Property HysterLow(Optional ByVal HysMode As enmHysMode = enmHysMode.Direct) As Single
        Get
            ' Device turns the width into a level above the low setpoint: SetpointLow 20 with
            ' width 5 gives 25.
            Select Case HysMode
                Case enmHysMode.Direct
                    Return m_HysterLow
                Case enmHysMode.Device
                    Return (m_SetpointLow + m_HysterLow)
            End Select
        End Get
        Set(ByVal Value As Single)
            Select Case HysMode
                Case enmHysMode.Direct
                    If Value > m_MaxRangeHyster Then
                        m_HysterLow = m_MaxRangeHyster
                        MessageBox.Show("Error! Property " & m_BaseName & _
                            ".HysterLow(Direct) : Value Out Of Range = " & _
                            Value.ToString, _
                            strErrTitle, MessageBoxButtons.OK)
                    ElseIf Value < 0 Then
                        m_HysterLow = 0
                        MessageBox.Show("Error! Property " & m_BaseName & _
                            ".HysterLow(Direct) : Value Out Of Range = " & _
                            Value.ToString, _
                            strErrTitle, MessageBoxButtons.OK)
                    Else
                        m_HysterLow = Value
                    End If

                Case enmHysMode.Device
                    ' Mirrors HysterHi for the low side. A level below SetpointLow gives width 0,
                    ' a level above SetpointLow + span gives the span, and otherwise width = level
                    ' - setpoint. With SetpointLow 20, writing 30 stores 10.
                    If Value < m_SetpointLow Then
                        m_HysterLow = 0
                        MessageBox.Show("Error! Property " & m_BaseName & _
                            ".HysterLow(Device) : Value Out Of Range = " & _
                            Value.ToString, _
                            strErrTitle, MessageBoxButtons.OK)
                    Else
                        If Value > (m_SetpointLow + m_MaxRangeHyster) Then
                            m_HysterLow = m_MaxRangeHyster
                            MessageBox.Show("Error! Property " & m_BaseName & _
                                ".HysterLow(Device) : Value Out Of Range = " & _
                                Value.ToString, _
                                strErrTitle, MessageBoxButtons.OK)
                        Else
                            m_HysterLow = (Value - m_SetpointLow)
                        End If
                    End If
            End Select
        End Set
    End Property

#End Region

#Region " Constructor "

    ''' <summary>
    ''' Only Order is used here, so Order 3 gives BaseName "Ai3". The name appears in every error
    ''' message from this object.
    ''' </summary>
    Public Sub New(ByVal Order As Byte, ByRef DataConfigRef As clsAi)
        'Order starts at 1
        m_BaseName = "Ai" & Order.ToString
    End Sub

#End Region

#Region " Private Methods "

    'Max Value hyst
    Public Sub UpdateMinMaxRangeScale(ByVal max As Single, ByVal min As Single)
        ' Argument order does not matter: (0, 100) and (100, 0) both give min 0 and max 100. Equal
        ' arguments give a span of 0, which then forces every Direct hysteresis write to 0.
        If max > min Then
            m_MaxRangeScale = max
            m_MinRangeScale = min
        Else
            m_MaxRangeScale = min
            m_MinRangeScale = max
        End If
        ' Setpoints and widths that are already stored are not checked again against the new
        ' range. Only later writes are clamped to it.
        Me.UpdateMaxRangeHyster()
    End Sub
    Private Sub UpdateMaxRangeHyster()
        ' The largest hysteresis width allowed is the full scale span.
        m_MaxRangeHyster = (m_MaxRangeScale - m_MinRangeScale)
    End Sub


#End Region

End Class
