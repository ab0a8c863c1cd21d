' Models one day of a schedule. The constructor turns a day number into a display name and fills a
' collection with sixteen time lists, which callers reach through the three TimeLists overloads.
' Only Enable can be changed after construction.
Option Explicit On
Option Strict On

Public Class clsDayList
    Dim m_Enable As Boolean = False
    Property Enable() As Boolean
        Get
            Enable = m_Enable
        End Get
        Set(ByVal Value As Boolean)
            m_Enable = Value
        End Set
    End Property
    '----------------Time List--------------------------------------
    Dim m_TimeLists As New Collection                                  'Time list collection
    ReadOnly Property TimeLists() As Collection
        Get
            TimeLists = m_TimeLists
        End Get
    End Property
    ''' <summary>
    ''' Collection positions start at 1, so Index 1 is the first time list added, the one built with
    ''' 1. An index outside 1 to 16 makes Collection.Item throw.
    ''' </summary>
    ReadOnly Property TimeLists(ByVal Index As Integer) As clsTimeList  'Time list index 
        Get
            TimeLists = DirectCast(m_TimeLists.Item(Index), clsTimeList)
        End Get
    End Property
    ReadOnly Property TimeLists(ByVal Key As String) As clsTimeList 'Time list string
        Get
            TimeLists = DirectCast(m_TimeLists.Item(Key), clsTimeList)
        End Get
    End Property

    '----------------Day List -------------------------------------------------
    Dim m_Order As Byte
    Dim m_BaseName As String = "DayList"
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
        ' Days run Monday = 1 to Sunday = 7, unlike clsRecList.enmDay where Sunday is 0. Any other
        ' value keeps the default prefix, so Order 0 gives "DayList0".
        Select Case Order
            Case 1
                m_BaseName = "Monday"
            Case 2
                m_BaseName = "Tuesday"
            Case 3
                m_BaseName = "Wednesday"
            Case 4
                m_BaseName = "Thursday"
            Case 5
                m_BaseName = "Friday"
            Case 6
                m_BaseName = "Saturday"
            Case 7
                m_BaseName = "Sunday"
            Case Else
                m_BaseName = m_BaseName & Order.ToString
        End Select
        'Add all timelist for a daylist
        For i As Byte = 1 To 16
            Dim T As New clsTimeList(i)
            ' Each list is keyed by its own BaseName, so a repeated name would make Collection.Add
            ' throw.
            m_TimeLists.Add(T, T.BaseName)
        Next
    End Sub
End Class
