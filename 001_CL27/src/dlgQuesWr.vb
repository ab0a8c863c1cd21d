''' <summary>
''' Yes/no question dialog. OK and Cancel set DialogResult before closing, so a caller using
''' ShowDialog gets the choice back. On load it puts the main form's program name in the title and
''' shows fixed prompt text.
''' </summary>
Public Class dlgQuesWr

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgQuesWr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Question - " & frmMain.ProgramName
        lblMsg.Text = "What do you want to do?"
    End Sub
End Class
