''' <summary>
''' Checks the text typed into txtPass against the stored gPassword when the OK button is clicked,
''' and keeps the result in gMatch for callers to read through the match property. Focus starts on
''' the OK button.
''' </summary>
Public Class frmPassword
    Dim gPassword As String = "00000000"
    Dim gMatch As Boolean = False
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Property match() As Boolean
        Get
            Return gMatch
        End Get
        Set(ByVal value As Boolean)
            gMatch = value
        End Set
    End Property

    Private Sub btnPassOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPassOk.Click
        Dim strTmp As String = txtPass.Text
        ' Any other text, including empty input, sets the flag back to False, so a later wrong
        ' attempt undoes an earlier match.
        If strTmp = gPassword Then
            gMatch = True
        Else
            gMatch = False
        End If
    End Sub

    Private Sub frmPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        btnPassOk.Select()
        btnPassOk.Focus()
    End Sub
End Class
