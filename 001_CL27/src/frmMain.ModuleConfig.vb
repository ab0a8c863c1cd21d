Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Read Module && Save Form"
    ''' <summary>
    ''' Reads the whole configuration from the module into dataCfg, block by block, decoding each
    ''' block with the layout GetDataWrite writes. Block 1 comes first because its version picks
    ''' the size of block 10; blocks 16 to 19 (scales) come before block 30 (alarms), so the alarm
    ''' setpoints are not clamped to an old scale. False as soon as a block gets no reply.
    ''' </summary>
    Public Function ReadModuleConfig() As Boolean
        ' A fixed base day for every time read below; only the hour, minute and second bytes vary,
        ' added to it as a TimeSpan, so two times compare by time of day alone.
        Dim dtBase As Date = #1/1/2009#
        Dim b() As Byte
        Try
            ' Block 1 is read on its own, before the loop. Its 44 bytes are the module name (bytes
            ' 0 to 31), the version text (32 to 39) and the serial number (40 to 43).
            b = SendCommand(enmPID.Read, 1, Nothing, 10000, 1, "")
            If b Is Nothing Then Return False
            With dataCfg
                .ModuleName = ToStr(b, 0, 32)
                .Version = ToStr(b, 32, 8)
                .SerialNumber = ToStr(b, 40, 4)
            End With

            ' The block list is built in ascending order, which keeps the order the summary relies
            ' on. Blocks 11, 35, 36 and 69 are never requested, and 1 was read above, so the loop
            ' sends 70 requests.
            Dim blocks As New List(Of Byte)
            blocks.AddRange(New Byte() {2, 3, 4, 5, 6, 7, 8, 9, 10, 12, 13, 14, 15, 16, 17, 18, 19})
            For i As Byte = 20 To 34
                blocks.Add(i)
            Next
            For i As Byte = 37 To 68
                blocks.Add(i)
            Next
            blocks.AddRange(New Byte() {70, 71, 72, 73, 74, 75})

            ' Each block is one request and one reply. The first block with no reply returns
            ' False, but fields from earlier blocks are already written, so dataCfg may be left
            ' half updated.
            For Each block As Byte In blocks
                b = SendCommand(enmPID.Read, block, Nothing, 10000, 1, "")
                If b Is Nothing Then Return False
                With dataCfg
                    Select Case block
                        Case 2
                            .HostName = ToStr(b, 0, 32)
                            Dim ip(3) As Byte
                            ' The four IP bytes at 32 to 35 go into a new array, so RemoteIPBytArr
                            ' does not share the reply buffer.
                            Array.ConstrainedCopy(b, 32, ip, 0, 4)
                            .RemoteIPBytArr = ip
                            .RemotePort = ToUInt16(b, 36)
                            .ConnectType = ToUInt16(b, 38)
                            ' The input mask sets the Ai and Di types, which the upload mask of
                            ' block 28 needs.
                            .InputEnable = ToUInt32(b, 40)
                            ' The same input mask is also kept in regRead, as are the upload mask
                            ' of block 28 and the record mask of block 29.
                            regRead.InputEnable = ToUInt32(b, 40)
                        Case 3 To 9
                            ' Block 3 maps to DayLists(1) and block 9 to DayLists(7). Byte 0
                            ' enables the day, and each time entry takes 4 bytes from 4 * (Order -
                            ' 1): for Order 2, byte 5 is enable and bytes 6, 7 and 8 are hour,
                            ' minute and second.
                            Dim DayList As clsDayList = .DayLists(block - 2)
                            DayList.Enable = (b(0) <> 0)
                            For Each tmp As clsTimeList In DayList.TimeLists
                                Dim base As Integer = 4 * (tmp.Order - 1)
                                tmp.Enable = (b(base + 1) <> 0)
                                tmp.Time = dtBase.Add(New TimeSpan(b(base + 2), b(base + 3), b(base + 4)))
                            Next
                        Case 10
                            .DeviceName = ToStr(b, 0, 32)
                            .TagNumber1 = b(32)
                            .TagNumber2 = b(33)
                            .TagNumber3 = b(34)
                            .TagNumber4 = b(35)
                            .TagNumber5 = b(36)
                            .TagNumber6 = b(37)
                            ' Only a version text containing "V3.2" has bytes 38 to 40. For other
                            ' versions TagNumber7, TagNumber8 and GetMsgEnable keep whatever
                            ' values they held before the read.
                            If .Version.Contains("V3.2") Then
                                .TagNumber7 = b(38)
                                .TagNumber8 = b(39)
                                .GetMsgEnable = b(40)
                            End If
                        Case 12
                            .RTC = ToDate(b, 0)
                        Case 13
                            .Path = ToStr(b, 0, 64)
                        Case 14
                            .TeachMaxIn = b(0)
                        Case 15
                            .TeachMinIn = b(0)
                        Case 16 To 19
                            ' Block 16 maps to Ai 1 and block 19 to Ai 4. Bytes 0 to 3 are not
                            ' used, and the four Singles sit at 4, 8, 12 and 16.
                            With .Ais(block - 15)
                                .MaxScale = ToSng(b, 4)
                                .MinScale = ToSng(b, 8)
                                .Span = ToSng(b, 12)
                                .Zero = ToSng(b, 16)
                            End With
                        Case 20 To 26
                            ' Block 20 maps to RecLists(1) and block 26 to RecLists(7). Byte 1 is
                            ' skipped; the start time is bytes 2 to 4, the stop day is byte 5 and
                            ' the stop time is bytes 6 to 8.
                            With .RecLists(block - 19)
                                .Enable = (b(0) <> 0)
                                .StartTime = dtBase.Add(New TimeSpan(b(2), b(3), b(4)))
                                .StopDay = b(5)
                                .StopTime = dtBase.Add(New TimeSpan(b(6), b(7), b(8)))
                            End With
                        Case 27
                            .ContinuousTime = dtBase.Add(New TimeSpan(b(2), b(3), b(4)))
                        Case 28
                            ' The fields are packed with no alignment: mode at byte 0, a UInt16 at
                            ' 1 and 2, then UInt32 values at 3 and 7.
                            .UploadMode(clsDataCfgV2_0_0.enmAccessMode.Module_) = b(0)
                            .MaxUpload = ToUInt16(b, 1)
                            .UploadInv = ToUInt32(b, 3)
                            .UploadEnable = ToUInt32(b, 7)
                            regRead.UploadEnable = ToUInt32(b, 7)
                        Case 29
                            ' Block 29 holds four UInt32 values at 0, 4, 8 and 12. The last one,
                            ' the record mask, goes only to regRead.
                            .RecMode = ToUInt32(b, 0)
                            ' The interval must be in place before the Device averaging count,
                            ' which is stored as interval / count.
                            .RecordInv(clsDataCfgV2_0_0.enmPropertyType.Device) = ToUInt32(b, 4)
                            .AvrgMeasure(clsDataCfgV2_0_0.enmPropertyType.Device) = ToUInt32(b, 8)
                            regRead.RecordEnable = ToUInt32(b, 12)
                        Case 30
                            For i As Integer = 0 To 3
                                For k As Integer = 1 To 2
                                    ' Each Ai has 22 bytes, 11 per alarm: enable, type, filter, a
                                    ' Single setpoint at +3 and a Single release value at +7. For
                                    ' Ai 3 alarm 2, i = 2 and k = 2, so ofs = 44 + 11 = 55.
                                    Dim ofs As Integer = 22 * i + 11 * (k - 1)
                                    With .Ais(i + 1).Item(k)
                                        .AlarmEnable = (b(ofs) <> 0)
                                        .ArmType = b(ofs + 1)
                                        .FilTM = b(ofs + 2)
                                        ' The release value follows its setpoint.
                                        Select Case .ArmType
                                            ' A type that is neither High nor Low skips both
                                            ' Singles, and the stored setpoints stay unchanged.
                                            Case clsAlarm.enmArmType.High
                                                .SetpointHi = ToSng(b, ofs + 3)
                                                .HysterHi(clsAlarm.enmHysMode.Device) = ToSng(b, ofs + 7)
                                            Case clsAlarm.enmArmType.Low
                                                .SetpointLow = ToSng(b, ofs + 3)
                                                .HysterLow(clsAlarm.enmHysMode.Device) = ToSng(b, ofs + 7)
                                        End Select
                                    End With
                                Next
                            Next
                        Case 31 To 34
                            For i As Integer = 0 To 3
                                ' Each block holds four 15-byte numbers, filling Tels 0 to 15; for
                                ' example, block 33 with i = 2 writes Tels(10).
                                .Tels((block - 31) * 4 + i) = ToStr(b, i * 15, 15)
                            Next
                        Case 37 To 40
                            ' Block 37 maps to Ai 1 and block 40 to Ai 4. Name has 16 bytes and
                            ' unit 12, then the decimal point at byte 28 and the record flag at
                            ' 29.
                            With .Ais(block - 36)
                                .Name = ToStr(b, 0, 16)
                                .Unit = ToStr(b, 16, 12)
                                .Point = b(28)
                                .RecordEnable = (b(29) <> 0)
                            End With
                        Case 41, 42
                            ' Block 41 maps to Di 1 and block 42 to Di 2. The Single multiplier at
                            ' 28 to 31 pushes the point and record bytes to 32 and 33.
                            With .Dis(block - 40)
                                .Name = ToStr(b, 0, 16)
                                .Unit = ToStr(b, 16, 12)
                                .Multiply = ToSng(b, 28)
                                .Point = b(32)
                                .RecordEnable = (b(33) <> 0)
                            End With
                        Case 44
                            ' This is the same rear/front layout SaveData reads from the log
                            ' memory command: rear at byte 0, front at byte 4.
                            .RearRecInx = ToUInt32(b, 0)
                            .FrontRecInx = ToUInt32(b, 4)
                        Case 45, 46
                            For i As Integer = 0 To 11
                                ' The two blocks carry 24 entries of 4 bytes each: enable, hour,
                                ' minute, second. Block 46 with i = 0 writes AppointLists(13).
                                With .AppointLists((block - 45) * 12 + i + 1)
                                    .Enable = (b(4 * i) <> 0)
                                    .Time = dtBase.Add(New TimeSpan(b(4 * i + 1), b(4 * i + 2), b(4 * i + 3)))
                                End With
                            Next
                        Case 47
                            For i As Integer = 0 To 6
                                ' One byte per weekday, with any non-zero value meaning enabled.
                                .AppointDays(i) = (b(i) <> 0)
                            Next
                        Case 48
                            .LogFileServer = ToStr(b, 0, 32)
                        Case 49 To 64
                            ' Four blocks per Ai: alarm 1 message, normal 1, alarm 2, normal 2.
                            Dim n As Integer = block - 49
                            ' For block 55, n = 6, so the Ai is 6 \ 4 + 1 = 2, the item is (6 Mod
                            ' 4) \ 2 + 1 = 2, and because n is even it writes MsgArm.
                            With .Ais(n \ 4 + 1).Item((n Mod 4) \ 2 + 1)
                                If n Mod 2 = 0 Then
                                    .MsgArm = ToStr(b, 0, 64)
                                Else
                                    .MsgNor = ToStr(b, 0, 64)
                                End If
                            End With
                        Case 65 To 68
                            ' Blocks 65 and 66 belong to Di 1, and 67 and 68 to Di 2. The odd
                            ' blocks carry the high message and the even ones the low message.
                            With .Dis((block - 65) \ 2 + 1)
                                If block Mod 2 = 1 Then
                                    .MsgHi = ToStr(b, 0, 64)
                                Else
                                    .MsgLow = ToStr(b, 0, 64)
                                End If
                            End With
                        Case 70
                            .GroupName = ToStr(b, 0, 32)
                            .GroupKey = ToStr(b, 32, 16)
                        Case 71
                            .TableName = ToStr(b, 0, 32)
                            .AutoName = b(32)
                        Case 72
                            .AccessPointName = ToStr(b, 0, 32)
                            .UserName = ToStr(b, 32, 16)
                            .Password = ToStr(b, 48, 16)
                        Case 73
                            For i As Integer = 0 To 1
                                With .Dis(i + 1)
                                    ' Each Di has 6 bytes: enable, filter, then a Single setpoint.
                                    ' Di 2 starts at byte 6, so bytes 12 and 13 are left for the
                                    ' two relay flags.
                                    .AlarmEnable = (b(6 * i) <> 0)
                                    .FilTM = b(6 * i + 1)
                                    .Setpoint = ToSng(b, 6 * i + 2)
                                End With
                            Next
                            .Ais(1).Item(1).OnRelayAlarm = (b(12) <> 0)
                            .Ais(1).Item(2).OnRelayAlarm = (b(13) <> 0)
                        Case 74
                            ' Four 12-byte strings in a row: relay 1 on and off, then relay 2 on
                            ' and off.
                            .Relay1On = ToStr(b, 0, 12)
                            .Relay1Off = ToStr(b, 12, 12)
                            .Relay2On = ToStr(b, 24, 12)
                            .Relay2Off = ToStr(b, 36, 12)
                        Case 75
                            .MonitorData = ToStr(b, 0, 12)
                            .UploadData = ToStr(b, 12, 12)
                            .SMSPassword = ToStr(b, 24, 12)
                    End Select
                End With
            Next
            ' This is reached only after every listed block has replied and been decoded.
            Return True
        Catch ex As Exception When Err.Number = 57
            ' The When filter catches only an exception that Err reports as number 57, shown as a
            ' connection error; every other exception falls to the general handler below.
            MessageBox.Show("Error! Func ReadModuleConfig : Error Connection.", "Error! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Catch ex As Exception
            MessageBox.Show("Error! Func ReadModuleConfig : " & ex.Message, "Error! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies the form controls back into dataCfg, the reverse of RefreshControl. Scales go in
    ''' before the alarm setpoints, and setpoints before hysteresis. On any exception it shows the
    ''' message and returns False.
    ''' </summary>
    Public Function SaveFrmControl() As Boolean
        ' The same base day as the read, so the appointment times built below carry only an hour
        ' offset.
        Dim dtBase As Date = #1/1/2009#
        Try
            ' Commits any cell still being edited, so the phone number loop below sees the typed
            ' value.
            dgvRecps.EndEdit()
            With dataCfg
                'information
                Dim ip() As Byte = GetBytesIP(txtHostIP.Text.Trim)
                If ip Is Nothing Then
                    .ConnectType = clsDataCfgV2_0_0.enmConnectType.DNS_Name
                    .HostName = txtHostIP.Text.Trim
                Else
                    .ConnectType = clsDataCfgV2_0_0.enmConnectType.IP
                    .RemoteIPBytArr = ip
                End If
                .Path = txtPath.Text.Trim
                .RemotePort = nudRemPort.Value
                ' This stores the list position, not the text that cmbRecMode_SelectedIndexChanged
                ' matches on.
                .RecMode = cmbRecMode.SelectedIndex

                'tab Record & Upload tab
                .RecordInv(clsDataCfgV2_0_0.enmPropertyType.Device) = numHour.Value * 3600 + numMinute.Value * 60 + numSecond.Value
                ' With averaging unchecked, or a non-numeric list text, the count falls back to 1.
                If chkAverage.Checked AndAlso IsNumeric(cmbAvrgMeasure.Text) Then
                    .AvrgMeasure(clsDataCfgV2_0_0.enmPropertyType.Display) = CUInt(cmbAvrgMeasure.Text)
                Else
                    .AvrgMeasure(clsDataCfgV2_0_0.enmPropertyType.Display) = 1
                End If
                ' RecLists is indexed from 1 and the control arrays from 0, hence i + 1.
                For i As Integer = 0 To .RecLists.Count - 1
                    With .RecLists(i + 1)
                        .Enable = chkEnaRec(i).Checked
                        ' StopDay is worked out from StartDay. With StartDay 6 and the second
                        ' choice in cmbSpCH, it wraps to (6 + 1) Mod 7 = 0.
                        .StartTime = dtpSrRec(i).Value
                        ' Index 0 stops on the start day, index 1 on the next day.
                        .StopDay = IIf(cmbSpCH(i).SelectedIndex = 1, (.StartDay + 1) Mod 7, .StartDay)
                        .StopTime = dtpSpRec(i).Value
                    End With
                Next
                .UploadMode(clsDataCfgV2_0_0.enmAccessMode.Display) = cmbUpMode.SelectedIndex
                .MaxUpload = nudMaxUpload.Value
                .UploadInv = nudUpInv.Value

                'all configuration
                .SerialNumber = txtSerialNum.Text
                .DeviceName = txtDevName.Text
                .GroupName = txtGrpName.Text
                .GroupKey = txtGrpKey.Text
                .TableName = txtTabName.Text
                ' The check box is stored as 1 or 0, the same byte that block 71 reads back at
                ' offset 32.
                .AutoName = IIf(chkAutoName.Checked, 1, 0)
                .TagNumber1 = nudTgNum1.Value
                .TagNumber2 = nudTgNum2.Value
                .TagNumber3 = nudTgNum3.Value
                .TagNumber4 = nudTgNum4.Value
                .TagNumber5 = nudTgNum5.Value
                .TagNumber6 = nudTgNum6.Value
                .TagNumber7 = nudTgNum7.Value
                .TagNumber8 = nudTgNum8.Value
                .Relay1Off = txtRel1Off.Text
                .Relay1On = txtRel1On.Text
                .Relay2Off = txtRel2Off.Text
                .Relay2On = txtRel2On.Text
                .MonitorData = txtMonitor.Text
                .UploadData = txtUpload.Text
                ' An unchecked password box saves an empty password and ignores the text box.
                .SMSPassword = IIf(chkPassword.Checked, txtPassword.Text, "")

                'Ana Input: scales and calibration
                Dim txtMax() As TextBox = {txtAi1MaxScal, txtAi2MaxScal, txtAi3MaxScal, txtAi4MaxScal}
                Dim txtMin() As TextBox = {txtAi1MinScal, txtAi2MinScal, txtAi3MinScal, txtAi4MinScal}
                ' Ai n uses txtAiCals(2n - 2) for Span and txtAiCals(2n - 1) for Zero, the same
                ' boxes btnAi2Cal_Click and btnAi4Cal_Click use. Non-numeric text keeps the old
                ' value.
                For i As Integer = 0 To 3
                    With .Ais(i + 1)
                        If IsNumeric(txtMax(i).Text) Then .MaxScale = Single.Parse(txtMax(i).Text)
                        If IsNumeric(txtMin(i).Text) Then .MinScale = Single.Parse(txtMin(i).Text)
                        If IsNumeric(txtAiCals(2 * i).Text) Then .Span = Single.Parse(txtAiCals(2 * i).Text)
                        If IsNumeric(txtAiCals(2 * i + 1).Text) Then .Zero = Single.Parse(txtAiCals(2 * i + 1).Text)
                    End With
                Next
                ' Text such as "-1" or "2.5" passes IsNumeric but makes UInt32.Parse throw, which
                ' ends in the Catch and returns False.
                If IsNumeric(txtRRecInx.Text) Then .RearRecInx = UInt32.Parse(txtRRecInx.Text)
                If IsNumeric(txtFRecInx.Text) Then .FrontRecInx = UInt32.Parse(txtFRecInx.Text)
            End With

            'tab Current Value
            For Each r As DataGridViewRow In dgvRecps.Rows
                ' Row positions become Tels indexes in order; an empty cell is saved as an empty
                ' string, not Nothing.
                dataCfg.Tels(r.Index) = IIf(r.Cells(0).Value Is Nothing, "", r.Cells(0).Value)
            Next

            'Ai 01 to 04: the controls of Ai n are the nth of each array; alarm k of Ai n uses
            'the controls numbered 2n - 2 + k.
            Dim txtName() As TextBox = {txtAi1Name, txtAi2Name, txtAi3Name, txtAi4Name}
            Dim txtUnit() As TextBox = {txtAi1Unit, txtAi2Unit, txtAi3Unit, txtAi4Unit}
            Dim numPoint() As NumericUpDown = {numAi1Point, numAi2Point, numAi3Point, numAi4Point}
            Dim nudTmOut() As NumericUpDown = {nudAi1ArmTmOut, nudAi2ArmTmOut, nudAi3ArmTmOut, nudAi4ArmTmOut}
            Dim chkRec() As CheckBox = {chkAi1Rec, chkAi2Rec, chkAi3Rec, chkAi4Rec}
            ' These eight-entry arrays are indexed by alarm, two per Ai, while the four-entry
            ' arrays above are indexed by Ai.
            Dim cmbMode() As ComboBox = {cmbAi1ArmMode, cmbAi2ArmMode, cmbAi3ArmMode, cmbAi4ArmMode, cmbAi5ArmMode, cmbAi6ArmMode, cmbAi7ArmMode, cmbAi8ArmMode}
            Dim nudSp() As NumericUpDown = {nudAi1Sp, nudAi2Sp, nudAi3Sp, nudAi4Sp, nudAi5Sp, nudAi6Sp, nudAi7Sp, nudAi8Sp}
            Dim nudHys() As NumericUpDown = {nudAi1Hys, nudAi2Hys, nudAi3Hys, nudAi4Hys, nudAi5Hys, nudAi6Hys, nudAi7Hys, nudAi8Hys}
            Dim txtArm() As TextBox = {txtAi1MsgArm, txtAi2MsgArm, txtAi3MsgArm, txtAi4MsgArm, txtAi5MsgArm, txtAi6MsgArm, txtAi7MsgArm, txtAi8MsgArm}
            Dim txtNor() As TextBox = {txtAi1MsgNor, txtAi2MsgNor, txtAi3MsgNor, txtAi4MsgNor, txtAi5MsgNor, txtAi6MsgNor, txtAi7MsgNor, txtAi8MsgNor}
            Dim chkArm() As CheckBox = {chkAi1Arm, chkAi2Arm, chkAi3Arm, chkAi4Arm, chkAi5Arm, chkAi6Arm, chkAi7Arm, chkAi8Arm}
            For i As Integer = 0 To 3
                With dataCfg.Ais(i + 1)
                    .Name = txtName(i).Text
                    .Unit = txtUnit(i).Text
                    .Point = numPoint(i).Value
                    .RecordEnable = chkRec(i).Checked
                    For k As Integer = 1 To 2
                        ' For Ai 3 alarm 2, i = 2 and k = 2, so c = 5, which selects the sixth
                        ' controls, such as cmbAi6ArmMode and nudAi6Sp.
                        Dim c As Integer = 2 * i + k - 1
                        With .Item(k)
                            ' ArmType must be set first because the Select below branches on it.
                            ' Both alarms of one Ai take the same filter time, nudTmOut(i).
                            .ArmType = cmbMode(c).SelectedIndex
                            .FilTM = nudTmOut(i).Value
                            ' Only the setpoint and hysteresis of the chosen type are written, so
                            ' the other type keeps its earlier values.
                            Select Case .ArmType
                                Case clsAlarm.enmArmType.Low
                                    .SetpointLow = nudSp(c).Value
                                    .HysterLow = nudHys(c).Value
                                Case clsAlarm.enmArmType.High
                                    .SetpointHi = nudSp(c).Value
                                    .HysterHi = nudHys(c).Value
                            End Select
                            .MsgArm = txtArm(c).Text
                            .MsgNor = txtNor(c).Text
                            .AlarmEnable = chkArm(c).Checked
                        End With
                    Next
                End With
            Next
            ' Relay alarms exist only for the two alarms of Ai 1, matching bytes 12 and 13 of
            ' block 73.
            dataCfg.Ais(1).Item(1).OnRelayAlarm = chkDo1Alm.Checked
            dataCfg.Ais(1).Item(2).OnRelayAlarm = chkDo2Alm.Checked

            'Di 01 and 02
            Dim radStatus() As RadioButton = {radDi1Status, radDi2Status}
            Dim txtDiName() As TextBox = {txtDi1Name, txtDi2Name}
            Dim txtDiUnit() As TextBox = {txtDi1Unit, txtDi2Unit}
            Dim numDiPoint() As NumericUpDown = {numDi1Point, numDi2Point}
            Dim txtMultiply() As TextBox = {txtDi1Multiply, txtDi2Multiply}
            Dim nudDiTmOut() As NumericUpDown = {nudDi1ArmTmOut, nudDi2ArmTmOut}
            Dim nudCtSp() As NumericUpDown = {nudCt1Sp, nudCt2Sp}
            Dim txtMsgLo() As TextBox = {txtBi1MsgLo, txtBi2MsgLo}
            Dim txtMsgHi() As TextBox = {txtBi1MsgHi, txtBi2MsgHi}
            Dim chkDiRec() As CheckBox = {chkDi1Rec, chkDi2Rec}
            Dim chkDiArm() As CheckBox = {chkDi1Arm, chkDi2Arm}
            Dim chkTotRec() As CheckBox = {chkTot1Rec, chkTot2Rec}
            Dim txtTotName() As TextBox = {txtTot1Name, txtTot2Name}
            For i As Integer = 0 To 1
                With dataCfg.Dis(i + 1)
                    ' NotUse shows as Counter, so an unused input stays unused unless Status is
                    ' chosen.
                    If radStatus(i).Checked Then
                        .Type = clsDi.enmDiType.Status
                    ElseIf .Type <> clsDi.enmDiType.NotUse Then
                        .Type = clsDi.enmDiType.Counter
                    End If
                    .Name = txtDiName(i).Text
                    .Unit = txtDiUnit(i).Text
                    .Point = numDiPoint(i).Value
                    ' A non-numeric multiplier keeps the previous value; the other Di fields are
                    ' always overwritten.
                    If IsNumeric(txtMultiply(i).Text) Then .Multiply = Single.Parse(txtMultiply(i).Text)
                    .FilTM = nudDiTmOut(i).Value
                    .Setpoint = nudCtSp(i).Value
                    .MsgLow = txtMsgLo(i).Text
                    .MsgHi = txtMsgHi(i).Text
                    .RecordEnable = chkDiRec(i).Checked
                    .AlarmEnable = chkDiArm(i).Checked
                    .TotalCtrl = chkTotRec(i).Checked
                    .TotalName = txtTotName(i).Text
                End With
            Next

            'tab Appoint: the 24 entries of the checked list are the hours of the day.
            For i As Integer = 0 To 6
                dataCfg.AppointDays(i) = chkRecApp(i).Checked
            Next
            For Each t As clsTimeList In dataCfg.AppointLists
                ' Order runs from 1, so the list item is Order - 1 and the time is that many hours
                ' after the base day. Order 13 gives 12:00:00.
                t.Enable = clbRecApp.GetItemChecked(t.Order - 1)
                t.Time = dtBase.AddHours(t.Order - 1)
            Next
            dataCfg.ContinuousTime = dtpSrLf.Value

            ' Reached only when no control conversion above threw.
            Return True
        Catch ex As Exception
            MessageBox.Show("Error! Func SaveFrmControl : " & ex.Message, "Error! - " & ProgramName)
            Return False
        End Try
    End Function
#End Region

End Class
