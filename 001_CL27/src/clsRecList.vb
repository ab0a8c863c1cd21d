' Describes one weekly time window by its start and stop day, its start and stop time, and an
' enable flag. The constructor fixes the start day from the order. Only StopDay checks its input,
' which keeps a window within its own day or running into the next day.
Option Explicit On
Option Strict On

Public Class clsRecList

    Enum enmDay As Byte
        Sunday = 0
        Monday = 1
        Tuesday = 2
        Wednesday = 3
        Thursday = 4
        Friday = 5
        Saturday = 6
    End Enum

    Dim m_Order As Byte
    Dim m_BaseName As String
    Dim m_Enable As Boolean
    Dim m_StartDay As enmDay
    Dim m_StopDay As enmDay
    Dim m_StartTime As DateTime
    Dim m_StopTime As DateTime

    ''' <summary>
    ''' Order 1 to 7 is the window that starts on Sunday to Saturday; it stops on the same day
    ''' until StopDay is set.
    ''' </summary>
    Sub New(ByVal Order As Byte)
        m_Order = Order
        m_BaseName = "R" & Order.ToString
        ' Order 1 gives Sunday (0) and Order 7 gives Saturday (6). StopDay starts equal to
        ' StartDay, so a new window stays within one day.
        m_StartDay = CType(Order - 1, enmDay)
        m_StopDay = m_StartDay
    End Sub
    ReadOnly Property Order() As Byte
        Get
            Order = m_Order
        End Get
    End Property
    ReadOnly Property BaseName() As String
        Get
            Return m_BaseName
        End Get
    End Property
    Property Enable() As Boolean
        Get
            Enable = m_Enable
        End Get
        Set(ByVal Value As Boolean)
            m_Enable = Value
        End Set
    End Property
    Property StartTime() As DateTime
        Get
            Return m_StartTime
        End Get
        Set(ByVal Value As DateTime)
            m_StartTime = Value
        End Set
    End Property
    Property StopTime() As DateTime
        Get
            Return m_StopTime
        End Get
        Set(ByVal Value As DateTime)
            m_StopTime = Value
        End Set
    End Property
    ReadOnly Property StartDay() As enmDay
        Get
            StartDay = m_StartDay
        End Get
    End Property
    Property StopDay() As enmDay
        Get
            StopDay = m_StopDay
        End Get
        Set(ByVal Value As enmDay)
            ' Saturday's window (Order 7) wraps to Sunday, because enmDay has no value 7.
            If Order = 7 Then
                If Value = StartDay Or Value = enmDay.Sunday Then
                    m_StopDay = Value
                Else
                    MessageBox.Show("Error! Property StopDay : out of range.", "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            ElseIf Order >= 1 And Order <= 6 Then
                ' For example, Order 3 starts on Tuesday (2), so only Tuesday or Wednesday (3) is
                ' stored. For orders outside 1 to 7 the setter stores nothing and shows no
                ' message.
                If Value = StartDay Or Value = StartDay + 1 Then
                    m_StopDay = Value
                Else
                    MessageBox.Show("Error! Property StopDay : out of range.", "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End Set
    End Property
End Class
