''' <summary>
''' Shows the name, version and serial number read from the connected module, and offers a web link
''' and an update check. On load, and again whenever the version or serial label is clicked,
''' ReadModule sends a command through frmMain and stores the reply's fields in frmMain.dataCfg
''' before showing them. Nothing is read unless frmMain's connect button shows "Disconnect".
''' </summary>
Public Class frmAbout
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        llbWeb.Links.Add(0, 15, "www.abc.example")
    End Sub

    Private Sub llbWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbWeb.LinkClicked
        ' Mono's shell execute on Linux never hands an address to xdg-open, so there the link is
        ' given to xdg-open itself, as an http address.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            System.Diagnostics.Process.Start("xdg-open", "http://" & e.Link.LinkData.ToString)
        Else
            System.Diagnostics.Process.Start(e.Link.LinkData.ToString)
        End If

    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title follows the main form's program name, and the module is read once when the
        ' form opens.
        Me.Text = "About " & frmMain.ProgramName
        ReadModule()
        lblSerialNum.Enabled = True
        lblProductver.Enabled = True
    End Sub

    Private Sub lblProductver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProductver.Click
        ' The label stays disabled during the read, so it cannot be clicked again until the read
        ' returns. Any exception from the read is discarded, and Finally always re-enables the
        ' label.
        lblProductver.Enabled = False
        Try
            ReadModule()
        Catch ex As Exception

        Finally
            lblProductver.Enabled = True
        End Try
    End Sub

    Private Sub ReadModule()
        With frmMain
            ' The connect button reads "Disconnect" only while a connection is open; otherwise the
            ' labels keep their current text.
            If .tsbCon.Text = "Disconnect" Then
                Dim btInp As Byte() = .SendCommand(frmMain.enmPID.TxRxModule, 1, Nothing, 10000, 1, "")
                With .dataCfg
                    If btInp IsNot Nothing Then
                        ' The reply is cut into fixed fields: name at offset 0 (32 bytes), version
                        ' at 32 (8 bytes), serial at 40 (4 bytes).
                        .ModuleName = Func.ToStr(btInp, 0, 32)
                        .Version = Func.ToStr(btInp, 32, 8)
                        .SerialNumber = Func.ToStr(btInp, 40, 4)
                        lblProductver.Text = "Product Version : " & .Version
                        lblSerialNum.Text = "Serial Number : " & .SerialNumber
                    Else
                        ' With no reply, placeholder text invites a click, which retries the read.
                        lblProductver.Text = "Product Version : xxxx  (Click Here)"
                        lblSerialNum.Text = "Serial Number : xxxx  (Click Here)"
                    End If

                End With

            End If
        End With
    End Sub

    Private Sub lblSerialNum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSerialNum.Click
        ' This works the same way as the version label's click handler.
        lblSerialNum.Enabled = False
        Try
            ReadModule()
        Catch ex As Exception

        Finally
            lblSerialNum.Enabled = True
        End Try

    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim objUp As httpUpdater.Updater = Nothing
        Dim bStatus As Boolean = False
        Try
            ' Failures in either creating the updater or running it are shown in a message box,
            ' and the handler then stops.
            objUp = New httpUpdater.Updater

        Catch ex As Exception
            Dim msg As String = ex.Message
            MessageBox.Show(msg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End Try
        Try
            bStatus = objUp.Run

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        If bStatus = True Then
        End If
    End Sub

End Class
