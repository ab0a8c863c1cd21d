' Sends the edited configuration to a module over SerialPort1 and restarts it, and drives the form
' controls used while editing. A full write validates the form, writes each configuration block
' through WriteData with a progress window, sends two raw register writes and then a save command
' and a reboot command. After the reboot is acknowledged the port is closed, the code waits for
' the module to restart, and the port is reopened. Each long operation disables the form and sets
' the wait cursor, and restores both in a Finally block. The handlers share dataCfg, SerialPort1
' and DayCurrent with the rest of frmMain.
Option Explicit On
Imports System.IO
Imports System.IO.Ports
Imports Updater
Imports Client
Imports CL27.clsClt27v2_0_0


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Answering No to the first prompt returns before the Try, so the cursor and form state are
    ''' never touched. Every later Exit Sub, including Cancel in dlgQuesWr, passes through the outer
    ''' Finally, which re-enables the form.
    ''' </summary>
    Private Sub tsbWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbWrite.Click
        If MsgBox("Do you want to write config?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            EnableFrm(False)
            Dim SuccessOnly As Boolean = False
            Dim Result As DialogResult
            ' Cancel aborts the write. OK writes without block &H2C. Yes writes &H2C first. Any
            ' other result leaves SuccessOnly False, which behaves like OK.
            Result = dlgQuesWr.ShowDialog()
            If Result = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            ElseIf Result = Windows.Forms.DialogResult.OK Then
                SuccessOnly = False
            ElseIf Result = Windows.Forms.DialogResult.Yes Then
                SuccessOnly = True
            End If

            ' SaveFrmControl must succeed before anything is sent. When it returns False, no byte
            ' reaches the module.
            If SaveFrmControl() = False Then
                MessageBox.Show("Not Successfully. Write Module.", "Write Module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ShowTssl("Not Successfully. Write Module.")
                Exit Sub
            End If

            ' The transfer window's btnCancel is passed to every WriteData call. pgbStatus
            ' advances one step per successful block. A failed block exits here, and the Finally
            ' blocks close this window and re-enable the form, so save and reboot are never
            ' reached.
            Dim frmTrans As New frmTransfer("Write")

            Try
                frmTrans.Show()
                Delay(100, False)


                ' Blocks are written in a fixed, non-ascending order: &H02, &H03-&H0A, &H0D,
                ' &H14-&H22, &H49, &H25-&H2A, &H10-&H13, &H2D-&H40, &H41-&H44, &H46-&H48,
                ' &H4A-&H4B. That is 65 calls, or 66 with &H2C. Reordering the loops changes the
                ' order in which the module receives them.
                If SuccessOnly Then
                    If WriteData(CByte(&H2C), frmTrans.btnCancel) = False Then Exit Sub
                    frmTrans.pgbStatus.PerformStep()
                End If

                If WriteData(CByte(&H2), frmTrans.btnCancel) = False Then Exit Sub
                frmTrans.pgbStatus.PerformStep()

                ' Each loop counter is a Byte, and both bounds are inclusive. For example, &H03 To
                ' &HA sends 8 blocks.
                For i As Byte = &H3 To CByte(&HA)
                    If WriteData(i, frmTrans.btnCancel) = False Then Exit Sub
                    frmTrans.pgbStatus.PerformStep()
                Next

                If WriteData(CByte(&HD), frmTrans.btnCancel) = False Then Exit Sub
                frmTrans.pgbStatus.PerformStep()

                For i As Byte = &H14 To CByte(&H22)
                    If WriteData(i, frmTrans.btnCancel) = False Then Exit Sub
                    frmTrans.pgbStatus.PerformStep()
                Next

                If WriteData(CByte(&H49), frmTrans.btnCancel) = False Then Exit Sub
                frmTrans.pgbStatus.PerformStep()

                For i As Byte = &H25 To CByte(&H2A)
                    If WriteData(i, frmTrans.btnCancel) = False Then Exit Sub
                    frmTrans.pgbStatus.PerformStep()
                Next

                For i As Byte = &H10 To CByte(&H13)
                    If WriteData(i, frmTrans.btnCancel) = False Then Exit Sub
                    frmTrans.pgbStatus.PerformStep()
                Next

                For i As Byte = CByte(&H2D) To CByte(&H40)
                    If WriteData(i, frmTrans.btnCancel) = False Then Exit Sub
                    frmTrans.pgbStatus.PerformStep()
                Next

                For i As Byte = CByte(&H41) To CByte(&H44)
                    If WriteData(i, frmTrans.btnCancel) = False Then Exit Sub
                    frmTrans.pgbStatus.PerformStep()
                Next

                For i As Byte = CByte(&H46) To CByte(&H48)
                    If WriteData(i, frmTrans.btnCancel) = False Then Exit Sub
                    frmTrans.pgbStatus.PerformStep()
                Next

                For i As Byte = CByte(&H4A) To CByte(&H4B)
                    If WriteData(i, frmTrans.btnCancel) = False Then Exit Sub
                    frmTrans.pgbStatus.PerformStep()
                Next



                Dim bt As Byte = Nothing
                Dim str1 As String = ""
                Dim str2 As String = ""

                ' The payload is the hex text of display 1's TotalName, built with length argument
                ' 16, followed by one byte: 01 when TotalCtrl is set and 00 otherwise. It is
                ' appended to the fixed prefix passed to SendCommandREG.
                str2 = clsFunc.StrToHex(dataCfg.Dis(1).TotalName, 16)
                If dataCfg.Dis(1).TotalCtrl = True Then bt = &H1 Else bt = &H0
                str2 &= clsFunc.bytToHex(bt)

                ' Only a reply containing "OK" updates the status bar. Any other reply is ignored,
                ' and the sequence continues to the next write and to saving.
                str1 = SendCommandREG("W", "15000011" & str2, &H1, -1)
                If str1.Contains("OK") Then
                    ShowTssl("Write Succeed.")
                End If

                ' This is the same payload layout for display 2, sent with its own fixed prefix.
                str2 = clsFunc.StrToHex(dataCfg.Dis(2).TotalName, 16)
                If dataCfg.Dis(2).TotalCtrl = True Then bt = &H1 Else bt = &H0
                str2 &= clsFunc.bytToHex(bt)

                str1 = SendCommandREG("W", "15400011" & str2, &H1, -1)
                If str1.Contains("OK") Then
                    ShowTssl("Write Succeed.")
                End If

            Catch ex As Exception
                ' Any exception during the block writes ends the sub here. The inner Finally
                ' closes the transfer window, and the save and reboot are skipped.
                MessageBox.Show("Error! Sub tsbWrite_Click : " & ex.Message, "Write module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Finally
                frmTrans.Close()
            End Try


            ' Save and Reboot Modul

            Dim dataOut2() As Byte

            ' The save must be confirmed before rebooting. Nothing means there was no reply.
            ' Otherwise only the first byte of the reply is checked. A first byte other than NoAck
            ' lets the reboot go ahead.
            dataOut2 = SendCommand(enmPID.SaveModule, &H0, Nothing, 10000, &H1, "")
            If dataOut2 Is Nothing Then
                MessageBox.Show("Can not save module.", "Save module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf dataOut2(0) = enmPID.NoAck Then
                MessageBox.Show("Can not save module. Module No Ack.", "Save module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            dataOut2 = SendCommand(enmPID.Reboot, &H0, Nothing, 10000, &H1, "")
            If dataOut2 Is Nothing Then
                MessageBox.Show("Can not reboot module.", "Save module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf dataOut2(0) = enmPID.Ack Then
                Try
                    SerialPort1.Close()
                Catch ex As Exception When Err.Number = 57
                    SerialPort1.Close()

                Catch ex As Exception
                    ShowTssl("Error! Sub tsbReboot_Click : " & ex.Message)
                    Exit Sub
                End Try
                Delay(13000, True)

                Try
                    ' Open is tried twice. If both attempts fail, the connection display is
                    ' switched off and the sub ends without the success message below.
                    SerialPort1.Open()
                Catch ex As Exception
                    Try
                        SerialPort1.Open()
                    Catch ex2 As Exception
                        DisplayConON(False)
                        MessageBox.Show("Can't Open Port. Please Check Connection Cable.", "Error! Open Port" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ShowTssl("Can't Open Port.")
                        Exit Sub
                    End Try
                End Try

                MessageBox.Show("Successfully. Write Module.", "Write module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ShowTssl("Successfully. Write Module.")

                ' This is the only path that ends with the success message. A reboot reply whose
                ' first byte is neither Ack nor NoAck falls past these branches and shows nothing.
                Exit Sub
            ElseIf dataOut2(0) = enmPID.NoAck Then
                MessageBox.Show("Can not reboot module. Module No Ack.", "Write module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

        Catch ex As Exception
            MessageBox.Show("Error! Sub tsbWrite_Click : " & ex.Message, "Write module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ShowTssl("Error! Sub tsbWrite_Click")
            Exit Sub
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Clicking a day node selects that day's list from dataCfg.DayLists. Clicking a direct child
    ''' of a day node selects its parent's day. Clicking any other node leaves DayCurrent as it was.
    ''' RefreshDayCurrent runs in every case.
    ''' </summary>
    Private Sub trvScd_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvScd.NodeMouseClick
        Dim strName As String = ""

        strName = e.Node.Text
        Select Case strName
            Case "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday"
                DayCurrent = dataCfg.DayLists(strName)
                ' The jump skips the parent lookup once the clicked node itself is a day.
                GoTo Refresh
        End Select

        strName = e.Node.Parent.Text
        Select Case strName
            Case "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday"
                DayCurrent = dataCfg.DayLists(strName)
        End Select

