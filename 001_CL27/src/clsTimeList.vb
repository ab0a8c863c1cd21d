Option Explicit On
Option Strict On

''' <summary>
''' One time slot in a day list. It stays disabled, with Time at DateTime.MinValue, until set.
''' </summary>
Public Class clsTimeList
    ''' <summary>
    ''' Holds one numbered time slot's on/off flag and time, and names the slot from its order so a
    ''' day list can look it up by key.
    ''' </summary>
    Dim m_Enable As Boolean = False
    Dim m_Time As DateTime

    Dim m_Order As Byte
    Dim m_BaseName As String

    ReadOnly Property Order() As Byte
        Get
            Order = m_Order
        End Get
    End Property
    ReadOnly Property BaseName() As String
        Get
            BaseName = m_BaseName
        End Get
    End Property
    Sub New(ByVal Order As Byte)
        m_Order = Order
        ' Order 3 gives "T3"; clsDayList adds each slot under this name as its Collection key, so
        ' orders must differ within one day list, or Add throws.
        m_BaseName = "T" & Order.ToString
    End Sub
    Property Enable() As Boolean
        Get
            Enable = m_Enable
        End Get
        Set(ByVal Value As Boolean)
            m_Enable = Value
        End Set
    End Property
    Property Time() As DateTime
        Get
            Time = m_Time
        End Get
        Set(ByVal Value As DateTime)
            m_Time = Value
        End Set
    End Property
End Class
