' Runs the module's sync test, upload, modem check, SIM probe and log download over SerialPort1,
' and keeps several configuration controls consistent. The sync test runs without blocking: on
' Ack, btnTest_Click wires SerialPort1_DataReceived (polled by tmrRxPoll on Mono) and tmrFnhTest,
' which cut '+'…CRLF lines out of msgTest1.strIn and pass them to msgTest1.Package. RfhStepTest
' maps step codes to status images, and FinishStepTest unwires everything and unlocks the UI. The
' other operations poll the port on the UI thread with Application.DoEvents until a reply ending
' appears or timeOutFlag or tmoUploadFlag turns True. SendCommand, ReadCommand and ReceiveLogFile
' all share tmrTmOut and timeOutFlag, so their loops must not overlap, for example through a click
' handled during DoEvents.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private decimalValue As Decimal

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        ' Declining the prompt returns before any control is disabled or cleared.
        If MsgBox("Do you want to sync database?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' On Ack these controls stay disabled until FinishStepTest re-enables them. Every other
        ' outcome re-enables them at the end of this method.
        Me.Cursor = Cursors.WaitCursor
        txtSTest.Cursor = Cursors.WaitCursor
        btnTest.Enabled = False
        tspTool.Enabled = False
        msp1.Enabled = False
        txtSTest.Clear()
        picStGPRS.Image = Nothing
        picStServ.Image = Nothing
        picStUp.Image = Nothing
        Dim result As Byte()
        result = Nothing
        ' Index 0 picks one of three database sync commands from the radio buttons and backup box,
        ' and index 1 picks one of two data sync commands. With any other index, or with neither
        ' radio checked, result stays Nothing and the "Can not test module" message is shown.
        If cmbSynData.SelectedIndex = 0 Then           'Synchronous database
            If radNewTab.Checked Then
                If chkBackup.Checked Then
                    result = SendCommand(enmPID.NewBackup_SyncDatabase, 0, Nothing, 10000, 1, "")
                Else
                    result = SendCommand(enmPID.New_SyncDatabase, 0, Nothing, 10000, 1, "")
                End If
            ElseIf radUseOld.Checked Then
                result = SendCommand(enmPID.Old_SyncDatabase, 0, Nothing, 10000, 1, "")
            End If
        ElseIf cmbSynData.SelectedIndex = 1 Then       'Synchronous data
            If chkRemain.Checked Then
                 result = SendCommand(enmPID.Sync_DataRemain, 0, Nothing, 10000, 1, "")
            Else
                 result = SendCommand(enmPID.Sync_DataNoRemain, 0, Nothing, 10000, 1, "")
            End If
        End If


        If result Is Nothing = True Then
            MessageBox.Show("Can not test module.", "Test module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf result(0) = enmMSGID.Ack Then
            ToolStripStatusLabel3.Text = "Module is testing. Please wait."
            ' Both delegates are set before the handler is attached, because
            ' SerialPort1_DataReceived treats a Nothing threadSafeDelegate as "no test running"
            ' and drops the bytes.
            threadSafeDelegate = AddressOf ShowMessage
            threadRfhStepTest = AddressOf RfhStepTest
            msgTest1 = New clsMsgTest(Me)
            AddHandler SerialPort1.DataReceived, AddressOf SerialPort1_DataReceived
            ' Mono's SerialPort never raises DataReceived, so there tmrRxPoll calls the handler.
            tmrRxPoll.Enabled = Type.GetType("Mono.Runtime") IsNot Nothing
            ' The method then returns with the UI still locked, and the reply lines are handled by
            ' the serial handler and tmrFnhTest_Tick.
            tmrFnhTest.Enabled = True
            Exit Sub
        ElseIf result(0) = enmMSGID.Nack Then
            MessageBox.Show("Can not test module. Module No Ack.", "Test module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Reached for Nothing, Nack, or a first byte that is neither Ack nor Nack. The last case
        ' shows no message.
        msp1.Enabled = True
        tspTool.Enabled = True
        btnTest.Enabled = True
        txtSTest.Cursor = Cursors.Default
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnUploadNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUploadNow.Click
        If MsgBox("Do you want to upload data?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        txtStateUp.Cursor = Cursors.WaitCursor
        btnUploadNow.Enabled = False
        btnMonRead.Enabled = False
        tspTool.Enabled = False
        msp1.Enabled = False
        txtStateUp.Clear()
        Dim result As Byte()
        result = Nothing
        Dim strSV As String
        strSV = ""
        Dim fAcceptReply As Boolean
        fAcceptReply = False
        ' Unlike the sync test, the upload is followed synchronously: after Ack this method reads
        ' the port itself in a loop on the UI thread.
        result = SendCommand(enmPID.Sync_UploadNow, 0, Nothing, 10000, 1, "")
        If result Is Nothing = True Then
            MessageBox.Show("Can not upload data.", "Upload data - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf result(0) = enmMSGID.Ack Then
            ToolStripStatusLabel3.Text = "Module is uploading. Please wait."
            ' The loop below ends on a marker or once tmoUploadFlag turns True. This method only
            ' clears that flag, and DoEvents keeps timer ticks running while it waits.
            tmoUploadFlag = False
            tmrUpload.Enabled = True
            tmrUpload.Interval = 15000
            Do While tmoUploadFlag = False
                ' BytesToRead is converted to Boolean, so any waiting byte counts. The timer is
                ' disabled while data arrives and enabled again when the port is idle. That
                ' restarts the 15-second count, so the timeout measures silence since the last
                ' chunk, not the length of the whole upload.
                If SerialPort1.BytesToRead Then
                    tmrUpload.Enabled = False
                    strSV = SerialPort1.ReadExisting()
                    txtStateUp.Text &= strSV
                    txtStateUp.SelectionStart = Len(txtStateUp.Text)
                    txtStateUp.ScrollToCaret()
                    ' Markers are matched on the whole text shown, so a marker split across
                    ' reads is still found. Whichever of UPLOADING or SCRIPT ERROR appears last
                    ' decides the reported result.
                    If txtStateUp.Text.LastIndexOf("+HTTP: UPLOADING ") > txtStateUp.Text.LastIndexOf("+HTTP: SCRIPT ERROR") Then
                        fAcceptReply = True
                    Else
                        fAcceptReply = False
                    End If
                    ' The busy notice is tested before the end marker, so if both are in the text
                    ' the busy message is the one shown.
                    If txtStateUp.Text.Contains("+CL27: MODULE IS UPLOADING,") Then
                        MessageBox.Show("Module is uploading,Please try again later.", "Upload Data - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Do
                    ElseIf txtStateUp.Text.Contains("+CL27: END OF ") Then
                        If fAcceptReply Then
                            MessageBox.Show("Upload data is OK!", "Upload Data - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            MessageBox.Show("Error, Upload data is Fail!", "Upload Data - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        Exit Do
                    End If
                Else
                    tmrUpload.Enabled = True
                End If
                Application.DoEvents()
            Loop
            ' Both marker exits leave tmoUploadFlag False, so this message follows only a timeout.
            If tmoUploadFlag = True Then
                MessageBox.Show("Module isn't response", "Upload Data - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        ElseIf result(0) = enmMSGID.Nack Then
            MessageBox.Show("Can not upload data. Module No Ack.", "Upload data - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        btnUploadNow.Enabled = True
        btnMonRead.Enabled = True
        tspTool.Enabled = True
        msp1.Enabled = True
        txtStateUp.Cursor = Cursors.Default
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        ' DataReceived runs off the UI thread, so the handler re-enters itself on the UI thread
        ' through Invoke, which blocks the port thread until it returns. The buffer is then only
        ' parsed on the UI thread, as in the timer tick.
        If Me.InvokeRequired Then
            Me.Invoke(New System.IO.Ports.SerialDataReceivedEventHandler(AddressOf SerialPort1_DataReceived), New Object() {sender, e})
            Exit Sub
        End If
        ' ReadExisting overwrites strInBuff rather than adding to it. The chunk goes to
        ' threadSafeDelegate, while the scan below works on strIn, a separate field.
        msgTest1.strInBuff = SerialPort1.ReadExisting
        ' A Nothing delegate means FinishStepTest has already ended the test, so late bytes are
        ' read and dropped.
        If threadSafeDelegate Is Nothing Then Exit Sub
        Me.Invoke(threadSafeDelegate, New Object() {msgTest1.strInBuff})
        Dim intStart As Integer
        ' Only the first complete line is packaged per event, and tmrFnhTest_Tick drains any
        ' others. Example: strIn "xx+ABC" & CRLF gives intStart 2 and intStop 6, so Package
        ' receives "+ABC" and 7.
        intStart = msgTest1.strIn.IndexOf("+")
        If intStart < 0 Then Exit Sub
        Dim intStop As Integer
        intStop = msgTest1.strIn.IndexOf(vbCrLf, intStart)
        If intStop < 0 Then Exit Sub
        msgTest1.Package(msgTest1.strIn.Substring(intStart, intStop - intStart), intStop + 1)
    End Sub

    ''' <summary>
    ''' Stands in for the DataReceived event where the port never raises it (Mono): while the
    ''' sync test runs, waiting bytes go to SerialPort1_DataReceived on the UI thread. The timer
    ''' is off while the handler runs, so a message box it opens is not entered again.
    ''' </summary>
    Private WithEvents tmrRxPoll As New System.Windows.Forms.Timer With {.Interval = 100}

    Private Sub tmrRxPoll_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRxPoll.Tick
        ' When the port is idle the timer is left running, so polling continues.
        If SerialPort1.BytesToRead = 0 Then Exit Sub
        tmrRxPoll.Enabled = False
        SerialPort1_DataReceived(SerialPort1, Nothing)
        ' If the call ended the test, FinishStepTest has already cleared threadSafeDelegate, and
        ' the timer stays off.
        tmrRxPoll.Enabled = threadSafeDelegate IsNot Nothing
    End Sub

    Public Sub FinishStepTest(ByVal Msg As String)
        ' Timers, handler and delegates are shut down before the message box. The box pumps
        ' messages, and while it is open ticks or serial events could otherwise keep processing
        ' lines and call this method again.
        tmrFnhTest.Enabled = False
        RemoveHandler SerialPort1.DataReceived, AddressOf SerialPort1_DataReceived
        tmrRxPoll.Enabled = False
        threadSafeDelegate = Nothing
        threadRfhStepTest = Nothing
        MessageBox.Show(Msg, "Test module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ShowTssl(Msg)
        writeTestFile()
        tspTool.Enabled = True
        msp1.Enabled = True
        btnTest.Enabled = True
        txtSTest.Cursor = Cursors.Default
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub RfhStepTest(ByVal inxTask As Integer)
        ' Calls from another thread are re-posted through threadRfhStepTest, so that delegate must
        ' be set while such calls can arrive; btnTest_Click sets it.
        If Me.InvokeRequired = True Then
            Me.Invoke(threadRfhStepTest, New Object() {inxTask})
        Else
            ' Codes come in pairs per stage: 1/2 (GPRS), 3/4 (server) and 5/6 (upload) set image 0
            ' or 1 of imlStTest. Codes 8–13 set image 2 on their stage and end the test, and 0 and
            ' 7 end it with failure or success text. Example: code 10 puts image 2 on picStServ
            ' and finishes with "Can't connect Server." Any other code only refreshes.
            Select Case inxTask
                Case 0
                    FinishStepTest("Receive Data incorrect!")
                Case 1
                    picStGPRS.Image = imlStTest.Images(0)
                Case 2
                    picStGPRS.Image = imlStTest.Images(1)
                Case 3
                    picStServ.Image = imlStTest.Images(0)
                Case 4
                    picStServ.Image = imlStTest.Images(1)
                Case 5
                    picStUp.Image = imlStTest.Images(0)
                Case 6
                    picStUp.Image = imlStTest.Images(1)
                Case 7
                    FinishStepTest("OK! Sync. Database complete.")
                Case 8, 9
                    picStGPRS.Image = imlStTest.Images(2)
                    FinishStepTest("Can't connect GPRS.")
                Case 10, 11
                    picStServ.Image = imlStTest.Images(2)
                    FinishStepTest("Can't connect Server.")
                Case 12, 13
                    picStUp.Image = imlStTest.Images(2)
                    FinishStepTest("Can't upload data to server.")
            End Select
            Me.Refresh()
        End If
    End Sub

    Private Sub tmrFnhTest_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFnhTest.Tick
        Dim intStart As Integer
        ' Each tick needs at least one complete '+'…CRLF line waiting in strIn. If there is none,
        ' the test ends as unresponsive, so the test only goes on while lines keep arriving
        ' between ticks.
        intStart = msgTest1.strIn.IndexOf("+")
        If intStart < 0 Then
            FinishStepTest("Module isn't Response.")
            Exit Sub
        End If
        Dim intStop As Integer
        intStop = msgTest1.strIn.IndexOf(vbCrLf, intStart)
        If intStop < 0 Then
            FinishStepTest("Module isn't Response.")
            Exit Sub
        End If
        msgTest1.Package(msgTest1.strIn.Substring(intStart, intStop - intStart), intStop + 1)

        'But, we maybe lost msg when module response too fast! So, we shpuld solve this by add every data in enable buffer to testmsg 
        Dim Flag As Boolean = False
        ' Flag is set after each package and never cleared, so the loop ends only through the Exit
        ' Sub branches. That relies on Package removing the handled text from strIn.
        Do
            intStart = msgTest1.strIn.IndexOf("+")
            If intStart < 0 Then Exit Sub
            intStop = msgTest1.strIn.IndexOf(vbCrLf, intStart)
            If intStop < 0 Then Exit Sub
            msgTest1.Package(msgTest1.strIn.Substring(intStart, intStop - intStart), intStop + 1)
            Flag = True
        Loop While Flag
    End Sub

    Private Sub EnableDispUploadInv(ByVal UploadInv As UInt32)
        ' Below 5 minutes the alarm tab, test panel and SMS command panel are disabled. For
        ' example, 4 disables them and 5 enables them.
        If UploadInv < 5 Then
            tbcAlarm.Enabled = False
            pnlTest.Enabled = False
            pnlSMSCmd.Enabled = False
        Else
            tbcAlarm.Enabled = True
            pnlTest.Enabled = True
            pnlSMSCmd.Enabled = True
        End If
    End Sub

    Private Sub SetNudUpInv(ByVal UploadInv As UInt32)
        ' Tag "Editing" makes nudUpInv_ValueChanged return at once, so a value set from code skips
        ' the warning prompt.
        nudUpInv.Tag = "Editing"
        nudUpInv.Value = UploadInv
        nudUpInv.Tag = "EndEdit"
        EnableDispUploadInv(UploadInv)
    End Sub

    Private Sub nudUpInv_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudUpInv.ValueChanged
        ' Guards against re-entry, since restoring Value below raises ValueChanged again.
        If nudUpInv.Tag = "Editing" Then Exit Sub
        nudUpInv.Tag = "Editing"
        If nudUpInv.Value < 5 Then
            ' The default button is Cancel. Cancel restores the stored dataCfg.UploadInv, and OK
            ' keeps the low value.
            If MessageBox.Show("If you set Upload Interval less than 5 minutes. Device  will not support used in test mode, alert mode and settings through a modem." & vbCrLf & "Do you want to do this?", "Warning! - " & ProgramName, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then
                nudUpInv.Value = dataCfg.UploadInv
            End If
            ' The panels follow whichever value now stands, whether restored or accepted.
            EnableDispUploadInv(nudUpInv.Value)
        Else
            tbcAlarm.Enabled = True
            pnlTest.Enabled = True
            pnlSMSCmd.Enabled = True
        End If
        nudUpInv.Tag = "EndEdit"
    End Sub

    Private Sub txtDevName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDevName.KeyPress
        Dim intChar As Integer 'int numerial equivalent for key pressed
        ' 8 is backspace and 95 is underscore, and code 0 is let through as well. Asc gives the
        ' code in the system's ANSI code page, so which characters fall in 161–249 depends on that
        ' code page.
        intChar = Asc(e.KeyChar)
        'accepted keys
        If intChar = 8 OrElse intChar = 0 OrElse intChar = 95 Then Exit Sub
        'accepted nums
        If intChar < Asc("0") OrElse intChar > Asc("9") Then
            'accepted uppercase
            If intChar < Asc("A") OrElse intChar > Asc("Z") Then
                'accepted lowercase
                If intChar < Asc("a") OrElse intChar > Asc("z") Then
                    'chinese charactor
                    If intChar < 161 OrElse intChar > 249 Then
                        ' Setting KeyChar to Chr(0) drops the key.
                        e.KeyChar = Chr(0)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub txtDevName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDevName.Leave
        Dim ctlTextBox As TextBox
        ctlTextBox = CType(sender, TextBox)
        ctlTextBox.Text = ctlTextBox.Text.Trim  'Trim whitespace at start end of string
        Dim i As Integer
        i = 0
        Dim strCh As Char
        Dim intCh As Integer
        ' Applies the KeyPress character set to the whole text, which also covers text that
        ' arrived without a key press, such as a paste. For Each walks the original array, and i
        ' follows the position in the shrinking text, so it is not advanced after a removal.
        ' Example: "a-b" keeps 'a' (i=1), removes '-' at 1 giving "ab", then keeps 'b' at 1.
        For Each strCh In ctlTextBox.Text.ToCharArray
            intCh = Asc(strCh)
            Select Case intCh
                Case 95
                Case Asc("0") To Asc("9")
                Case Asc("A") To Asc("Z")
                Case Asc("a") To Asc("z")
                Case 161 To 249
                Case Else
                    ctlTextBox.Text = ctlTextBox.Text.Remove(i, 1)
                    Continue For
            End Select
            i += 1
        Next
    End Sub

    Private Sub txtAi1Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAi1Name.TextChanged
        ' Each input name is mirrored onto its alarm label as it is typed, and the two digital
        ' input names go to the Ct labels.
        lblAi1Arm.Text = txtAi1Name.Text
    End Sub

    Private Sub txtAi2Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAi2Name.TextChanged
        lblAi2Arm.Text = txtAi2Name.Text
    End Sub
    Private Sub txtAi3Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAi3Name.TextChanged
        lblAi3Arm.Text = txtAi3Name.Text
    End Sub
    Private Sub txtAi4Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAi4Name.TextChanged
        lblAi4Arm.Text = txtAi4Name.Text
    End Sub
    Private Sub txtDi1Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDi1Name.TextChanged
        lblCt1Arm.Text = txtDi1Name.Text
    End Sub

    Private Sub txtDi2Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDi2Name.TextChanged
        lblCt2Arm.Text = txtDi2Name.Text
    End Sub

    Private Sub TestUSBPort()
        Try
            Dim i As Int16
            Dim strOut As String
            Dim strIn As String
            i = 1
            ' Up to three "at" probes are sent, 1 s each. The first reply ending in CRLF OK CRLF
            ' moves on to the SIM query and stops probing.
            While i < 4
                strOut = "at"
                strIn = SendCommand(strOut, 1000)
                If strIn.EndsWith(vbCrLf & "OK" & vbCrLf) Then
                    Dim strStt As String
                    strStt = ""
                    strIn = SendCommand("AT+CPIN?", 1000)
                    ' An empty reply means the query got no answer, and a reply without "READY"
                    ' means the SIM is not ready.
                    If strIn.Length = 0 Then
                        strStt = "Can't check SIM."
                    ElseIf Not strIn.Contains("READY") Then
                        strStt = "SIM isn't Ready."
                    Else
                        strStt = "SIM OK."
                    End If
                    MessageBox.Show(strStt, "Test Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ShowTssl(strStt)
                    Exit Sub
                End If
                i += 1
            End While
            MessageBox.Show("Module isn't found.", "Test Module Succeed - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error! Sub TestUSBPort(): " & ex.Message, "Test Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The panel and cursor are restored whether the probe succeeded, failed or threw.
            pnlBase.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Public Function SendCommand(ByVal strOut As String, Optional ByVal intTmOut As Int32 = -1) As String
        Dim strRes As String
        strRes = ""
        Dim strContent As String
        strContent = ""
        '-----------------------------
        If SerialPort1.IsOpen Then
            ' Pending input is read and discarded first, so the reply gathered below starts after
            ' this command.
            strContent = SerialPort1.ReadExisting() 'Clear all old data in port
            ' Commands are ended with a carriage return only.
            SerialPort1.Write(strOut & Chr(13))
            '----Display Text in Tool Strip Bar
            If strOut.Length > 100 Then
                strContent = strOut.Substring(0, 100)
            Else
                strContent = strOut
            End If
            ToolStripStatusLabel3.Text = "Send(" & strContent & ") => "
            '------
            '------Time Out
            If intTmOut <> -1 Then
                tmrTmOut.Interval = intTmOut
            Else
                tmrTmOut.Interval = 500
            End If
            timeOutFlag = False
            tmrTmOut.Enabled = True
            Do While timeOutFlag = False
                strContent = SerialPort1.ReadExisting
                strRes &= strContent
                If strContent = "" Then
                    tmrTmOut.Enabled = True
                Else
                    tmrTmOut.Enabled = False
                End If
                ' Only a reply ending in CRLF OK CRLF ends the wait early. Any other reply, such
                ' as an error line, waits for the timeout, and the text gathered so far is still
                ' returned.
                If strRes.EndsWith(vbCrLf & "OK" & vbCrLf) Then Exit Do
                Application.DoEvents()
            Loop
            tmrTmOut.Enabled = False
            ' timeOutFlag tells the two exits apart for the status text, which shows at most the
            ' first 100 characters.
            If timeOutFlag = True Then
                ToolStripStatusLabel3.Text &= "Receive(Time Out or Not Response) "
            ElseIf strRes.Length < 100 Then
                ToolStripStatusLabel3.Text &= "Recieve(" & strRes & ") "
            Else
                ToolStripStatusLabel3.Text &= "Recieve(" & strRes.Substring(0, 100) & "...) "
            End If
        Else
            ' With the port closed nothing is sent, and an empty string is returned.
            ShowTssl("Device port not open")
        End If
        Return (strRes)
    End Function

    Public Function ReadCommand(Optional ByVal intTmOut As Int32 = -1, Optional ByVal DlmRead As String = Nothing) As String
        Dim strRes As String
        strRes = ""
        Dim strContent As String
        strContent = ""
        ' DlmRead defaults to the same CRLF OK CRLF ending SendCommand waits for, and a caller can
        ' pass another ending.
        If DlmRead Is Nothing Then DlmRead = vbCrLf & "OK" & vbCrLf
        '-----------------------------
        If SerialPort1.IsOpen Then
            ' Bytes already waiting are discarded, so only data arriving after the call is read.
            ' The status text is added to what an earlier SendCommand wrote there.
            strContent = SerialPort1.ReadExisting() 'Clear all old data in port
            '------Time Out
            If intTmOut <> -1 Then
                tmrTmOut.Interval = intTmOut
            Else
                tmrTmOut.Interval = 1000
            End If
            timeOutFlag = False
            tmrTmOut.Enabled = True
            Do While timeOutFlag = False
                strContent = SerialPort1.ReadExisting
                strRes &= strContent
                If strContent = "" Then
                    tmrTmOut.Enabled = True
                Else
                    tmrTmOut.Enabled = False
                End If
                If strRes.EndsWith(DlmRead) Then Exit Do
                Application.DoEvents()
            Loop
            tmrTmOut.Enabled = False
            If timeOutFlag = True Then
                ToolStripStatusLabel3.Text &= "Receive(Time Out or Not Response) "
            ElseIf strRes.Length < 100 Then
                ToolStripStatusLabel3.Text &= "Recieve(" & strRes & ") "
            Else
                ToolStripStatusLabel3.Text &= "Recieve(" & strRes.Substring(0, 100) & "...) "
            End If
        Else
            ShowTssl("Device port not open")
        End If
        Return (strRes)
    End Function

    Private Sub tsbChkMdm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbChkMdm.Click
        Me.Cursor = Cursors.WaitCursor
        ' EnableFrm(True) in Finally re-enables the form on every exit, including Exit Try, the
        ' Exit Sub below and exceptions.
        EnableFrm(False)
        Try
            Dim result As Byte()
            result = SendCommand(enmPID.Sync_CheckModem, 0, Nothing, 10000, 1, "")
            If result Is Nothing Then
                MessageBox.Show("Can not check modem.", "Check Modem - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Try
            End If
            If result(0) = enmMSGID.Ack Then
                Dim hChkModem As frmChkModem
                hChkModem = New frmChkModem
                ' The port is closed and reopened only after the modal check dialog has closed.
                hChkModem.ShowDialog()

                Try          'Chay nhanh hon
                    SerialPort1.Close()
                Catch ex As Exception When Err.Number = 57
                    SerialPort1.Close()
                Catch ex As Exception
                    ShowTssl("Error! Sub tsbReboot_Click : " & ex.Message)
                    Exit Sub
                End Try
                Try
                    ' A failed open is tried once more. A second failure marks the connection off
                    ' with DisplayConON(False) and reports it, and Exit Try then leaves only this
                    ' inner block.
                    SerialPort1.Open()
                Catch ex As Exception
                    Try
                        SerialPort1.Open()
                    Catch ex1 As Exception
                        DisplayConON(False)
                        MessageBox.Show("Can't Open Port. Please Check Connection Cable.", "Error! Open Port - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ShowTssl("Can't Open Port.")
                    End Try
                    Exit Try
                End Try
            ElseIf result(0) = enmMSGID.Nack Then
                MessageBox.Show("Can not check modem. Module No Ack.", "Check Modem - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Error! Sub tsbChkMdm_Click : " & ex.Message, "Check Modem - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ShowTssl("Error! Sub tsbChkMdm_Click")
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub cmbAi2ArmMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAi3ArmMode.SelectedIndexChanged
    End Sub

    Private Sub cmbAi3ArmMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAi5ArmMode.SelectedIndexChanged
    End Sub

    Private Sub cmbAi4ArmMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAi7ArmMode.SelectedIndexChanged
    End Sub

    Private Sub tsmiAdv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAdv.Click
        Dim hAdvSet As frmAdvSet
        hAdvSet = New frmAdvSet
        hAdvSet.GetMessageEnable = dataCfg.GetMsgEnable
        hAdvSet.txtSrvFileLog.Text = dataCfg.LogFileServer
        hAdvSet.txtAPN.Text = dataCfg.AccessPointName
        hAdvSet.txtUsername.Text = dataCfg.UserName
        hAdvSet.txtPassword.Text = dataCfg.Password
        ' Values are copied into the dialog first and back into dataCfg only on OK, so Cancel
        ' leaves the configuration unchanged.
        If hAdvSet.ShowDialog() = Windows.Forms.DialogResult.OK Then
            dataCfg.LogFileServer = hAdvSet.txtSrvFileLog.Text
            dataCfg.AccessPointName = hAdvSet.txtAPN.Text
            dataCfg.UserName = hAdvSet.txtUsername.Text
            dataCfg.Password = hAdvSet.txtPassword.Text
            dataCfg.GetMsgEnable = hAdvSet.GetMessageEnable
        End If
    End Sub

    Private Sub tsddbSelCon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RefreshCOMPort()
    End Sub

    Private Sub txtHostIP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHostIP.LostFocus
        txtHostIP.Text = txtHostIP.Text.Trim
    End Sub

    Private Sub txtPath_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPath.LostFocus
        txtPath.Text = txtPath.Text.Trim
    End Sub

    Private Sub chkAverage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAverage.CheckedChanged
        If Not chkAverage.Checked Then
            ' Unchecking resets the averaging choice to the last list item, when the list has any,
            ' before disabling it.
            If Not cmbAvrgMeasure.Items.Count = 0 Then cmbAvrgMeasure.SelectedIndex = cmbAvrgMeasure.Items.Count - 1
            cmbAvrgMeasure.Enabled = False
            lblUnitAvr.Enabled = False
        Else
            cmbAvrgMeasure.Enabled = True
            lblUnitAvr.Enabled = True
        End If
    End Sub

    Private Sub chkAutoName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoName.CheckedChanged
        If chkAutoName.Checked Then
            txtTabName.Enabled = False
            ' With auto naming the label shows a name built from the serial number. Otherwise it
            ' shows the text box contents as they are at the moment of toggling.
            lblTabName.Text = "wsv_log_CL27_" & dataCfg.SerialNumber
        Else
            txtTabName.Enabled = True
            lblTabName.Text = txtTabName.Text
        End If
 
    End Sub

    Public Function ReceiveLogFile(ByVal startAddress As UInt32, ByVal stopAddress As UInt32, Optional ByVal TimeOut As Int32 = 3000) As String
        '----Const Dim.
        Dim Param() As Byte = {0, 0, 0, 0, 0, 0, 0, 0}
        '----Var dim
        Dim result As Byte()
        Dim ReplyDelimited As String
        Dim endDelimited As String

        '----
        Array.ConstrainedCopy(GetBytes(startAddress), 0, Param, 0, 4)
        ' The 8-byte parameter carries the start address in bytes 0–3 and the stop address in
        ' bytes 4–7, in the byte order GetBytes returns.
        Array.ConstrainedCopy(GetBytes(stopAddress), 0, Param, 4, 4)
        Dim strContent As String
        strContent = ""
        result = SendCommand(enmPID.GetFileLog, 0, Param, 10000, 1, "")
        ' No reply, Nack, or a first byte other than Ack all return an empty string.
        If result Is Nothing Then
            Return strContent
        End If
        If result(0) = enmMSGID.Nack Then
            Return strContent
        ElseIf result(0) = enmMSGID.Ack Then
            '-----------
            If SerialPort1.IsOpen = False Then
                ShowTssl("Device port not open")
                Return strContent
            End If
            ReplyDelimited = vbCrLf
            Dim strResult As New System.Text.StringBuilder
            Dim strIn As String
            strIn = ""
            endDelimited = "EOF" & vbCrLf
            Try
                ' A TimeOut of 0 returns Nothing rather than an empty string, and it does so after
                ' the device has already acknowledged the request.
                If TimeOut = 0 Then
                    Return (Nothing)
                Else
                    tmrTmOut.Interval = TimeOut
                End If
                timeOutFlag = False
                tmrTmOut.Enabled = True
                ' As in SendCommand, the timer is restarted each time the port goes quiet, so
                ' TimeOut limits the gap between chunks.
                While timeOutFlag = False
                    strIn = SerialPort1.ReadExisting
                    If strIn = "" Then
                        tmrTmOut.Enabled = True
                    Else
                        tmrTmOut.Enabled = False
                    End If
                    strResult.Append(strIn)
                    ' The EOF ending is cut off before returning. Example: "abc" & CRLF & "EOF" &
                    ' CRLF gives "abc" & CRLF.
                    If strResult.ToString.EndsWith(endDelimited) = True Then
                        strContent = strResult.ToString
                        strContent = strContent.Remove(strContent.Length - endDelimited.Length, endDelimited.Length)
                        Return (strContent)
                    End If
                    Application.DoEvents()
                End While
                tmrTmOut.Enabled = False
                ' Reached only on timeout, which returns an empty string just like the error paths
                ' below.
                ShowTssl("Timeout elapse!")
                Return ("")
            Catch ex As Exception When Err.Number = 57
                ShowTssl("Status Connection : Fail. Please Close Port and Open Port Again. Then Try Again.")
                Return ("")
            Catch ex As Exception
                ShowTssl("Error! ReceiveLogFile : " & ex.Message)
                Return ("")
            Finally
                tmrTmOut.Enabled = False
            End Try
        End If
        Return strContent
    End Function

End Class
