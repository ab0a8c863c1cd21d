''' <summary>
''' Lets the user pick one of several connected modules. ReadPort fills colUsbAvailable with the
''' instance names under clsDataCfgV2_0_0.UsbKey; OK gives the chosen one's PortName.
''' </summary>
Public Class frmSelectUSB
    Public colUsbAvailable As New Collection
    Public portName As String = ""

    Private Sub frmSelectUSB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Select Module - " & frmMain.ProgramName
        lstUsb.Items.Clear()
        For Each itm As String In colUsbAvailable
            lstUsb.Items.Add(itm)
        Next
        ' Preselecting the first entry lets OK work without a click; with an empty list nothing is
        ' selected, so OK returns at once and the dialog can only be cancelled.
        If lstUsb.Items.Count > 0 Then lstUsb.SelectedIndex = 0
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If lstUsb.SelectedItem Is Nothing Then Exit Sub
        ' The port name comes from the selected instance's "Device Parameters" subkey under
        ' UsbKey, value PortName.
        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(clsDataCfgV2_0_0.UsbKey)
        key = key.OpenSubKey(lstUsb.SelectedItem.ToString).OpenSubKey("Device Parameters")
        portName = key.GetValue("PortName").ToString()
        ' On Cancel portName keeps its empty default, so only an OK result carries a port.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
