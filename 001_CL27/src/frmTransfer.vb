''' <summary>
''' Modeless progress window of a module transfer. The caller steps pgbStatus once per block and
''' reads btnCancel.Text, which a click sets to "Aborting".
''' </summary>
Public Class frmTransfer

    Public Sub New(ByVal mode As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = mode & " - " & frmMain.ProgramName
        lblStatus.Text = mode & " module, please wait..."
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        btnCancel.Text = "Aborting"
        btnCancel.Enabled = False
    End Sub
End Class