Refresh:
        RefreshDayCurrent()
    End Sub

    ''' <summary>
    ''' The reboot sequence matches the end of tsbWrite_Click, with two differences. The success
    ''' message appears before the port is reopened. After reopening, the configuration is read
    ''' back.
    ''' </summary>
    Private Sub tsbReboot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbReboot.Click
        If MsgBox("Do you want to reboot this module?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        EnableFrm(False)

        Try

            ' Nothing means there was no reply. Otherwise only the first byte is compared with Ack
            ' and NoAck. Any other value produces no message.
            Dim dataOut() As Byte = SendCommand(enmPID.Reboot, &H0, Nothing, 10000, &H1, "")
            If dataOut Is Nothing Then
                MessageBox.Show("Can not reboot module.", "Reboot module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf dataOut(0) = enmPID.Ack Then

                Try
                    SerialPort1.Close()
                Catch ex As Exception When Err.Number = 57
                    SerialPort1.Close()

                Catch ex As Exception
                    ShowTssl("Error! Sub tsbReboot_Click : " & ex.Message)
                    Exit Sub
                End Try

                ' Delay(13000, True) waits for the module to restart while the port is closed.
                Delay(13000, True)
                MessageBox.Show("Successfully. Reboot Module.", "Reboot Module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ShowTssl("Successfully. Reboot Module.")

                Try
                    SerialPort1.Open()
                Catch ex As Exception
                    Try
                        SerialPort1.Open()
                    Catch ex2 As Exception
                        DisplayConON(False)
                        MessageBox.Show("Can't Open Port. Please Check Connection Cable.", "Error! Open Port" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ShowTssl("Can't Open Port.")
                    End Try
                Finally
                    ' This runs whether or not the reopen succeeded. The read-back goes through
                    ' tsmiRead_Click to tsbRead_Click, and only when the port actually opened.
                    If SerialPort1.IsOpen Then tsmiRead_Click(Nothing, Nothing)
                End Try
            ElseIf dataOut(0) = enmPID.NoAck Then
                MessageBox.Show("Can not reboot module. Module No Ack.", "Reboot module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Error! Sub tsbReboot_Click : " & ex.Message, "Reboot Module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ShowTssl("Error! Sub tsbReboot_Click")
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''Program Information''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub tsmiReboot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiReboot.Click
        ' The menu items reuse the toolbar handlers and pass Nothing for sender and e. This works
        ' because these handlers do not read either argument.
        tsbReboot_Click(Nothing, Nothing)
    End Sub

    Private Sub tsmiWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiWrite.Click
        tsbWrite_Click(Nothing, Nothing)
    End Sub

    Private Sub tsmiRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiRead.Click
        tsbRead_Click(Nothing, Nothing)
    End Sub

    ''Help File''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private Sub tsmiAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAbout.Click
        frmAbout1.ShowDialog()
    End Sub

    Public Shared Function GetAppPath() As String
        ' Returns the folder of the running assembly. The help path is built relative to this
        ' folder.
        GetAppPath = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
    End Function

    Private Sub tsmiViewHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiViewHelp.Click
        Try
            Dim pr As Process = New Process
            ' This backslash-joined path is used on non-Unix platforms. On Unix, both the program
            ' and the path are replaced below.
            pr.StartInfo.FileName = GetAppPath() & "\Help\" & InitialFileHelp
            ' Mono's shell execute on Linux never hands a document to xdg-open, so there the file
            ' is given to xdg-open itself.
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                ' The quotes keep a path containing spaces together as a single argument to
                ' xdg-open.
                pr.StartInfo.Arguments = """" & Path.Combine(GetAppPath(), "Help", InitialFileHelp) & """"
                pr.StartInfo.FileName = "xdg-open"
            End If
            ' A failure to start the process, on either platform, is reported by the message below
            ' and is not rethrown.
            pr.Start()
        Catch ex As Exception
            MessageBox.Show("Can't open Help File.", ProgramName & " - " & "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmbUpTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUpMode.SelectedIndexChanged
        ' "Schedule" enables the mode tabs, alarms, test and SMS panels and shows the schedule
        ' tab. "Interval" shows the interval tab and leaves the rest of the enabling to
        ' EnableDispUploadInv, using the current interval value. Any other text changes nothing.
        Select Case cmbUpMode.Text
            Case "Schedule"
                tbcUpMode.Enabled = True
                tbcUpMode.SelectedTab = tbcUpMode.TabPages.Item("tbpSchd")
                tbcAlarm.Enabled = True
                pnlTest.Enabled = True
                pnlSMSCmd.Enabled = True
            Case "Interval"
                tbcUpMode.Enabled = True
                tbcUpMode.SelectedTab = tbcUpMode.TabPages.Item("tbpInv")
                EnableDispUploadInv(CUInt(nudUpInv.Value))
        End Select
    End Sub

    Private Sub chkEnableRec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRecCH1.CheckedChanged, _
                                                                                                               chkRecCH2.CheckedChanged, _
                                                                                                               chkRecCH3.CheckedChanged, _
                                                                                                               chkRecCH4.CheckedChanged, _
                                                                                                               chkRecCH5.CheckedChanged, _
                                                                                                               chkRecCH6.CheckedChanged, _
                                                                                                               chkRecCH7.CheckedChanged
        Dim chk As CheckBox = CType(sender, CheckBox)
        ' A box whose Tag is "Edit" is ignored. Setting that Tag before changing Checked leaves
        ' the matching panel as it is.
        If chk.Tag = "Edit" Then Exit Sub

        ' chkEnaRec and pnlRecCH are parallel arrays, so a checkbox's position selects its panel.
        ' For example, the third checkbox in chkEnaRec toggles pnlRecCH(2).
        Dim Index As Integer = Array.IndexOf(chkEnaRec, chk)
        If chk.Checked = True Then
            pnlRecCH(Index).Enabled = True
        Else
            pnlRecCH(Index).Enabled = False
        End If
    End Sub

    Private Sub btnTeachMaxIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTeachMaxIn.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            EnableFrm(False)

            ' The combo's SelectedIndex is cast directly to enmTeachChannel, so the item order
            ' must match the enum values. Only this one block is written. No save or reboot
            ' follows.
            dataCfg.TeachMaxIn = CType(cmbTeachMaxIn.SelectedIndex, clsDataCfgV2_0_0.enmTeachChannel)

            ' A failed write exits without a message from this handler, and the Finally block
            ' still re-enables the form.
            If WriteData(clsDataCfgV2_0_0.enmDataCfgAddress.TeachMaxIn) = False Then Exit Sub
            ShowTssl("Successfully. Write Module.")

        Catch ex As Exception
            MessageBox.Show("Error! Sub btnTeachMaxIn_Click : " & ex.Message, "Write module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ShowTssl("Error! Sub btnTeachMaxIn_Click")
            Exit Sub
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnTeachMinIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTeachMinIn.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            EnableFrm(False)

            ' This mirrors the maximum teach. The combo index is cast straight to enmTeachChannel,
            ' and only the TeachMinIn block is written.
            dataCfg.TeachMinIn = CType(cmbTeachMinIn.SelectedIndex, clsDataCfgV2_0_0.enmTeachChannel)

            If WriteData(clsDataCfgV2_0_0.enmDataCfgAddress.TeachMinIn) = False Then Exit Sub
            ShowTssl("Successfully. Write Module.")

        Catch ex As Exception
            MessageBox.Show("Error! Sub btnTeachMinIn_Click : " & ex.Message, "Write module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ShowTssl("Error! Sub btnTeachMinIn_Click")
            Exit Sub
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub btnAi1Cal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAi1Cal.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            EnableFrm(False)

            ' Only analog input 1 is calibrated here. txtAiCals(0) holds its span and txtAiCals(1)
            ' its zero. If either is not numeric, the handler exits silently before dataCfg
            ' changes.
            If IsNumeric(txtAiCals(0).Text) = False Or _
               IsNumeric(txtAiCals(1).Text) = False Then Exit Sub

            dataCfg.Ais(1).Span = Single.Parse(txtAiCals(0).Text)
            dataCfg.Ais(1).Zero = Single.Parse(txtAiCals(1).Text)

            ' Success shows no message. Only a failed write is reported.
            If WriteData(clsDataCfgV2_0_0.enmDataCfgAddress.AiCalibration) Then
            Else
                MessageBox.Show("Can not write module.", "Write module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

        Catch ex As Exception
            MessageBox.Show("Error! Sub btnAi1Cal_Click : " & ex.Message, "Write module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ShowTssl("Error! Sub btnAi1Cal_Click")
            Exit Sub
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub txtAiCals_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAi1Span.LostFocus, _
                                                                                                        txtAi1Zero.LostFocus, _
                                                                                                        txtAi2Span.LostFocus, _
                                                                                                        txtAi2Zero.LostFocus, _
                                                                                                        txtAi3Span.LostFocus, _
                                                                                                        txtAi3Zero.LostFocus, _
                                                                                                        txtAi4Span.LostFocus, _
                                                                                                        txtAi4Zero.LostFocus
        Dim txt As TextBox = CType(sender, TextBox)

        If IsNumeric(txt.Text) = False Then
            ' txtAiCals is ordered span then zero for each input. Even index 2k restores
            ' Ais(k+1).Span and odd index 2k+1 restores Ais(k+1).Zero. For example, index 5
            ' restores Ais(3).Zero. Non-numeric text is replaced by the stored value, and numeric
            ' text is left unchanged.
            Select Case Array.IndexOf(txtAiCals, txt)
                Case 0
                    txt.Text = dataCfg.Ais(1).Span.ToString
                Case 1
                    txt.Text = dataCfg.Ais(1).Zero.ToString
                Case 2
                    txt.Text = dataCfg.Ais(2).Span.ToString
                Case 3
                    txt.Text = dataCfg.Ais(2).Zero.ToString
                Case 4
                    txt.Text = dataCfg.Ais(3).Span.ToString
                Case 5
                    txt.Text = dataCfg.Ais(3).Zero.ToString
                Case 6
                    txt.Text = dataCfg.Ais(4).Span.ToString
                Case 7
                    txt.Text = dataCfg.Ais(4).Zero.ToString
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Saves and then reboots the module with the same checks as the end of tsbWrite_Click, but
    ''' waits 10000 instead of 13000 before reopening the port. Save must not report NoAck before
    ''' the reboot is sent. A missing or NoAck reply shows a message and stops.
    ''' </summary>
    Private Sub SaveAndReboot()
        Dim dataOut() As Byte

        dataOut = SendCommand(enmPID.SaveModule, &H0, Nothing, 10000, &H1, "")
        If dataOut Is Nothing Then
            MessageBox.Show("Can not save module.", "Save module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf dataOut(0) = enmPID.NoAck Then
            MessageBox.Show("Can not save module. Module No Ack.", "Save module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        dataOut = SendCommand(enmPID.Reboot, &H0, Nothing, 10000, &H1, "")
        If dataOut Is Nothing Then
            MessageBox.Show("Can not reboot module.", "Save module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf dataOut(0) = enmPID.Ack Then
            Try
                SerialPort1.Close()
            Catch ex As Exception When Err.Number = 57
                SerialPort1.Close()

            Catch ex As Exception
                ShowTssl("Error! Sub tsbReboot_Click : " & ex.Message)
                Exit Sub
            End Try
            Delay(10000, True)

            Try
                ' Open is tried twice. If both attempts fail, the connection display is turned off
                ' and the success message below is skipped.
                SerialPort1.Open()
            Catch ex As Exception
                Try
                    SerialPort1.Open()
                Catch ex2 As Exception
                    DisplayConON(False)
                    MessageBox.Show("Can't Open Port. Please Check Connection Cable.", "Error! Open Port" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ShowTssl("Can't Open Port.")
                    Exit Sub
                End Try
            End Try

            MessageBox.Show("Successfully. Write Module.", "Write module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ShowTssl("Successfully. Write Module.")

        ElseIf dataOut(0) = enmPID.NoAck Then
            MessageBox.Show("Can not reboot module. Module No Ack.", "Write module" & " - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
    End Sub


End Class
