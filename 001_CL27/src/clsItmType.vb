' Represents one named item with a fixed order and a switchable enable flag. clsReg builds these
' items and sets Enable from bit masks.
Option Explicit On
Option Strict On

Public Class clsItmType
    Protected m_Order As Byte
    Protected m_Enable As Boolean = False
    Protected m_BaseName As String = ""
    ReadOnly Property BaseName() As String
        Get
            BaseName = m_BaseName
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
    ''' <summary>
    ''' Encodes the flag as a number: 1 when enabled and 2 when disabled, never 0.
    ''' </summary>
    ReadOnly Property Status() As Integer
        Get
            If m_Enable = True Then
                Status = 1
            Else
                Status = 2
            End If
        End Get
    End Property
    ReadOnly Property Order() As Byte
        Get
            Order = m_Order
        End Get
    End Property
    Public Sub New(ByVal Order As Byte, ByVal BaseName As String)
        m_Order = Order
        m_BaseName = BaseName
    End Sub
End Class
