' Defines the command codes used on the module link and handles most of the form's buttons, menus
' and option controls. Module commands go through SendCommand with an enmPID code, a sub-address
' and a timeout, and in the write paths a reply whose first byte is No_Ack counts as refused;
' register writes use SendCommandREG and the boot request SendCommandWS. The longer handlers
' disable parts of the form and show the wait cursor, then undo both in Finally, so early Returns
' still restore the form. Writing hardware follows a fixed order: write, SaveConfig, ResetSystem,
' then close, wait and reopen the serial port.
Imports CL27.frmMain.enmPID
Imports System.IO.Ports
Imports System.Windows.Forms.MessageBoxIcon
Imports System.IO
Imports CL27.clsFunc

Imports StateMachine.lib
Imports System.Reflection
Imports System.Text.RegularExpressions
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has the one-Integer shape that clsMsgTest.Package passes to threadRfhStepTest through
    ''' Invoke: 1 to 7 for steps in order, or a step plus 7 when the end marker comes early.
    ''' </summary>
    Public Delegate Sub RfhStepTestDelegate(ByVal inxTask As Integer)
    Public Delegate Sub ShowMessageDelegate(ByVal msg As String)

    ' Named Enumeration type containing PID of Command Message
    Public Enum enmPID As Byte
        ''' <summary>
        ''' Members without a value count up by one from the previous member, so Write is &amp;H92,
        ''' Ack &amp;H93, No_Ack &amp;H94 and ControlModem &amp;H9B; inserting a member above an
        ''' implicit one shifts every later code.
        ''' </summary>
        Read = &H91           ' Read Configuration
        Write                 ' Write Configuration
        Ack                   ' u8Acknowledge
        No_Ack                ' No Acknowledge
        Response              ' Response Command Type
        ResetSystem            ' Sofware Reset Rcu Device
        SaveConfig
        Identifier
        DisplayData
        Crt_Clr
        ControlModem
        ''' <summary>
        ''' The explicit value skips &amp;H9C, so DisplayLogging is &amp;H9E and Crt_Use_Old
        ''' &amp;HA2.
        ''' </summary>
        UploadData = &H9D
        DisplayLogging
        Crt_Backup
        Edt_No_Rmv
        Edt_Rmv
        Crt_Use_Old
        ' Other names of the members above, as the handlers call them.
        NoAck = No_Ack
        NACK = No_Ack
        NakAdjust = No_Ack
        Rpl_Write = Ack
        AckAdjust = Ack
        Rpl_Read = Response
        ReadValue = Read
        TxRxModule = Read
        dataInput1 = Read
        LogMem = Read
        SetRealTimeclock = Write
        Setting = Identifier
        SaveData = SaveConfig
        SaveModule = SaveConfig
        Reboot = ResetSystem
        DataDwn = DisplayData
        DataDownLoad = DisplayData
        GetFileLog = DisplayLogging
        New_SyncDatabase = Crt_Clr
        NewBackup_SyncDatabase = Crt_Backup
        Old_SyncDatabase = Crt_Use_Old
        Sync_DataRemain = Edt_No_Rmv
        Sync_DataNoRemain = Edt_Rmv
        Sync_UploadNow = UploadData
        Sync_CheckModem = ControlModem
    End Enum

    ' Message IDs of a module reply (the byte after '#').
    Public Enum enmMSGID As Byte
        ''' <summary>
        ''' Tied to the enmPID values, so a reply byte compares equal under either enum.
        ''' </summary>
        Ack = enmPID.Ack
        Nack = enmPID.No_Ack
    End Enum

    ''' <summary>
    ''' Same two values as enmMSGID.
    ''' </summary>
    Public Enum enmCID As Byte
        Ack = enmPID.Ack
        Nack = enmPID.No_Ack
    End Enum

    ''' <summary>
    ''' ======================================
    '''               Event Method
    ''' ======================================
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnLogging_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogging.Click
        Dim intFlash_Addr As UInt32
        Dim intFlash_Offset As UInt32
        Dim bytData() As Byte
        Dim strData As String
        Dim strmWr As StreamWriter

        ' The wait cursor and the disabled toolbar and menu stay until Finally, which runs even
        ' for the early Returns below.
        Me.Cursor = Cursors.WaitCursor
        txtLogging.Cursor = Cursors.WaitCursor
        btnLogging.Enabled = False
        tspTool.Enabled = False
        msp1.Enabled = False
        txtLogging.Clear()

        Try
            intFlash_Addr = 0
            intFlash_Offset = 0
            ' Reads sub-address &H45 with 10000 as the timeout; the reply is taken as two UInt32
            ' values at bytes 0 and 4, so it must carry at least eight bytes.
            bytData = SendCommand(enmPID.Read, &H45, Nothing, 10000, 1, "")
            If bytData Is Nothing Then
                Return
            End If
            With dataCfg
                intFlash_Addr = ToUInt32(bytData, 0)
                intFlash_Offset = ToUInt32(bytData, 4)
                ' Equal values mean an empty log, and no download is started.
                If intFlash_Addr = intFlash_Offset Then
                    MessageBox.Show("None Data Logging.", "Information - " & ProgramName, MessageBoxButtons.OK)
                    Return
                End If
                ' ReceiveLogFile fetches the range between the two values; an empty string ends
                ' the handler without any message.
                strData = ReceiveLogFile(intFlash_Addr, intFlash_Offset, 3000)
                '=================================================
                If strData = "" Then Return
                txtLogging.Text = strData
                ' The text is already shown before the save prompt, so declining still leaves it
                ' on screen.
                If MessageBox.Show("Do you want to save Logging File.", "Save Logging File - " & ProgramName, MessageBoxButtons.OKCancel, Question) <> Windows.Forms.DialogResult.OK Then
                    Return
                End If

                sfdl1.Filter = "CL27 Logging Files ( *.CSV )|*.csv"
                If (sfdl1.ShowDialog = Windows.Forms.DialogResult.OK) Then
                    ' FileMode.Create replaces an existing file; closing the StreamWriter in
                    ' Finally also closes the FileStream, even when Write throws.
                    strmWr = New StreamWriter(New FileStream(sfdl1.FileName, FileMode.Create))
                    Try
                        strmWr.Write(strData)
                        MessageBox.Show("Save Logging file succeeded.", "Save Logging File - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ShowTssl("Save Logging File succeeded")
                    Catch ex As Exception
                        MessageBox.Show("Can't save Logging File.", "Save Logging File - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Finally
                        strmWr.Close()
                        ' close file
                    End Try
                Else
                    ShowTssl("Cancel by user.")
                End If

            End With
        Catch ex As Exception When Err.Number = 57
            ' The filter sends error 57 to a connection message; any other exception reaches the
            ' next Catch, which shows ex.ToString with its stack trace.
            MessageBox.Show("Error! Sub SaveLoggingFile : Error Connection.", "Error! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show("Error! Sub SaveLoggingFile : " & ex.ToString, "Error! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            msp1.Enabled = True
            tspTool.Enabled = True
            btnLogging.Enabled = True
            txtLogging.Cursor = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub numSecond_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numSecond.ValueChanged
        Dim iSec As Integer

        ' Interval in seconds from the three spinners, e.g. 1 h 2 min 5 s gives 3600 + 120 + 5 =
        ' 3725; each of the three handlers recomputes the same sum, so changing any spinner passes
        ' the new total to RfhCmbAvrgMeasure.
        iSec = CType(numHour.Value * 3600 + numMinute.Value * 60 + numSecond.Value, Integer)
        Call RfhCmbAvrgMeasure(iSec)
    End Sub

    Private Sub numMinute_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numMinute.ValueChanged
        Dim iSec As Integer

        iSec = CType(numHour.Value * 3600 + numMinute.Value * 60 + numSecond.Value, Integer)
        Call RfhCmbAvrgMeasure(iSec)
    End Sub

    Private Sub numHour_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numHour.ValueChanged
        Dim iSec As Integer

        iSec = CType(numHour.Value * 3600 + numMinute.Value * 60 + numSecond.Value, Integer)
        Call RfhCmbAvrgMeasure(iSec)
    End Sub

    Private Sub chkAi2Arm_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAi2Arm.CheckedChanged
        pnlAi2ArmHide.Enabled = chkAi2Arm.Checked
        ' Only the second analog alarm box also gates chkDo2Alm; the boxes for 4, 6 and 8 enable
        ' just their panel.
        chkDo2Alm.Enabled = chkAi2Arm.Checked
    End Sub

    Private Sub chkAi4Arm_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAi4Arm.CheckedChanged
        pnlAi4ArmHide.Enabled = chkAi4Arm.Checked
    End Sub

    Private Sub chkAi6Arm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAi6Arm.CheckedChanged
        pnlAi6ArmHide.Enabled = chkAi6Arm.Checked
    End Sub

    Private Sub chkAi8Arm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAi8Arm.CheckedChanged
        pnlAi8ArmHide.Enabled = chkAi8Arm.Checked
    End Sub

    Private Sub cmbSynData_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSynData.SelectedIndexChanged
        ' Index 0 shows the create options; any other index, including -1 when nothing is
        ' selected, shows chkRemain instead.
        If cmbSynData.SelectedIndex = 0 Then
            pnlCreate.Visible = True
            chkRemain.Visible = False
        Else
            pnlCreate.Visible = False
            chkRemain.Visible = True
        End If
    End Sub

    Private Sub radNewTab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radNewTab.CheckedChanged
        ' chkBackup is usable only while radNewTab is the chosen option.
        chkBackup.Enabled = radNewTab.Checked
    End Sub

    Private Sub txtTabName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTabName.TextChanged
        ' The label mirrors the typed name only while automatic naming is off.
        If chkAutoName.Checked = False Then
            lblTabName.Text = txtTabName.Text
        End If
    End Sub

    Private Sub tsbRTC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRTC.Click
        ' A failed read only warns; the dialog below opens either way.
        If frmRTC.ReadRTC() = False Then
            MessageBox.Show("Cann't Read RealTimeClock. Please Try Again." _
                            , "Error! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' Accepted years are 2009 to 2073; when the PC calendar is not Christian the message
            ' shows 2552 and 2616, the same limits plus 543. An out-of-range year only warns.
            Select Case dataCfg.RTC.Year
                Case Is < 2009
                    MessageBox.Show("Program can't Support  Year Less than " & IIf(CalendaPC() = enmCalenda.Christian, "2009", "2552") & ". Please Set Date & Time Again.", "Warning! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case Is > 2073
                    MessageBox.Show("Program can't Support  Year More than " & IIf(CalendaPC() = enmCalenda.Christian, "2073", "2616") & ". Please Set Date & Time Again.", "Warning! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Select
        End If

        Dim frm As New frmRTC
        frm.ShowDialog()
    End Sub

    Private Sub chkPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPassword.CheckedChanged
        txtPassword.Enabled = chkPassword.Checked
    End Sub

    Private Sub tmrUpload_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpload.Tick
        ' The tick only sets tmoUploadFlag; this handler neither clears it nor stops the timer.
        tmoUploadFlag = True
    End Sub

    Private Sub btnClrLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClrLog.Click
        If MsgBox("Do you want to clear log file?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Return
        End If
        Dim cmdData() As Byte

        ' GetDataWrite builds the payload for sub-address &H45, the same one btnLogging_Click
        ' reads.
        cmdData = GetDataWrite(&H45)
        Dim bytRsp() As Byte = SendCommand(enmPID.Write, &H45, cmdData, 10000, 1, "")
        ' OrElse skips bytRsp(0) when there is no reply; a first byte of No_Ack refuses, any other
        ' byte counts as cleared.
        If bytRsp Is Nothing OrElse bytRsp(0) = enmPID.No_Ack Then
            MessageBox.Show("Can not clear log file.", "Clear Log - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        txtLogging.Text = ""
        ShowTssl("Clear Succeed.")
    End Sub


    '================================================================
    Private Sub btnWrType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrType.Click
        Dim strAddress As String
        Dim bytData() As Byte
        Dim strValue As String
        Dim strType As String

        '======================================================================================
        ''write Type
        Select Case cmbAiType.SelectedIndex
            ' Type code per selection: index 0, and anything else including -1, uses 60, index 1
            ' uses 43 and index 2 uses 46, each as two hex digits.
            Case 0
                strType = IntToHex(60, 2)
            Case 1
                strType = IntToHex(43, 2)
            Case 2
                strType = IntToHex(46, 2)
            Case Else
                strType = IntToHex(60, 2)
        End Select

        For index = 0 To 3
            ' Channels sit &H40 apart, so the type byte goes to &H821D, &H825D, &H829D and &H82DD;
            ' the four hex digits after the address match the payload size, 0001 for one byte
            ' here.
            strAddress = IntToHex(&H821D + index * &H40, 4)
            strValue = SendCommandREG("W", strAddress & "0001" & strType, 1, -1)
            ' A reply without OK is passed over with no message and the next channel is still
            ' written.
            If strValue.Contains("OK") Then
                ShowTssl("Write Succeed.")
            End If
        Next

        ''write Lo and Hi scale
        Select Case cmbAiType.SelectedIndex
            ' Four Single values per channel in the order 20, 4, 20, 4 for index 0 or none, 5, 0,
            ' 5, 0 for index 1 and 10, 0, 10, 0 for index 2; at four bytes each they make the 16
            ' bytes named by 0010.
            Case 0
                strType = SngToHex(20)
                strType &= SngToHex(4)
                strType &= SngToHex(20)
                strType &= SngToHex(4)
            Case 1
                strType = SngToHex(5)
                strType &= SngToHex(0)
                strType &= SngToHex(5)
                strType &= SngToHex(0)
            Case 2
                strType = SngToHex(10)
                strType &= SngToHex(0)
                strType &= SngToHex(10)
                strType &= SngToHex(0)
            Case Else
                strType = SngToHex(20)
                strType &= SngToHex(4)
                strType &= SngToHex(20)
                strType &= SngToHex(4)
        End Select

        For index = 0 To 3
            ' The scale block starts three bytes after the type byte, e.g. &H8220 and &H8260 for
            ' the first two channels, and the first spans 16 bytes to &H822F.
            strAddress = IntToHex(&H8220 + index * &H40, 4)
            strValue = SendCommandREG("W", strAddress & "0010" & strType, 1, -1)
            If strValue.Contains("OK") Then
                ShowTssl("Write Succeed.")
            End If
        Next

        ''write Unit
        Select Case cmbAiType.SelectedIndex
            Case 0
                ' StrToHex gets length 12 to fit the 000C count; index 1 and 2 both write Volt.
                strType = StrToHex("mA", 12)
            Case 1, 2
                strType = StrToHex("Volt", 12)
            Case Else
                strType = StrToHex("mA", 12)
        End Select

        For index = 0 To 3
            ' Each channel's 12-byte unit block ends just below its type byte (&H8210 against &H821D).
            strAddress = IntToHex(&H8210 + index * &H40, 4)
            strValue = SendCommandREG("W", strAddress & "000C" & strType, 1, -1)
            If strValue.Contains("OK") Then
                ShowTssl("Write Succeed.")
            End If
        Next
        '=========================================================================================

        bytData = SendCommand(enmPID.SaveConfig, 0, Nothing, 10000, 1, "")
        ' SaveConfig is sent once after all twelve register writes, whatever their replies, and
        ' success shows no message.
        If bytData Is Nothing Then
            MessageBox.Show("Can not save module.", "Save module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        ElseIf bytData(0) = enmPID.No_Ack Then
            MessageBox.Show("Can not save module. Module No Ack.", "Save module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

    End Sub


    Private Sub tsmiExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiExport.Click
        Me.Cursor = Cursors.WaitCursor
        ' EnableFrm(False) is undone in Finally, so the Return after a failed SaveFrmControl also
        ' re-enables the form.
        EnableFrm(False)
        Try
            svHex.Filter = "CL27 Config Files ( *.cfg )|*.cfg"
            If svHex.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' SaveFrmControl copies the controls into dataCfg before it is written; False
                ' cancels the export with no message here.
                If SaveFrmControl() = False Then Return
                If dataCfg.SaveHexFile(svHex.FileName) = True Then
                    MessageBox.Show("Save File Successfully.", "Information - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ShowTssl("Save File Successfully.")
                Else
                    MessageBox.Show("Not Successful Save File. Please Try Again.", "Information - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ShowTssl("Not Successful Save File. Please Try Again.")
                End If
            End If
        Catch ex As Exception
            ShowTssl("Error! Sub tsmiSave_Click : " & ex.Message)
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub tsmiImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImport.Click
        Me.Cursor = Cursors.WaitCursor
        EnableFrm(False)
        Try
            opnHex.Filter = "CL27 Config File ( *.cfg )|*.cfg"
            If opnHex.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' ReadHexFile fills dataCfg and RefreshControl pushes it onto the controls; a
                ' False from RefreshControl ends with no message.
                If dataCfg.ReadHexFile(opnHex.FileName) = True Then
                    If RefreshControl() Then
                        MessageBox.Show("Read File Successfully.", "Information - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ShowTssl("Read File Successfully.")
                    End If
                Else
                    MessageBox.Show("Not Successful Read File. Please Try Again.", "Information - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ShowTssl("Not Successful Read File. Please Try Again.")
                End If
            End If
        Catch ex As Exception
            ShowTssl("Error! Sub tsmiSave_Click : " & ex.Message)
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Callback handed to the HTTP client; setting mClientCnt back to 0 lets the next remote-config
    ''' click start another client.
    ''' </summary>
    Private Sub clearInstanceNumber()
        mClientCnt = 0
    End Sub
    Private Sub tsmiRemoteConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiRemoteConfig.Click
        Dim clientHTTP As httpClient.Client
        Dim strHostIP As String
        Dim portNo As Decimal
        ' The port is handed to the client as its ToString text, e.g. 8080 becomes "8080".
        portNo = nudRemPort.Value
        clientHTTP = Nothing
        ' mClientCnt is 1 while a client runs, so clicks in that time do nothing.
        If (mClientCnt = 0) Then
            Try
                strHostIP = txtHostIP.Text
                strHostIP = ""
                strHostIP = txtHostIP.Text.ToUpper()
                If strHostIP.StartsWith("WWW.") Then
                    strHostIP = txtHostIP.Text.Substring(4)
                Else
                    strHostIP = txtHostIP.Text
                End If

                clientHTTP = New httpClient.Client(strHostIP, txtPath.Text, portNo.ToString(), "CL27", txtGrpName.Text, txtGrpKey.Text)
                mClientCnt = 1
            Catch
                ' Any error building the client clears the counter and ends silently.
                mClientCnt = 0
                Return
            End Try
            clientHTTP.Tag = Me
            Me.Enabled = False
            ' Run receives clearInstanceNumber as callback; the form was disabled just before and
            ' nothing in this handler enables it again.
            clientHTTP.Run(AddressOf Me.clearInstanceNumber)
            clientHTTP = Nothing
        End If
    End Sub

    Private Sub chkAi1Rec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAi1Rec.CheckedChanged
        ' Name, unit, scale and decimal-point fields are enabled exactly while the channel is
        ' recorded; channels 2 to 4 follow the same rule.
        If chkAi1Rec.Checked = True Then
            txtAi1Name.Enabled = True
            txtAi1Unit.Enabled = True
            txtAi1MaxScal.Enabled = True
            txtAi1MinScal.Enabled = True
            numAi1Point.Enabled = True
        Else
            txtAi1Name.Enabled = False
            txtAi1Unit.Enabled = False
            txtAi1MaxScal.Enabled = False
            txtAi1MinScal.Enabled = False
            numAi1Point.Enabled = False
        End If
    End Sub

    Private Sub chkAi2Rec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAi2Rec.CheckedChanged
        If chkAi2Rec.Checked = True Then
            txtAi2Name.Enabled = True
            txtAi2Unit.Enabled = True
            txtAi2MaxScal.Enabled = True
            txtAi2MinScal.Enabled = True
            numAi2Point.Enabled = True
        Else
            txtAi2Name.Enabled = False
            txtAi2Unit.Enabled = False
            txtAi2MaxScal.Enabled = False
            txtAi2MinScal.Enabled = False
            numAi2Point.Enabled = False
        End If
    End Sub

    Private Sub chkAi3Rec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAi3Rec.CheckedChanged
        If chkAi3Rec.Checked = True Then
            txtAi3Name.Enabled = True
            txtAi3Unit.Enabled = True
            txtAi3MaxScal.Enabled = True
            txtAi3MinScal.Enabled = True
            numAi3Point.Enabled = True
        Else
            txtAi3Name.Enabled = False
            txtAi3Unit.Enabled = False
            txtAi3MaxScal.Enabled = False
            txtAi3MinScal.Enabled = False
            numAi3Point.Enabled = False
        End If
    End Sub

    Private Sub chkAi4Rec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAi4Rec.CheckedChanged
        If chkAi4Rec.Checked = True Then
            txtAi4Name.Enabled = True
            txtAi4Unit.Enabled = True
            txtAi4MaxScal.Enabled = True
            txtAi4MinScal.Enabled = True
            numAi4Point.Enabled = True
        Else
            txtAi4Name.Enabled = False
            txtAi4Unit.Enabled = False
            txtAi4MaxScal.Enabled = False
            txtAi4MinScal.Enabled = False
            numAi4Point.Enabled = False
        End If
    End Sub

    Private Sub chkDi1Rec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDi1Rec.CheckedChanged
        ' While recorded, the counter and status options, the fields and the total box are
        ' enabled.
        If chkDi1Rec.Checked = True Then
            radDi1Counter.Enabled = True
            radDi1Status.Enabled = True
            txtDi1Name.Enabled = True
            txtDi1Unit.Enabled = True
            txtDi1Multiply.Enabled = True
            numDi1Point.Enabled = True
            chkTot1Rec.Enabled = True
            txtTot1Name.Enabled = True
            ' Overrides the True just set above, so the total name is enabled only when the total
            ' box is ticked.
            If chkTot1Rec.Checked = True Then
                txtTot1Name.Enabled = True
            Else
                txtTot1Name.Enabled = False
            End If
        Else
            radDi1Counter.Enabled = False
            radDi1Status.Enabled = False
            txtDi1Name.Enabled = False
            txtDi1Unit.Enabled = False
            txtDi1Multiply.Enabled = False
            numDi1Point.Enabled = False
            chkTot1Rec.Enabled = False
            txtTot1Name.Enabled = False
            ' Unticking raises chkTot1Rec_CheckedChanged, which disables the total name again; a
            ' total is never left ticked for an input that is not recorded.
            If chkTot1Rec.Checked = True Then
                chkTot1Rec.Checked = False
            End If
        End If
    End Sub

    Private Sub chkDi2Rec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDi2Rec.CheckedChanged
        ' Same rules as the first digital input, applied to the second input's controls and total.
        If chkDi2Rec.Checked = True Then
            radDi2Counter.Enabled = True
            radDi2Status.Enabled = True
            txtDi2Name.Enabled = True
            txtDi2Unit.Enabled = True
            txtDi2Multiply.Enabled = True
            numDi2Point.Enabled = True
            chkTot2Rec.Enabled = True
            txtTot2Name.Enabled = True
            If chkTot2Rec.Checked = True Then
                txtTot2Name.Enabled = True
            Else
                txtTot2Name.Enabled = False
            End If
        Else
            radDi2Counter.Enabled = False
            radDi2Status.Enabled = False
            txtDi2Name.Enabled = False
            txtDi2Unit.Enabled = False
            txtDi2Multiply.Enabled = False
            numDi2Point.Enabled = False
            chkTot2Rec.Enabled = False
            txtTot2Name.Enabled = False
            If chkTot2Rec.Checked = True Then
                chkTot2Rec.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Also wired to CausesValidationChanged, so a change of that property re-syncs the name field;
    ''' the second total handles CheckedChanged only.
    ''' </summary>
    Private Sub chkTot1Rec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTot1Rec.CheckedChanged, chkTot1Rec.CausesValidationChanged
        If chkTot1Rec.Checked = True Then
            txtTot1Name.Enabled = True
        Else
            txtTot1Name.Enabled = False
        End If
    End Sub

    Private Sub chkTot2Rec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTot2Rec.CheckedChanged
        If chkTot2Rec.Checked = True Then
            txtTot2Name.Enabled = True
        Else
            txtTot2Name.Enabled = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreTot.Click
        ' Wired to btnPreTot; the preset dialog is modal, so this form waits until it closes.
        frmPreset.ShowDialog()
    End Sub


    Private Sub tsmiUpgradeFirmware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiUpgradeFirmware.Click
        Dim isd As DialogResult
        Dim passwordFrm As frmPassword
        passwordFrm = New frmPassword
        isd = passwordFrm.ShowDialog()
        If isd <> Windows.Forms.DialogResult.OK Then
            Return
        End If
        ' OK alone is not enough; the dialog's match flag must also be True before the boot
        ' command is sent.
        If passwordFrm.match = False Then
            MessageBox.Show("Wrong Password", "Information", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Dim strResponse As String

        ' An empty string means no reply; ERROR is tested before OK, so a reply holding both is
        ' treated as an error. Only an OK reply closes the port and this form; a reply with
        ' neither does nothing.
        strResponse = SendCommandWS("WS+BOOT", 3000)
        If strResponse = "" Then
            Return
        End If

        If strResponse.Contains("ERROR") Then
            Return
        ElseIf strResponse.Contains("OK") Then
            ClosePort()
            Me.Close()
        End If
    End Sub


    Private Sub btnHwWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHwWrite.Click
        Dim bytData() As Byte

        Try
            Me.Cursor = Cursors.WaitCursor

            ''====================================================================================================
            ''Write Hardware
            EnableFrm(False)
            ' Version is taken from the text box into dataCfg before WriteHardware runs.
            dataCfg.Version = txtHwVer.Text
            If WriteHardware() = False Then
                MessageBox.Show("Can not write module.", "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            ''Save Config
            bytData = SendCommand(enmPID.SaveConfig, 0, Nothing, 10000, 1, "")
            ' Save and reboot are sent only after WriteHardware succeeds; each failure stops the
            ' sequence with its own message.
            If bytData Is Nothing Then
                MessageBox.Show("Can not save module.", "Save module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            ElseIf bytData(0) = enmPID.No_Ack Then
                MessageBox.Show("Can not save module. Module No Ack.", "Save module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            ''Reboot
            bytData = SendCommand(enmPID.ResetSystem, 0, Nothing, 10000, 1, "")
            If bytData Is Nothing Then
                MessageBox.Show("Can not reboot module.", "Save module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            ' Only Ack goes on to reopen the port; No_Ack shows a message and any other first byte
            ' ends silently.
            If bytData(0) = enmPID.Ack Then
                '' Close Port
                Try
                    SerialPort1.Close()
                Catch ex As Exception When Err.Number = 57
                    ' Error 57 retries the close once; any other close error ends the handler
                    ' through Finally without reopening.
                    SerialPort1.Close()
                Catch ex As Exception
                    ShowTssl("Error! Sub tsbReboot_Click : " & ex.Message)
                    Return
                End Try

                ' The port stays closed through Delay(10000, True) after the reset is
                ' acknowledged, before reopening.
                Delay(10000, True)

                '' Open Port
                Try
                    SerialPort1.Open()
                Catch exA As Exception
                    Try
                        ' A failed Open is retried once straight away; a second failure marks the
                        ' connection as off through DisplayConON(False).
                        SerialPort1.Open()
                    Catch exH As Exception
                        DisplayConON(False)
                        MessageBox.Show("Can't Open Port. Please Check Connection Cable.", "Error! Open Port - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ShowTssl("Can't Open Port.")
                        Return
                    End Try
                End Try
                '=======================
                MessageBox.Show("Successfully. Write Module.", "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ShowTssl("Successfully. Write Module.")
            ElseIf bytData(0) = enmPID.No_Ack Then
                MessageBox.Show("Can not reboot module. Module No Ack.", "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ''End Save Config

        Catch ex As Exception
            MessageBox.Show("Error! Sub btnWriteSerial_Click : " & ex.Message, "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ShowTssl("Error! Sub btnWriteSerial_Click")
        Finally
            ' Re-enables the form on every path, including the early Returns above.
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class
