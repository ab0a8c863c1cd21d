Option Explicit On
Option Strict On

''' <summary>
''' The sender's number and the text of one SMS, as Func.DeCodePDU reads them from a PDU string.
''' </summary>
Public Class clsDataPDU
    Dim m_TelNumber As String = ""
    Dim m_Message As String = ""

    Property TelNumber() As String
        Get
            TelNumber = m_TelNumber
        End Get
        Set(ByVal Value As String)
            m_TelNumber = Value
        End Set
    End Property
    Property Message() As String
        Get
            Message = m_Message
        End Get
        Set(ByVal Value As String)
            m_Message = Value
        End Set
    End Property
End Class
