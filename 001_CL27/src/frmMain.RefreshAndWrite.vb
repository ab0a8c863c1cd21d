' Moves configuration between the shared dataCfg object, the form's controls and the connected
' module. RefreshControl copies every part of dataCfg into the controls: the connection fields,
' record and upload settings, the schedule tree, the recipient grid, the four analog inputs, the
' two digital inputs and the appoint lists. WriteSerial, WriteHardware and both WriteData
' overloads build a byte payload, pass it to SendCommand and read the first reply byte as Ack or
' Nack. The LostFocus handlers work the other way, parsing typed numbers back into dataCfg. Option
' Strict Off permits the implicit conversions used throughout, such as the IIf result becoming an
' index.
Option Strict Off
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Read && Write Configuration"

    ''' <summary>
    ''' Returns True once every control is filled, or shows the exception text and returns False. A
    ''' failure part way through leaves the controls filled so far showing new values and the rest
    ''' showing old ones.
    ''' </summary>
    Public Function RefreshControl() As Boolean
        Try
            ' Ends any cell edit still open in the recipient grid before its cells are overwritten
            ' further down in this method.
            dgvRecps.EndEdit()
            With dataCfg
                'information
                If .ConnectType = clsDataCfgV2_0_0.enmConnectType.DNS_Name Then
                    txtHostIP.Text = .HostName
                ElseIf .ConnectType = clsDataCfgV2_0_0.enmConnectType.IP Then
                    txtHostIP.Text = .RemoteIP
                End If
                txtPath.Text = .Path
                nudRemPort.Value = .RemotePort
                ' RecMode is used directly as a list index, so it must lie within the combo's item
                ' range or the setter throws into the Catch.
                cmbRecMode.SelectedIndex = .RecMode

                'tab Record & Upload tab
                Dim intSecInv As UInt32
                ' Splits the stored interval in seconds into three boxes. For example, 3725 gives
                ' 3725 \ 3600 = 1 hour, then 125 \ 60 = 2 minutes, then 125 Mod 60 = 5 seconds. An
                ' interval of a day or more yields 24 or more hours, so numHour's Maximum must
                ' allow that or the Value setter throws.
                intSecInv = .RecordInv(clsDataCfgV2_0_0.enmPropertyType.Device)
                numHour.Value = intSecInv \ 3600
                numMinute.Value = (intSecInv Mod 3600) \ 60
                numSecond.Value = (intSecInv Mod 3600) Mod 60

                ' An averaging count of 1 means no averaging and leaves the box unchecked. Any
                ' other count checks it.
                cmbAvrgMeasure.Text = .AvrgMeasure(clsDataCfgV2_0_0.enmPropertyType.Display).ToString
                If .AvrgMeasure(clsDataCfgV2_0_0.enmPropertyType.Display) = 1 Then
                    chkAverage.Checked = False
                Else
                    chkAverage.Checked = True
                End If

                Dim recLst As clsRecList
                ' RecLists is read 1-based (i + 1), while the control arrays are 0-based. The
                ' collection may not hold more entries than the arrays have controls.
                For i As Integer = 0 To .RecLists.Count - 1
                    recLst = .RecLists(i + 1)
                    chkEnaRec(i).Checked = recLst.Enable
                    dtpSrRec(i).Value = recLst.StartTime
                    ' Item 0 means the record stops on the same day it starts. Item 1 is used
                    ' whenever StartDay and StopDay differ.
                    cmbSpCH(i).SelectedIndex = IIf(recLst.StartDay = recLst.StopDay, 0, 1)
                    dtpSpRec(i).Value = recLst.StopTime
                Next
                cmbUpMode.SelectedIndex = .UploadMode(clsDataCfgV2_0_0.enmAccessMode.Display)
                nudMaxUpload.Value = .MaxUpload
                SetNudUpInv(.UploadInv)

                'all configuration
                'device
                txtSerialNum.Text = .SerialNumber
                'Information
                txtDevName.Text = .DeviceName
                txtGrpName.Text = .GroupName
                txtGrpKey.Text = .GroupKey
                txtTabName.Text = .TableName

                ' When AutoName is positive, the table name is built from a fixed prefix and the
                ' serial number, and the typed name is locked. Otherwise the label shows the
                ' stored TableName and the box stays editable.
                If .AutoName > 0 Then
                    chkAutoName.Checked = True
                    txtTabName.Enabled = False
                    lblTabName.Text = "wsv_log_CL27_" & .SerialNumber
                Else
                    chkAutoName.Checked = False
                    txtTabName.Enabled = True
                    lblTabName.Text = .TableName
                End If
                'Tag Number
                nudTgNum1.Value = .TagNumber1
                nudTgNum2.Value = .TagNumber2
                nudTgNum3.Value = .TagNumber3
                nudTgNum4.Value = .TagNumber4
                nudTgNum5.Value = .TagNumber5
                nudTgNum6.Value = .TagNumber6
                nudTgNum7.Value = .TagNumber7
                nudTgNum8.Value = .TagNumber8
                'Relay
                txtRel1Off.Text = .Relay1Off
                txtRel1On.Text = .Relay1On
                txtRel2Off.Text = .Relay2Off
                txtRel2On.Text = .Relay2On
                'Dial In
                txtMonitor.Text = .MonitorData
                txtUpload.Text = .UploadData
                txtPassword.Text = .SMSPassword
                ' An empty SMS password is treated as password off. The password box is editable
                ' only while the check is on.
                If .SMSPassword = "" Then
                    chkPassword.Checked = False
                Else
                    chkPassword.Checked = True
                End If
                txtPassword.Enabled = chkPassword.Checked
                'Ana Input
                txtAi1MaxScal.Text = .Ais(1).MaxScale.ToString
                txtAi1MinScal.Text = .Ais(1).MinScale.ToString
                txtAi2MaxScal.Text = .Ais(2).MaxScale.ToString
                txtAi2MinScal.Text = .Ais(2).MinScale.ToString
                txtAi3MaxScal.Text = .Ais(3).MaxScale.ToString
                txtAi3MinScal.Text = .Ais(3).MinScale.ToString
                txtAi4MaxScal.Text = .Ais(4).MaxScale.ToString
                txtAi4MinScal.Text = .Ais(4).MinScale.ToString
                'Ai Cal
                txtAiCals(0).Text = .Ais(1).Span.ToString
                txtAiCals(1).Text = .Ais(1).Zero.ToString
                txtAiCals(2).Text = .Ais(2).Span.ToString
                txtAiCals(3).Text = .Ais(2).Zero.ToString
                txtAiCals(4).Text = .Ais(3).Span.ToString
                txtAiCals(5).Text = .Ais(3).Zero.ToString
                txtAiCals(6).Text = .Ais(4).Span.ToString
                txtAiCals(7).Text = .Ais(4).Zero.ToString
            End With

            'common
            txtRRecInx.Text = dataCfg.RearRecInx.ToString
            txtFRecInx.Text = dataCfg.FrontRecInx.ToString

            RefreshDayCurrent()

            'Current Tree ssd
            Dim tn As System.Windows.Forms.TreeNode
            ' BeginUpdate suspends tree redraws while many nodes change. The Finally makes sure
            ' EndUpdate runs even when a node lookup fails.
            trvScd.BeginUpdate()
            Try
                For Each d As clsDayList In dataCfg.DayLists
                    Dim tpImg As Integer
                    ' Image 1 marks an enabled day and image 2 a disabled one. The time nodes
                    ' below use the same pair.
                    If d.Enable = True Then
                        tpImg = 1
                    Else
                        tpImg = 2
                    End If
                    ' A node is found by key, so the tree must already hold a node keyed by the day's
                    ' BaseName with children keyed by day plus time BaseName. A missing key gives
                    ' Nothing, and the next line throws into the Catch once Finally ends the update.
                    tn = trvScd.Nodes.Item(d.BaseName)
                    tn.ImageIndex = tpImg
                    tn.SelectedImageIndex = tpImg

                    For Each t As clsTimeList In d.TimeLists
                        If t.Enable = True Then
                            tpImg = 1
                        Else
                            tpImg = 2
                        End If
                        tn = trvScd.Nodes.Item(d.BaseName).Nodes.Item(d.BaseName & t.BaseName)
                        ' Node text joins the time's BaseName with its time of day, which TimeSpan
                        ' prints as hh:mm:ss, for example "name : 08:30:00".
                        tn.Text = (t.BaseName & " : " & t.Time.TimeOfDay.ToString)
                        tn.ImageIndex = tpImg
                        tn.SelectedImageIndex = tpImg
                    Next
                Next
            Finally
                trvScd.EndUpdate()
            End Try

            'tab Current Value
            For Each r As System.Windows.Forms.DataGridViewRow In dgvRecps.Rows
                ' Each grid row takes the phone entry at its own 0-based row index, so Tels must
                ' have at least as many entries as the grid has rows.
                r.Cells(0).Value = dataCfg.Tels(r.Index) 'RecepList
            Next

            'Ai 01
            With dataCfg.Ais(1)
                txtAi1Name.Text = .Name
                txtAi1Unit.Text = .Unit
                numAi1Point.Value = .Point
                ' ArmType doubles as the combo index, so the enum values must match the order of
                ' the combo items.
                cmbAi1ArmMode.SelectedIndex = .item(1).ArmType
                cmbAi2ArmMode.SelectedIndex = .item(2).ArmType
                ' Only the first alarm's FilTM is shown; each input has a single timeout box.
                nudAi1ArmTmOut.Value = .item(1).FilTM
                ' Only Low and High load a setpoint and hysteresis. Any other alarm type leaves
                ' these boxes holding their previous values.
                Select Case .item(1).ArmType
                    Case clsAlarm.enmArmType.Low
                        nudAi1Sp.Value = .item(1).SetpointLow
                        nudAi1Hys.Value = .item(1).HysterLow
                    Case clsAlarm.enmArmType.High
                        nudAi1Sp.Value = .item(1).SetpointHi
                        nudAi1Hys.Value = .item(1).HysterHi
                End Select
                Select Case .item(2).ArmType
                    Case clsAlarm.enmArmType.Low
                        nudAi2Sp.Value = .item(2).SetpointLow
                        nudAi2Hys.Value = .item(2).HysterLow
                    Case clsAlarm.enmArmType.High
                        nudAi2Sp.Value = .item(2).SetpointHi
                        nudAi2Hys.Value = .item(2).HysterHi
                End Select
                txtAi1MsgArm.Text = .item(1).MsgArm
                txtAi1MsgNor.Text = .item(1).MsgNor
                txtAi2MsgArm.Text = .item(2).MsgArm
                txtAi2MsgNor.Text = .item(2).MsgNor
                chkAi1Rec.Checked = .RecordEnable
                chkAi1Arm.Checked = .item(1).AlarmEnable
                chkAi2Arm.Checked = .item(2).AlarmEnable
                ' The alarm panels, and for this input only the relay checkboxes, become editable
                ' only while their alarm is enabled.
                pnlAi1ArmHide.Enabled = chkAi1Arm.Checked
                chkDo1Alm.Enabled = chkAi1Arm.Checked
                pnlAi2ArmHide.Enabled = chkAi2Arm.Checked
                chkDo2Alm.Enabled = chkAi2Arm.Checked
                ' Checked is set after Enabled on purpose; a disabled checkbox still takes and
                ' shows the stored relay value.
                chkDo1Alm.Checked = .item(1).OnRelayAlarm
                chkDo2Alm.Checked = .item(2).OnRelayAlarm
            End With

            'Ai 02
            With dataCfg.Ais(2)
                txtAi2Name.Text = .Name
                txtAi2Unit.Text = .Unit
                numAi2Point.Value = .Point
                cmbAi3ArmMode.SelectedIndex = .item(1).ArmType
                cmbAi4ArmMode.SelectedIndex = .item(2).ArmType
                nudAi2ArmTmOut.Value = .item(1).FilTM
                Select Case .item(1).ArmType
                    Case clsAlarm.enmArmType.Low
                        nudAi3Sp.Value = .item(1).SetpointLow
                        nudAi3Hys.Value = .item(1).HysterLow
                    Case clsAlarm.enmArmType.High
                        nudAi3Sp.Value = .item(1).SetpointHi
                        nudAi3Hys.Value = .item(1).HysterHi
                End Select
                Select Case .item(2).ArmType
                    Case clsAlarm.enmArmType.Low
                        nudAi4Sp.Value = .item(2).SetpointLow
                        nudAi4Hys.Value = .item(2).HysterLow
                    Case clsAlarm.enmArmType.High
                        nudAi4Sp.Value = .item(2).SetpointHi
                        nudAi4Hys.Value = .item(2).HysterHi
                End Select
                txtAi3MsgArm.Text = .item(1).MsgArm
                txtAi3MsgNor.Text = .item(1).MsgNor
                txtAi4MsgArm.Text = .item(2).MsgArm
                txtAi4MsgNor.Text = .item(2).MsgNor
                chkAi2Rec.Checked = .RecordEnable
                chkAi3Arm.Checked = .item(1).AlarmEnable
                chkAi4Arm.Checked = .item(2).AlarmEnable
                ' Unlike input 1, this input has no relay checkboxes; only the two alarm panels
                ' follow their alarm checks.
                pnlAi3ArmHide.Enabled = chkAi3Arm.Checked
                pnlAi4ArmHide.Enabled = chkAi4Arm.Checked
            End With

            'Ai 03
            With dataCfg.Ais(3)
                txtAi3Name.Text = .Name
                txtAi3Unit.Text = .Unit
                numAi3Point.Value = .Point
                cmbAi5ArmMode.SelectedIndex = .item(1).ArmType
                cmbAi6ArmMode.SelectedIndex = .item(2).ArmType
                nudAi3ArmTmOut.Value = .item(1).FilTM
                Select Case .item(1).ArmType
                    Case clsAlarm.enmArmType.Low
                        nudAi5Sp.Value = .item(1).SetpointLow
                        nudAi5Hys.Value = .item(1).HysterLow
                    Case clsAlarm.enmArmType.High
                        nudAi5Sp.Value = .item(1).SetpointHi
                        nudAi5Hys.Value = .item(1).HysterHi
                End Select
                Select Case .item(2).ArmType
                    Case clsAlarm.enmArmType.Low
                        nudAi6Sp.Value = .item(2).SetpointLow
                        nudAi6Hys.Value = .item(2).HysterLow
                    Case clsAlarm.enmArmType.High
                        nudAi6Sp.Value = .item(2).SetpointHi
                        nudAi6Hys.Value = .item(2).HysterHi
                End Select
                txtAi5MsgArm.Text = .item(1).MsgArm
                txtAi5MsgNor.Text = .item(1).MsgNor
                txtAi6MsgArm.Text = .item(2).MsgArm
                txtAi6MsgNor.Text = .item(2).MsgNor
                chkAi3Rec.Checked = .RecordEnable
                chkAi5Arm.Checked = .item(1).AlarmEnable
                chkAi6Arm.Checked = .item(2).AlarmEnable
                pnlAi5ArmHide.Enabled = chkAi5Arm.Checked
                pnlAi6ArmHide.Enabled = chkAi6Arm.Checked
            End With

            'Ai 04
            With dataCfg.Ais(4)
                txtAi4Name.Text = .Name
                txtAi4Unit.Text = .Unit
                numAi4Point.Value = .Point
                cmbAi7ArmMode.SelectedIndex = .item(1).ArmType
                cmbAi8ArmMode.SelectedIndex = .item(2).ArmType
                nudAi4ArmTmOut.Value = .item(1).FilTM
                Select Case .item(1).ArmType
                    Case clsAlarm.enmArmType.Low
                        nudAi7Sp.Value = .item(1).SetpointLow
                        nudAi7Hys.Value = .item(1).HysterLow
                    Case clsAlarm.enmArmType.High
                        nudAi7Sp.Value = .item(1).SetpointHi
                        nudAi7Hys.Value = .item(1).HysterHi
                End Select
                Select Case .item(2).ArmType
                    Case clsAlarm.enmArmType.Low
                        nudAi8Sp.Value = .item(2).SetpointLow
                        nudAi8Hys.Value = .item(2).HysterLow
                    Case clsAlarm.enmArmType.High
                        nudAi8Sp.Value = .item(2).SetpointHi
                        nudAi8Hys.Value = .item(2).HysterHi
                End Select
                txtAi7MsgArm.Text = .item(1).MsgArm
                txtAi7MsgNor.Text = .item(1).MsgNor
                txtAi8MsgArm.Text = .item(2).MsgArm
                txtAi8MsgNor.Text = .item(2).MsgNor
                chkAi4Rec.Checked = .RecordEnable
                chkAi7Arm.Checked = .item(1).AlarmEnable
                chkAi8Arm.Checked = .item(2).AlarmEnable
                pnlAi7ArmHide.Enabled = chkAi7Arm.Checked
                pnlAi8ArmHide.Enabled = chkAi8Arm.Checked
            End With

            'Di 01
            With dataCfg.Dis(1)
                ' Counter hides the low-state message and Status shows it. NotUse selects the
                ' Counter radio but leaves the message visibility as it was.
                Select Case .Type
                    Case clsDi.enmDiType.Counter
                        radDi1Counter.Checked = True
                        lblBi1MsgLo.Visible = False
                        txtBi1MsgLo.Visible = False
                    Case clsDi.enmDiType.Status
                        radDi1Status.Checked = True
                        lblBi1MsgLo.Visible = True
                        txtBi1MsgLo.Visible = True
                    Case clsDi.enmDiType.NotUse
                        radDi1Counter.Checked = True
                End Select

                txtDi1Name.Text = .Name
                txtDi1Unit.Text = .Unit
                numDi1Point.Value = .Point
                ' Multiply is shown as text rather than in a numeric box; txtDi1Multiply_LostFocus
                ' parses it back into dataCfg.
                txtDi1Multiply.Text = .Multiply.ToString
                nudDi1ArmTmOut.Value = .FilTM
                nudCt1Sp.Value = .Setpoint
                txtBi1MsgLo.Text = .MsgLow
                txtBi1MsgHi.Text = .MsgHi
                chkDi1Rec.Checked = .RecordEnable
                chkDi1Arm.Checked = .AlarmEnable
                pnlDi1SubAlarm.Enabled = chkDi1Arm.Checked
                chkTot1Rec.Checked = .TotalCtrl
                txtTot1Name.Text = .TotalName
                ' The total's name can be edited only when both recording and totalling are on for
                ' this input.
                If .RecordEnable = True And .TotalCtrl = True Then
                    txtTot1Name.Enabled = True
                Else
                    txtTot1Name.Enabled = False
                End If
            End With

            'Di 02
            With dataCfg.Dis(2)
                Select Case .Type
                    Case clsDi.enmDiType.Counter
                        radDi2Counter.Checked = True
                        lblBi2MsgLo.Visible = False
                        txtBi2MsgLo.Visible = False
                    Case clsDi.enmDiType.Status
                        radDi2Status.Checked = True
                        lblBi2MsgLo.Visible = True
                        txtBi2MsgLo.Visible = True
                    Case clsDi.enmDiType.NotUse
                        radDi2Counter.Checked = True
                End Select

                txtDi2Name.Text = .Name
                txtDi2Unit.Text = .Unit
                numDi2Point.Value = .Point
                txtDi2Multiply.Text = .Multiply.ToString
                nudDi2ArmTmOut.Value = .FilTM
                nudCt2Sp.Value = .Setpoint
                txtBi2MsgLo.Text = .MsgLow
                txtBi2MsgHi.Text = .MsgHi
                chkDi2Rec.Checked = .RecordEnable
                chkDi2Arm.Checked = .AlarmEnable
                pnlDi2SubAlarm.Enabled = chkDi2Arm.Checked
                chkTot2Rec.Checked = .TotalCtrl
                txtTot2Name.Text = .TotalName
                ' Same rule as the first digital input: both recording and totalling must be on
                ' for the total's name to be editable.
                If .RecordEnable = True And .TotalCtrl = True Then

                    txtTot2Name.Enabled = True
                Else
                    txtTot2Name.Enabled = False
                End If
            End With
            RefreshRegRead()
            'tab Appoint
            'Appoint Day List
            Dim intItem As Integer = 0
            ' AppointDays is walked in order, and its nth value goes to the nth day checkbox
            ' counting from 0. The checkbox array must be at least as long.
            For Each bln As Boolean In dataCfg.AppointDays
                chkRecApp(intItem).Checked = bln
                intItem += 1
            Next
            'Appoint Time List
            For Each t As clsTimeList In dataCfg.AppointLists
                With t
                    ' Order is 1-based, while the checked list is 0-based. An Order of 0 or beyond
                    ' the item count throws into the Catch.
                    clbRecApp.SetItemChecked(.Order - 1, .Enable)
                End With
            Next
            ' A DateTimePicker throws if the value falls outside its MinDate and MaxDate range.
            dtpSrLf.Value = dataCfg.ContinuousTime

            Return True
        Catch ex As Exception
            MessageBox.Show("Error! Func RefreshControl : " & ex.Message, "Error! - " & ProgramName)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' ReDim bytData(4) gives five bytes (indices 0 to 4). Only the first four receive the serial
    ''' number bytes, and the fifth stays 0. The result is False when there is no reply, when the
    ''' module answers Nack, and when the first byte is anything else, because the function then
    ''' ends without a Return and gives the default False.
    ''' </summary>
    Private Function WriteSerial() As Boolean
        Dim bytData() As Byte = Nothing
        Dim bytRet() As Byte = Nothing

        ReDim bytData(4)
        With dataCfg
            Array.ConstrainedCopy(Func.GetBytes(.SerialNumber, 4), 0, bytData, 0, 4)
        End With
        bytRet = SendCommand(enmPID.Setting, 1, bytData, 10000, 1, "")
        If bytRet Is Nothing Then
            Return False
        End If
        If bytRet(0) = enmCID.Ack Then
            Return True
        ElseIf bytRet(0) = enmCID.Nack Then
            ShowTssl("Module isn't Ack.")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends the same Setting command and block number as WriteSerial. The payload is a nine-byte
    ''' buffer whose first eight bytes come from Version and whose last byte stays 0. The reply is
    ''' handled the same way: False on no reply, on Nack or on any other first byte.
    ''' </summary>
    Private Function WriteHardware() As Boolean
        Dim bytData() As Byte = Nothing
        Dim bytRet() As Byte = Nothing

        ReDim bytData(8)
        With dataCfg
            Array.ConstrainedCopy(Func.GetBytes(.Version, 8), 0, bytData, 0, 8)
        End With
        bytRet = SendCommand(enmPID.Setting, 1, bytData, 10000, 1, "")
        If bytRet Is Nothing Then
            Return False
        End If
        If bytRet(0) = enmCID.Ack Then
            Return True
        ElseIf bytRet(0) = enmCID.Nack Then
            ShowTssl("Module isn't Ack.")
            Return False
        End If
    End Function

    ''' <summary>
    ''' The payload comes from GetDataWrite for the same block number that is passed to SendCommand.
    ''' No reply and Nack each show their own message box. Any other first byte returns False
    ''' without a message.
    ''' </summary>
    Private Function WriteData(ByVal block As Byte) As Boolean
        Dim bytData() As Byte = Nothing
        Dim bytRet() As Byte = Nothing

        bytData = GetDataWrite(block)
        bytRet = SendCommand(enmPID.Write, block, bytData, 10000, 1, "")

        If bytRet Is Nothing Then
            MessageBox.Show("Module isn't write data. Module(Block " & block.ToString & ") isn't response.", _
                            "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        If bytRet(0) = enmCID.Ack Then
            Return True
        ElseIf bytRet(0) = enmCID.Nack Then
            MessageBox.Show("Write isn't complete. Module(Block " & block.ToString & ") isn't Ack.", _
                            "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ShowTssl("Module isn't Ack.")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Identical to the overload above, except that the abort button's caption goes to SendCommand
    ''' in place of an empty string. btnAbort must not be Nothing.
    ''' </summary>
    Private Function WriteData(ByVal block As Byte, ByVal btnAbort As Button) As Boolean
        Dim bytData() As Byte = Nothing
        Dim bytRet() As Byte = Nothing

        bytData = GetDataWrite(block)
        bytRet = SendCommand(enmPID.Write, block, bytData, 10000, 1, btnAbort.Text)

        If bytRet Is Nothing Then
            MessageBox.Show("Module isn't write data. Module(Block " & block.ToString & ") isn't response.", _
                            "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        If bytRet(0) = enmCID.Ack Then
            Return True
        ElseIf bytRet(0) = enmCID.Nack Then
            MessageBox.Show("Write isn't complete. Module(Block " & block.ToString & ") isn't Ack.", _
                            "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ShowTssl("Module isn't Ack.")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Turns the menu strip, the tool strip and the base panel on or off together, so the user
    ''' cannot start another action while one is running.
    ''' </summary>
    Private Sub EnableFrm(ByVal bolEnable As Boolean)
        If bolEnable = False Then
            msp1.Enabled = False
            tspTool.Enabled = False
            pnlBase.Enabled = False
        Else
            pnlBase.Enabled = True
            msp1.Enabled = True
            tspTool.Enabled = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Commits a typed maximum scale for input 1 when the box loses focus. The box is then always
    ''' rewritten from the stored value, so text that is not numeric reverts, and a valid entry
    ''' comes back in normalized form; for example, "007.50" is stored as 7.5 and shown as "7.5".
    ''' </summary>
    Private Sub txtAi1MaxScal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAi1MaxScal.LostFocus
        Dim ai1 As clsAi = dataCfg.Ais(1), a As Single
        With ai1
            If IsNumeric(txtAi1MaxScal.Text) Then
                a = Single.Parse(txtAi1MaxScal.Text)
                ' The property is assigned only when the value differs, so its setter does not run
                ' on an unchanged entry.
                If .MaxScale <> a Then .MaxScale = a
            End If
            txtAi1MaxScal.Text = .MaxScale.ToString
        End With
    End Sub

    ''' <summary>
    ''' Same parse, compare and rewrite steps as input 1, applied to input 2's maximum scale.
    ''' </summary>
    Private Sub txtAi2MaxScal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAi2MaxScal.LostFocus
        Dim ai2 As clsAi = dataCfg.Ais(2), a As Single
        With ai2
            If IsNumeric(txtAi2MaxScal.Text) Then
                a = Single.Parse(txtAi2MaxScal.Text)
                If .MaxScale <> a Then .MaxScale = a
            End If
            txtAi2MaxScal.Text = .MaxScale.ToString
        End With
    End Sub

    ''' <summary>
    ''' Same steps for input 3's maximum scale. The local name ai1 still refers to Ais(3) here.
    ''' </summary>
    Private Sub txtAi3MaxScal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAi3MaxScal.LostFocus
        Dim ai1 As clsAi = dataCfg.Ais(3), a As Single
        With ai1
            If IsNumeric(txtAi3MaxScal.Text) Then
                a = Single.Parse(txtAi3MaxScal.Text)
                If .MaxScale <> a Then .MaxScale = a
            End If
            txtAi3MaxScal.Text = .MaxScale.ToString
        End With
    End Sub

    ''' <summary>
    ''' Same steps for input 4's maximum scale, read through Ais(4).
    ''' </summary>
    Private Sub txtAi4MaxScal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAi4MaxScal.LostFocus
        Dim ai1 As clsAi = dataCfg.Ais(4), a As Single
        With ai1
            If IsNumeric(txtAi4MaxScal.Text) Then
                a = Single.Parse(txtAi4MaxScal.Text)
                If .MaxScale <> a Then .MaxScale = a
            End If
            txtAi4MaxScal.Text = .MaxScale.ToString
        End With
    End Sub

    ''' <summary>
    ''' Commits the minimum scale for input 1. Invalid text reverts to the stored MinScale when the
    ''' box loses focus.
    ''' </summary>
    Private Sub txtAi1MinScal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAi1MinScal.LostFocus
        Dim ai1 As clsAi = dataCfg.Ais(1), a As Single
        With ai1
            If IsNumeric(txtAi1MinScal.Text) Then
                a = Single.Parse(txtAi1MinScal.Text)
                If .MinScale <> a Then .MinScale = a
            End If
            txtAi1MinScal.Text = .MinScale.ToString
        End With
    End Sub

    ''' <summary>
    ''' Same steps for input 2's minimum scale.
    ''' </summary>
    Private Sub txtAi2MinScal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAi2MinScal.LostFocus
        Dim ai2 As clsAi = dataCfg.Ais(2), a As Single
        With ai2
            If IsNumeric(txtAi2MinScal.Text) Then
                a = Single.Parse(txtAi2MinScal.Text)
                If .MinScale <> a Then .MinScale = a
            End If
            txtAi2MinScal.Text = .MinScale.ToString
        End With
    End Sub

    ''' <summary>
    ''' Same steps for input 3's minimum scale, again through a local named ai1.
    ''' </summary>
    Private Sub txtAi3MinScal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAi3MinScal.LostFocus
        Dim ai1 As clsAi = dataCfg.Ais(3), a As Single
        With ai1
            If IsNumeric(txtAi3MinScal.Text) Then
                a = Single.Parse(txtAi3MinScal.Text)
                If .MinScale <> a Then .MinScale = a
            End If
            txtAi3MinScal.Text = .MinScale.ToString
        End With
    End Sub

    ''' <summary>
    ''' Same steps for input 4's minimum scale.
    ''' </summary>
    Private Sub txtAi4MinScal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAi4MinScal.LostFocus
        Dim ai1 As clsAi = dataCfg.Ais(4), a As Single
        With ai1
            If IsNumeric(txtAi4MinScal.Text) Then
                a = Single.Parse(txtAi4MinScal.Text)
                If .MinScale <> a Then .MinScale = a
            End If
            txtAi4MinScal.Text = .MinScale.ToString
        End With
    End Sub

    ''' <summary>
    ''' Commits the first digital input's multiplier with the same parse, compare and rewrite steps
    ''' as the scale boxes; text that is not numeric reverts to the stored Multiply.
    ''' </summary>
    Private Sub txtDi1Multiply_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDi1Multiply.LostFocus
        Dim di1 As clsDi = dataCfg.Dis(1), a As Single
        With di1
            If IsNumeric(txtDi1Multiply.Text) Then
                a = Single.Parse(txtDi1Multiply.Text)
                If .Multiply <> a Then .Multiply = a
            End If
            txtDi1Multiply.Text = .Multiply.ToString
        End With
    End Sub

    ''' <summary>
    ''' Same steps for the second digital input's multiplier, read through Dis(2).
    ''' </summary>
    Private Sub txtDi2Multiply_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDi2Multiply.LostFocus
        Dim di2 As clsDi = dataCfg.Dis(2), a As Single
        With di2
            If IsNumeric(txtDi2Multiply.Text) Then
                a = Single.Parse(txtDi2Multiply.Text)
                If .Multiply <> a Then .Multiply = a
            End If
            txtDi2Multiply.Text = .Multiply.ToString
        End With
    End Sub

End Class
