Imports System.Windows.Forms

Public Class frmAdvSet
    ''' <summary>
    ''' Holds 1 or 0 for the message checkbox. Load reads it to set the checkbox and OK writes it
    ''' back, so a caller can set the property before showing the form and read it afterwards.
    ''' </summary>
    Private m_getmsg As Byte = 0
    Public Property GetMessageEnable() As Byte
        Get
            Return m_getmsg
        End Get
        Set(ByVal value As Byte)
            m_getmsg = value
        End Set
    End Property
    ''' <summary>
    ''' Cancel leaves m_getmsg untouched, so only OK changes the value the caller reads back.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If msgchk.Checked = True Then
            m_getmsg = 1
        Else
            m_getmsg = 0
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles only typed keys. Key code 35 ('#') is rewritten and every other key passes through
    ''' unchanged.
    ''' </summary>
    Private Sub txtSrvFileLog_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSrvFileLog.KeyPress
        Dim myChar As Integer = Asc(e.KeyChar)
        Select Case myChar
            Case 35 '#
                e.KeyChar = ""
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Catches pasted text that KeyPress never sees. For example, " a#b " is trimmed to "a#b", and
    ''' because it contains '#', the whole box is cleared rather than just that character.
    ''' </summary>
    Private Sub txtSrvFileLog_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSrvFileLog.Leave
        Dim txtBox As System.Windows.Forms.TextBox
        Dim myChar As Char
        Dim asciiChar As Integer
        txtBox = CType(sender, System.Windows.Forms.TextBox)
        txtBox.Text = txtBox.Text.Trim()
        For Each myChar In txtBox.Text.ToCharArray()
            asciiChar = Asc(myChar)
            Select Case asciiChar
                Case 35 '#
                    txtBox.Text = ""
                    Return  '充說1字元異常ascii, 立即停止檢查剩下的字串, 並跳出.
                Case Else
            End Select
        Next
    End Sub
    Private Sub frmAdvSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Advance Setting" + " - " + frmMain.ProgramName
        ' Any nonzero value counts as checked, not only 1.
        If m_getmsg > 0 Then
            msgchk.Checked = True
        Else
            msgchk.Checked = False
        End If
    End Sub
End Class
