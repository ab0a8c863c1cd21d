' Keeps three parallel lists of the same eight items (Ai1 to Ai4, Ct1, Ct2, St1 and St2), one list
' each for input, upload and record settings. Each list holds its own clsItmType objects, so
' enabling an item in one list leaves the same-named item in the other lists untouched. The
' write-only mask properties set every item's Enable at once. Callers read the results back
' through the Collection accessors.
Option Strict On
Option Explicit On

Public Class clsReg
    '--------------------Input List---------------
    Dim m_Inputs As New Collection
    ReadOnly Property Inputs() As Collection
        Get
            Inputs = m_Inputs
        End Get
    End Property
    ''' <summary>
    ''' Index is 1-based as in any Collection, so Inputs(1) is Ai1. A key lookup uses the item name,
    ''' for example Inputs("Ct1"), and an unknown key throws.
    ''' </summary>
    ReadOnly Property Inputs(ByVal Index As Integer) As clsItmType
        Get
            Inputs = DirectCast(m_Inputs.Item(Index), clsItmType)
        End Get
    End Property
    ReadOnly Property Inputs(ByVal Key As String) As clsItmType
        Get
            Inputs = DirectCast(m_Inputs.Item(Key), clsItmType)
        End Get
    End Property

    '---------------------Upload List----------------------------------------
    Dim m_Uploads As New Collection
    ReadOnly Property Uploads() As Collection
        Get
            Uploads = m_Uploads
        End Get
    End Property
    ReadOnly Property Uploads(ByVal Index As Integer) As clsItmType
        Get
            Uploads = DirectCast(m_Uploads.Item(Index), clsItmType)
        End Get
    End Property
    ReadOnly Property Uploads(ByVal Key As String) As clsItmType
        Get
            Uploads = DirectCast(m_Uploads.Item(Key), clsItmType)
        End Get
    End Property

    Dim m_Records As New Collection
    ReadOnly Property Records() As Collection
        Get
            Records = m_Records
        End Get
    End Property
    ReadOnly Property Records(ByVal Index As Integer) As clsItmType
        Get
            Records = DirectCast(m_Records.Item(Index), clsItmType)
        End Get
    End Property
    ReadOnly Property Records(ByVal Key As String) As clsItmType
        Get
            Records = DirectCast(m_Records.Item(Key), clsItmType)
        End Get
    End Property
    ''' <summary>
    ''' Each Order must match the bit position the mask setters use, where Order n reads bit n - 1.
    ''' Each key must also be unique within its Collection, or Add throws.
    ''' </summary>
    Public Sub New()
        'Input
        With m_Inputs
            .Add(New clsItmType(1, "Ai1"), "Ai1")
            .Add(New clsItmType(2, "Ai2"), "Ai2")
            .Add(New clsItmType(3, "Ai3"), "Ai3")
            .Add(New clsItmType(4, "Ai4"), "Ai4")
            .Add(New clsItmType(5, "Ct1"), "Ct1")
            .Add(New clsItmType(6, "Ct2"), "Ct2")
            .Add(New clsItmType(7, "St1"), "St1")
            .Add(New clsItmType(8, "St2"), "St2")
        End With
        'Upload
        With m_Uploads
            .Add(New clsItmType(1, "Ai1"), "Ai1")
            .Add(New clsItmType(2, "Ai2"), "Ai2")
            .Add(New clsItmType(3, "Ai3"), "Ai3")
            .Add(New clsItmType(4, "Ai4"), "Ai4")
            .Add(New clsItmType(5, "Ct1"), "Ct1")
            .Add(New clsItmType(6, "Ct2"), "Ct2")
            .Add(New clsItmType(7, "St1"), "St1")
            .Add(New clsItmType(8, "St2"), "St2")
        End With
        'Record
        With m_Records
            .Add(New clsItmType(1, "Ai1"), "Ai1")
            .Add(New clsItmType(2, "Ai2"), "Ai2")
            .Add(New clsItmType(3, "Ai3"), "Ai3")
            .Add(New clsItmType(4, "Ai4"), "Ai4")
            .Add(New clsItmType(5, "Ct1"), "Ct1")
            .Add(New clsItmType(6, "Ct2"), "Ct2")
            .Add(New clsItmType(7, "St1"), "St1")
            .Add(New clsItmType(8, "St2"), "St2")
        End With
    End Sub

    WriteOnly Property InputEnable() As UInt32
        Set(ByVal Value As UInt32)
            Dim tmpVal As Int64
            For Each v As clsItmType In m_Inputs
                ' 2 ^ n yields a Double, so the mask bit is built as an Int64 and then compared
                ' back against the Double. The values are exact for these small powers.
                tmpVal = CType(Value, Int64) And CType(2 ^ (v.Order - 1), Int64)
                ' For example, Value 5 is binary 101, which enables Ai1 and Ai3 and disables the
                ' other six. Bits 8 and up have no item and are ignored.
                If tmpVal = 2 ^ (v.Order - 1) Then
                    v.Enable = True
                Else
                    v.Enable = False
                End If
            Next
        End Set
    End Property
    ''' <summary>
    ''' Uses the same bit layout as InputEnable, applied to the upload list. Every item is
    ''' overwritten, so a cleared bit disables an item that was enabled before.
    ''' </summary>
    WriteOnly Property UploadEnable() As UInt32
        Set(ByVal Value As UInt32)
            Dim tmpVal As Int64
            For Each v As clsItmType In m_Uploads
                tmpVal = CType(Value, Int64) And CType(2 ^ (v.Order - 1), Int64)
                If tmpVal = 2 ^ (v.Order - 1) Then
                    v.Enable = True
                Else
                    v.Enable = False
                End If
            Next
        End Set
    End Property
    WriteOnly Property RecordEnable() As UInt32
        Set(ByVal Value As UInt32)
            Dim tmpVal As Int64
            For Each v As clsItmType In m_Records
                tmpVal = CType(Value, Int64) And CType(2 ^ (v.Order - 1), Int64)
                If tmpVal = 2 ^ (v.Order - 1) Then
                    v.Enable = True
                Else
                    v.Enable = False
                End If
            Next
        End Set
    End Property
End Class
