''' <summary>
''' Reads two running totals from the device through frmMain.SendCommandREG and shows them, and can
''' write edited totals back. Which totals are editable follows the recording and counter options
''' chosen on frmMain. Both handlers disable their button and show a wait cursor until the exchange
''' ends.
''' </summary>
Public Class frmPreset
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The ReadOnly flags set here also decide which totals btnWrite_Click writes, so a total is
    ''' only written when its input records in counter mode.
    ''' </summary>
    Private Sub frmPreset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If frmMain.chkDi1Rec.Checked AndAlso frmMain.radDi1Counter.Checked Then
            txtTotal1.ReadOnly = False
        Else
            txtTotal1.ReadOnly = True
        End If
        If frmMain.chkDi2Rec.Checked AndAlso frmMain.radDi2Counter.Checked Then
            txtTotal2.ReadOnly = False
        Else
            txtTotal2.ReadOnly = True
        End If
        ' Calling the handler directly fills both fields as soon as the form opens.
        btnRead_Click(sender, e)
        btnRead.Select()
        btnRead.Focus()
    End Sub

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim formats As String() = New String() {"F0", "F1", "F2", "F3"}
        btnRead.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Dim tmpText As String
        Dim tmpValue As UInteger
        Try
            tmpText = frmMain.SendCommandREG("R", "01280004", 1, -1)
            ' An empty reply keeps the earlier tmpValue, so total 1 shows zero and total 2 shows
            ' zero as well.
            If tmpText <> "" Then tmpValue = clsFunc.HexSubUInt(tmpText, 0, 4)
            txtTotal1.Text = tmpValue.ToString(formats(0))
            ' Reset so that an empty second reply shows zero rather than total 1's value.
            tmpValue = 0
            tmpText = frmMain.SendCommandREG("R", "012C0004", 1, -1)
            If tmpText <> "" Then tmpValue = clsFunc.HexSubUInt(tmpText, 0, 4)
            txtTotal2.Text = tmpValue.ToString(formats(0))
        Catch
        End Try

        Me.Cursor = Cursors.Default
        btnRead.Enabled = True
        btnRead.Select()
        btnRead.Focus()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim ans As Integer = MsgBox("Are you sure to preset these values?", MsgBoxStyle.YesNo)
        If ans = MsgBoxResult.No Then Exit Sub
        ' The cast needs a Button sender, which holds because the handler is wired only to
        ' btnWrite.
        Dim btnButton As Button = DirectCast(sender, Button)
        btnButton.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Dim nvalue As UInteger
        Dim texts As String
        Dim tmpText As String
        If txtTotal1.ReadOnly = False Then
            If TryToUInt(txtTotal1.Text, nvalue) Then
                texts = clsFunc.UIntToHex(nvalue, 8)
                tmpText = frmMain.SendCommandREG("W", "81280004" & texts, 1, -1)
                ' A reply without "OK" gives no message at all.
                If tmpText.Contains("OK") Then frmMain.ShowTssl("Write Succeed.")
            Else
                ' A bad total 1 stops here, before total 2 is tried.
                MsgBox("Some characters in field of Total Input 1 are not number.")
                Me.Cursor = Cursors.Default
                btnButton.Enabled = True
                btnButton.Select()
                btnButton.Focus()
                Exit Sub
            End If
        End If
        If txtTotal2.ReadOnly = False Then
            If TryToUInt(txtTotal2.Text, nvalue) Then
                texts = clsFunc.UIntToHex(nvalue, 8)
                tmpText = frmMain.SendCommandREG("W", "812C0004" & texts, 1, -1)
                If tmpText.Contains("OK") Then frmMain.ShowTssl("Write Succeed.")
            Else
                ' By this point total 1 may already have been written.
                MsgBox("Some characters in field of Total Input 2 are not number.")
            End If
        End If

        Me.Cursor = Cursors.Default
        btnButton.Enabled = True
        btnButton.Select()
        btnButton.Focus()
    End Sub

    ''' <summary>
    ''' IsNumeric also passes decimals and signs; CUInt rounds "12.5" to 12, and "-1" raises
    ''' OverflowException, giving False.
    ''' </summary>
    Private Function TryToUInt(ByVal s As String, ByRef v As UInteger) As Boolean
        If Not IsNumeric(s) Then Return False
        Try
            v = CUInt(s)
            Return True
        Catch ex As OverflowException
            Return False
        End Try
    End Function

End Class
