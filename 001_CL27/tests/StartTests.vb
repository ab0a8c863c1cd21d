Imports System.Windows.Forms
Imports Xunit
Imports CL27

''' <summary>
''' The program starts to its main window, and every dialog it opens can be built.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindowStartsWithTabsAndToolbarAsTheCodeSetsIt()
        Ui.Run(Sub()
                   Dim frm As frmMain = App.Start()
                   Try
                       ' The Record, Appointment and Alarm tabs hold the controls Part 3 lays out.
                       Dim tbcMain As TabControl = Ctl(Of TabControl)(frm, "tbcMain")
                       Assert.Contains(Ctl(Of TabPage)(frm, "tbpAlarm"), tbcMain.TabPages.Cast(Of TabPage)())
                       Assert.Equal(6, Ctl(Of TabControl)(frm, "tbcAlarm").TabPages.Count)
                       Assert.Equal(16, Ctl(Of DataGridView)(frm, "dgvRecps").RowCount)
                       Assert.Equal(24, Ctl(Of CheckedListBox)(frm, "clbRecApp").Items.Count)
                       Assert.Equal(2, Ctl(Of ComboBox)(frm, "cmbSpCH7").Items.Count)
                       ' Disconnected: Connect and the file buttons work, the module buttons wait.
                       Assert.Equal("Connect", Ctl(Of ToolStripButton)(frm, "tsbCon").Text)
                       Assert.True(Ctl(Of ToolStripButton)(frm, "tsbOpen").Enabled)
                       For Each name As String In {"tsbWrite", "tsbRead", "tsbReboot", "tsbRTC", "tsbChkMdm"}
                           Assert.False(Ctl(Of ToolStripButton)(frm, name).Enabled, name)
                       Next
                   Finally
                       frm.Close()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub EveryDialogIsBuilt()
        Ui.Run(Sub()
                   Dim forms As Form() = {New frmAbout, New frmAdvSet, New frmPreset, New frmRTC, New dlgQuesWr,
                                          New frmPassword, New GARSATIX.frmChkModem, New frmTransfer("Write"), New frmSelectUSB}
                   For Each f As Form In forms
                       f.Dispose()
                   Next
               End Sub)
    End Sub
End Class
