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
                       Dim tbcMain As TabControl = CType(App.Member(frm, "tbcMain"), TabControl)
                       Assert.Contains(CType(App.Member(frm, "tbpAlarm"), TabPage), tbcMain.TabPages.Cast(Of TabPage)())
                       Assert.Equal(6, CType(App.Member(frm, "tbcAlarm"), TabControl).TabPages.Count)
                       Assert.Equal(16, CType(App.Member(frm, "dgvRecps"), DataGridView).RowCount)
                       Assert.Equal(24, CType(App.Member(frm, "clbRecApp"), CheckedListBox).Items.Count)
                       Assert.Equal(2, CType(App.Member(frm, "cmbSpCH7"), ComboBox).Items.Count)
                       ' Disconnected: Connect and the file buttons work, the module buttons wait.
                       Assert.Equal("Connect", CType(App.Member(frm, "tsbCon"), ToolStripButton).Text)
                       Assert.True(CType(App.Member(frm, "tsbOpen"), ToolStripButton).Enabled)
                       For Each name As String In {"tsbWrite", "tsbRead", "tsbReboot", "tsbRTC", "tsbChkMdm"}
                           Assert.False(CType(App.Member(frm, name), ToolStripButton).Enabled, name)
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
