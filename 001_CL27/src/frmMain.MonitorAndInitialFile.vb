' Event handlers and helpers on the main form for the device. They write the serial number and
' calibration values and read live values back. They also toggle controls for each input channel,
' save an XML initial file and run a repeated-read test. Each button handler follows the same
' pattern: it shows a wait cursor, calls EnableFrm(False), copies textbox values into dataCfg,
' calls a write or command helper, and restores the form in Finally. Every device exchange goes
' through SendCommand, SendCommandBase or SendCommandREG. A Nothing reply is treated as a failed
' exchange, and byte 0 is compared with enmPID.Ack or enmPID.No_Ack.
Imports System.Text
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Xml

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub btnWriteSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteSerial.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            EnableFrm(False)

            ' A non-numeric serial exits silently. The Finally block still re-enables the form and
            ' resets the cursor.
            If IsNumeric(txtSerialNum.Text) = False Then Exit Sub
            dataCfg.SerialNumber = txtSerialNum.Text

            Dim _chk As Boolean = WriteSerial()
            If _chk = False Then
                MessageBox.Show("Can not write module.", "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim _RX() As Byte

            ' The order is fixed: WriteSerial, then SaveData, then Reboot. The reboot is only
            ' attempted when the save reply's first byte is not No_Ack.
            _RX = SendCommand(enmPID.SaveData, 0, Nothing, 10000, 1, "")
            If _RX Is Nothing Then
                MessageBox.Show("Can not save module.", "Save module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If _RX(0) <> enmPID.No_Ack Then
                _RX = SendCommand(enmPID.Reboot, 0, Nothing, 10000, 1, "")
                If _RX Is Nothing Then
                    MessageBox.Show("Can not reboot module.", "Save module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                ' Only an Ack reboot reply leads to the port close, wait and reopen. A No_Ack gets
                ' a message, and any other first byte ends the handler with no message.
                If _RX(0) = enmPID.Ack Then
                    Try
                        SerialPort1.Close()
                    Catch ex As Exception When Err.Number = 57
                        SerialPort1.Close()
                    Catch ex As Exception
                        ShowTssl("Error! Sub tsbReboot_Click : " & ex.Message)
                        Exit Sub
                    End Try
                    ' The port stays closed for the 10000 ms passed to Delay, then it is reopened.
                    ' Opening is tried twice before the connection is shown as off.
                    Delay(10000, True)
                    Try
                        SerialPort1.Open()
                    Catch ex As Exception
                        Try
                            SerialPort1.Open()
                        Catch ex1 As Exception
                            DisplayConON(False)
                            MessageBox.Show("Can't Open Port. Please Check Connection Cable.", "Error! Open Port - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ShowTssl("Can't Open Port.")
                            Exit Sub
                        End Try
                    End Try

                    MessageBox.Show("Successfully. Write Module.", "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ShowTssl("Successfully. Write Module.")
                ElseIf _RX(0) = enmPID.No_Ack Then
                    MessageBox.Show("Can not reboot module. Module No Ack.", "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("Can not save module. Module No Ack.", "Save module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Error! Sub btnWriteSerial_Click : " & ex.Message, "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ShowTssl("Error! Sub btnWriteSerial_Click")
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub btnMonRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonRead.Click
        Me.Cursor = Cursors.WaitCursor
        EnableFrm(False)
        Try
            Dim _chk As Boolean = ReadValue()
            If _chk = True Then
                ShowTssl("Successfully. Read value module.")
            Else
                MessageBox.Show("Not Successfully. Read value module", "Read value module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ShowTssl("Error! Sub tsmiRead_Click : " & ex.Message)
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Formats v to p decimal places. F1 and F2 truncate toward negative infinity with Math.Floor.
    ''' F0, F3 and the fallback round with CInt, which uses banker's rounding. For example, F1 on
    ''' 12.36 gives Floor(123.6)=123, which becomes "12.3", while F1 on -1.23 gives -13, which
    ''' becomes "-1.3". CInt throws OverflowException when v scaled by 1000 (or 10 or 100) falls
    ''' outside the Int32 range. Any p above 3 is formatted like F3.
    ''' </summary>
    Private Function get_float_format(ByVal v As Single, ByVal p As Byte) As String
        Dim rtn As String = ""
        Dim v_int32 As Int64 = 0
        Dim v_flr As Single = 0
        Select Case p
            Case 0 'F0
                ' F0 rounds v*1000 to an integer and then truncates toward zero with integer
                ' division. For example, 12.3456 gives 12346, which becomes 12, and -2.7 gives
                ' -2700, which becomes -2.
                v_int32 = CInt(v * 1000)
                v_int32 = CInt(v_int32 \ 1000)
                rtn = v_int32.ToString
            Case 1 'F1
                ' Single arithmetic can put v*10 just below a whole number, so Floor may come out
                ' one step lower than the typed decimal suggests.
                v_int32 = CInt(Math.Floor(v * 10))
                v_flr = v_int32 / 10
                rtn = v_flr.ToString
            Case 2 'F2
                v_int32 = CInt(Math.Floor(v * 100))
                v_flr = v_int32 / 100
                rtn = v_flr.ToString
            Case 3 'F3
                v_int32 = CInt(v * 1000)
                v_flr = v_int32 / 1000
                rtn = v_flr.ToString
            Case Else
                v_int32 = CInt(v * 1000)
                v_flr = v_int32 / 1000
                rtn = v_flr.ToString
        End Select
        Return rtn
    End Function
    ''' <summary>
    ''' Fills the monitor textboxes from two reads. The first is a binary value reply from
    ''' SendCommand. The second is a register dump from SendCommandREG, which supplies the totals,
    ''' signal and digital values. It returns False on a missing first reply or on any exception. A
    ''' Bits index outside 0–3 from a decimal-point control raises an exception that the general
    ''' Catch reports.
    ''' </summary>
    Private Function ReadValue() As Boolean
        Dim Bits() As String = {"F0", "F1", "F2", "F3"}
        Try
            Dim _RX() As Byte

            _RX = SendCommand(enmPID.ReadValue, 43, Nothing, 10000, 1, "")
            ' The values are cleared on a failed read so that stale readings from a previous read
            ' are not left on screen.
            If _RX Is Nothing Then
                txtAi1Value.Clear()
                txtAi2Value.Clear()
                txtAi3Value.Clear()
                txtAi4Value.Clear()

                txtAo1Value.Clear()
                txtAo2Value.Clear()
                txtAo3Value.Clear()
                txtAo4Value.Clear()

                txtDi1Value.Clear()
                txtDi2Value.Clear()

                txtNumRec.Clear()
                txtMaxRec.Clear()
                Return False
            End If

            ' Fixed reply layout: four UInt16 at offsets 0–6, four Singles at 8–20, two digital
            ' Singles at 24 and 28, and two UInt32 record counters at 32 and 36.
            Dim i1 As UInt16 = Func.ToUInt16(_RX, 0)
            Dim i2 As UInt16 = Func.ToUInt16(_RX, 2)
            Dim i3 As UInt16 = Func.ToUInt16(_RX, 4)
            Dim i4 As UInt16 = Func.ToUInt16(_RX, 6)

            Dim v1 As Single = Func.ToSng(_RX, 8)
            Dim v2 As Single = Func.ToSng(_RX, 12)
            Dim v3 As Single = Func.ToSng(_RX, 16)
            Dim v4 As Single = Func.ToSng(_RX, 20)

            Dim di1 As Single = Func.ToSng(_RX, 24)
            Dim di2 As Single = Func.ToSng(_RX, 28)
            Dim ta1 As UInt32 = Func.ToUInt32(_RX, 32)
            Dim ta2 As UInt32 = Func.ToUInt32(_RX, 36)

            ' Hex gives uppercase hex without leading zeros, so 4095 is shown as "FFF".
            txtAi1Value.Text = Hex(i1)
            txtAi2Value.Text = Hex(i2)
            txtAi3Value.Text = Hex(i3)
            txtAi4Value.Text = Hex(i4)

            ' The NumericUpDown Value is a Decimal and is narrowed to the Byte parameter. It
            ' selects the number of decimals for each channel.
            txtAo1Value.Text = get_float_format(v1, numAi1Point.Value)
            txtAo2Value.Text = get_float_format(v2, numAi2Point.Value)
            txtAo3Value.Text = get_float_format(v3, numAi3Point.Value)
            txtAo4Value.Text = get_float_format(v4, numAi4Point.Value)


            Dim i_tot1 As UInt32
            Dim i_tot2 As UInt32
            Dim v_sig As Single
            Dim rtn As String = ""
            rtn = SendCommandREG("R", "01200060", 1, -1)
            ' When the register read returns an empty string, the totals and signal stay 0, and
            ' di1 and di2 keep the values decoded from the binary reply above. Otherwise the
            ' register values replace them.
            If rtn <> "" Then
                i_tot1 = clsFunc.HexSubUInt(rtn, 8, 4)
                i_tot2 = clsFunc.HexSubUInt(rtn, 12, 4)
                di1 = clsFunc.HexSubSng(rtn, 80, 4)
                di2 = clsFunc.HexSubSng(rtn, 84, 4)
                v_sig = clsFunc.HexSubSng(rtn, 48, 4)
            End If

            ' A digital input in status mode always shows a whole number. In counter mode its
            ' decimal-point control picks the format.
            If radDi1Status.Checked Then
                txtDi1Value.Text = di1.ToString(Bits(0))
            Else
                txtDi1Value.Text = di1.ToString(Bits(numDi1Point.Value))
            End If
            txtTot1Value.Text = i_tot1.ToString(Bits(0))

            If radDi2Status.Checked Then
                txtDi2Value.Text = di2.ToString(Bits(0))
            Else
                txtDi2Value.Text = di2.ToString(Bits(numDi2Point.Value))
            End If
            txtTot2Value.Text = i_tot2.ToString(Bits(0))


            txtNumRec.Text = ta1.ToString
            txtMaxRec.Text = ta2.ToString
            txtSignal.Text = v_sig.ToString(Bits(2))
            Return True
        Catch ex As Exception When Err.Number = 57
            MessageBox.Show("Error! Func ReadModuleConfig : Error Connection.", "Error! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Catch ex As Exception
            MessageBox.Show("Error! Func ReadModuleConfig : " & ex.ToString, "Error! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Counter mode shows the multiplier, decimal-point and totaliser controls and hides the
    ''' low-message fields. Status mode does the reverse and unchecks chkTot1Rec, so totaliser
    ''' recording cannot stay selected while its checkbox is hidden.
    ''' </summary>
    Private Sub radDi1Counter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDi1Counter.CheckedChanged
        If radDi1Counter.Checked = True Then
            pnlDi1Hide.Visible = False
            txtBi1MsgLo.Visible = False
            lblBi1MsgLo.Visible = False
            lbDi1Multiply.Visible = True
            lbDi1Point.Visible = True
            txtDi1Multiply.Visible = True
            numDi1Point.Visible = True
            chkTot1Rec.Visible = True
            lbTot1Name.Visible = True
            txtTot1Name.Visible = True
        Else
            pnlDi1Hide.Visible = True
            txtBi1MsgLo.Visible = True
            lblBi1MsgLo.Visible = True
            lbDi1Multiply.Visible = False
            lbDi1Point.Visible = False
            txtDi1Multiply.Visible = False
            numDi1Point.Visible = False
            chkTot1Rec.Visible = False
            lbTot1Name.Visible = False
            txtTot1Name.Visible = False
            chkTot1Rec.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Same counter/status switch as for channel 1, applied to the channel-2 controls.
    ''' </summary>
    Private Sub radDi2Counter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDi2Counter.CheckedChanged
        If radDi2Counter.Checked = True Then
            pnlDi2Hide.Visible = False
            txtBi2MsgLo.Visible = False
            lblBi2MsgLo.Visible = False
            lbDi2Multiply.Visible = True
            lbDi2Point.Visible = True
            txtDi2Multiply.Visible = True
            numDi2Point.Visible = True
            chkTot2Rec.Visible = True
            lbTot2Name.Visible = True
            txtTot2Name.Visible = True
        Else
            pnlDi2Hide.Visible = True
            txtBi2MsgLo.Visible = True
            lblBi2MsgLo.Visible = True
            lbDi2Multiply.Visible = False
            lbDi2Point.Visible = False
            txtDi2Multiply.Visible = False
            numDi2Point.Visible = False
            chkTot2Rec.Visible = False
            lbTot2Name.Visible = False
            txtTot2Name.Visible = False
            chkTot2Rec.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The RTC dialog is shown on every path, even after a failed read or an out-of-range year. The
    ''' accepted years are 2009–2073. The message switches to 2552/2616 (each 543 greater) when
    ''' Func.CalendaPC is not Christian.
    ''' </summary>
    Private Sub tsmiRTC_Click(ByVal sender As Object, ByVal e As EventArgs)
        If frmRTC.ReadRTC() = False Then
            MessageBox.Show("Cann't Read RealTimeClock. Please Try Again.", "Error! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf dataCfg.RTC.Year < 2009 Then
            MessageBox.Show("Program can't Support  Year Less than " & IIf(Func.CalendaPC() = Func.enmCalenda.Christian, "2009", "2552") & ". Please Set Date & Time Again.", "Warning! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf dataCfg.RTC.Year > 2073 Then
            MessageBox.Show("Program can't Support  Year More than " & IIf(Func.CalendaPC() = Func.enmCalenda.Christian, "2073", "2616") & ". Please Set Date & Time Again.", "Warning! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Dim frmTS As New frmRTC()
        frmTS.ShowDialog()
    End Sub

    ''' <summary>
    ''' Always validates column 0 of the edited row, whichever cell was edited. Nothing becomes an
    ''' empty string. Non-numeric text, or any text with '.', '-' or '+', is blanked, so signs and
    ''' decimals are rejected. IsNumeric still accepts some other forms, such as exponent notation
    ''' like "1e5".
    ''' </summary>
    Private Sub dgvInputTels_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRecps.CellEndEdit
        Dim _dgvCur As DataGridView = sender
        Dim cell As DataGridViewCell = _dgvCur.Rows(_dgvCur.CurrentCell.RowIndex).Cells(0)
        If cell.Value Is Nothing Then
            cell.Value = ""
        Else
            Dim str As String = cell.Value
            If IsNumeric(str) = False OrElse str.IndexOf("."c) <> -1 OrElse str.IndexOf("-"c) <> -1 OrElse str.IndexOf("+"c) <> -1 Then
                cell.Value = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' The AI1 alarm checkbox also gates chkDo1Alm, so that output alarm can only be set while the
    ''' AI1 alarm is on.
    ''' </summary>
    Private Sub chkAi1Arm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAi1Arm.CheckedChanged
        pnlAi1ArmHide.Enabled = chkAi1Arm.Checked
        chkDo1Alm.Enabled = chkAi1Arm.Checked
    End Sub

    Private Sub chkAi3Arm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAi3Arm.CheckedChanged
        pnlAi3ArmHide.Enabled = chkAi3Arm.Checked
    End Sub

    Private Sub chkDi1Arm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDi1Arm.CheckedChanged
        pnlDi1SubAlarm.Enabled = chkDi1Arm.Checked
    End Sub

    Private Sub chkDi2Arm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDi2Arm.CheckedChanged
        pnlDi2SubAlarm.Enabled = chkDi2Arm.Checked
    End Sub

    Private Sub chkAi3Enb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub chkAi4Enb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub chkAi5Arm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAi5Arm.CheckedChanged
        pnlAi5ArmHide.Enabled = chkAi5Arm.Checked
    End Sub

    Private Sub chkAi7Arm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAi7Arm.CheckedChanged
        pnlAi7ArmHide.Enabled = chkAi7Arm.Checked
    End Sub

    Private Sub btnAi3Cal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAi3Cal.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            EnableFrm(False)

            ' Span is read from txtAiCals(4) and Zero from txtAiCals(5), and both go into Ais(3).
            ' Both must be numeric before anything is written. Success shows no message.
            If IsNumeric(txtAiCals(4).Text) = False Or IsNumeric(txtAiCals(5).Text) = False Then Exit Sub
            dataCfg.Ais(3).Span = Single.Parse(txtAiCals(4).Text)
            dataCfg.Ais(3).Zero = Single.Parse(txtAiCals(5).Text)

            Dim _chk As Boolean = WriteData(18)

            If _chk = False Then
                MessageBox.Show("Can not write module.", "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show("Error! Sub btnAi3Cal_Click : " & ex.Message, "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ShowTssl("Error! Sub btnAi3Cal_Click")
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnRecInx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecInx.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            EnableFrm(False)

            ' A negative number passes IsNumeric, but UInt32.Parse then throws OverflowException.
            ' The Catch below reports that as a warning.
            If IsNumeric(txtRRecInx.Text) = False Or IsNumeric(txtFRecInx.Text) = False Then Exit Sub
            dataCfg.RearRecInx = UInt32.Parse(txtRRecInx.Text)
            dataCfg.FrontRecInx = UInt32.Parse(txtFRecInx.Text)

            Dim _chk As Boolean = WriteData(44)
            If _chk = False Then
                MessageBox.Show("Can not write module.", "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show("Error! Sub btnRecInx_Click : " & ex.Message, "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ShowTssl("Error! Sub btnRecInx_Click")
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Writes one element holding only text. WriteString escapes characters such as '&lt;' and
    ''' '&amp;'.
    ''' </summary>
    Private Sub AddXmlNode(ByVal xml_text_writer As XmlTextWriter, ByVal strElement As String, ByVal strText As String)
        xml_text_writer.WriteStartElement(strElement)
        xml_text_writer.WriteString(strText)
        xml_text_writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Reads once as a baseline, then 100 more times, counting the replies whose text differs from
    ''' the baseline. Any Nothing reply stops the test. Exceptions are swallowed, and the count
    ''' stays local.
    ''' </summary>
    Private Sub ReadDataTest()
        Dim _RX() As Byte
        Dim _CheckSame As Integer
        Dim NumTestCycling As Integer = 0
        Dim cycling As Integer = 0
        Dim DataFirst As String = ""
        Dim DataNext As String = ""
        Try
            _RX = SendCommandBase(enmPID.Read, 28, Nothing, 10000)
            If _RX Is Nothing Then Exit Sub
            DataFirst = Func.ToStr(_RX, 0, _RX.Length)
            cycling = 1
            Do
                _RX = SendCommandBase(enmPID.Read, 28, Nothing, 10000)
                If _RX Is Nothing Then Exit Sub
                DataNext = Func.ToStr(_RX, 0, _RX.Length)

                ' String.Compare is culture-sensitive here, not an ordinal byte comparison of the
                ' converted replies.
                _CheckSame = String.Compare(DataFirst, DataNext)
                If _CheckSame <> 0 Then
                    NumTestCycling = NumTestCycling + 1
                End If
                cycling = cycling + 1
            Loop Until cycling > 100
        Catch Ex As Exception
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Writes PathInitialFile as indented UTF-8 XML: a root element, a Common block with model,
    ''' file type, version and the Inner ON/OFF flag, then an empty Modem element. The inner Try
    ''' lets Close run after a write error. The outer Try catches the constructor throwing, for
    ''' example on an invalid path or a locked file.
    ''' </summary>
    Private Function SaveInitialFile() As Boolean
        Try
            Dim writer As XmlTextWriter = Nothing
            writer = New XmlTextWriter(PathInitialFile, System.Text.Encoding.UTF8)
            Try
                writer.Formatting = Formatting.Indented

                writer.Indentation = 4

                ' Passing True writes standalone="yes" in the XML declaration.
                writer.WriteStartDocument(True)
                writer.WriteStartElement("ZALDEDOR")

                writer.WriteStartElement("Common")
                AddXmlNode(writer, "Model", "CL27")
                AddXmlNode(writer, "FileType", "InitialFile")
                AddXmlNode(writer, "Version", "1.0.1")

                If Inner Then
                    AddXmlNode(writer, "Inner", "ON")
                Else
                    AddXmlNode(writer, "Inner", "OFF")
                End If
                writer.WriteEndElement()

                writer.WriteStartElement("Modem")
                writer.WriteEndElement()
                ' This closes the root element opened at "ZALDEDOR". Modem is left as an empty
                ' element.
                writer.WriteEndElement()

                ShowTssl("Successful. Save File complete.")
                Return True
            Catch ex As Exception
                ShowTssl("Error! Func SaveFile : " & ex.ToString)
                Return False
            Finally
                writer.Close()
            End Try
        Catch ex As Exception
            ShowTssl("Error! Func SaveFile : " & ex.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs SaveData with the form disabled. The Finally block re-enables the form even if SaveData
    ''' throws.
    ''' </summary>
    Private Sub tsmiLdData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiLdData.Click
        Me.Cursor = Cursors.WaitCursor
        EnableFrm(False)
        Try
            SaveData()
        Catch ex As Exception
            ShowTssl("Error! Sub tsmiLdData_Click : " & ex.Message)
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
