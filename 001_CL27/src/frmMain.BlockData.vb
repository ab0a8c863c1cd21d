' Turns the in-memory configuration in dataCfg into the fixed-layout byte payload for one numbered
' block, and pushes the current day schedule from DayCurrent into the form's controls.
' GetDataWrite asks GetBlockData for the buffer size and allocates a zero-filled array. Its Select
' Case then copies each field to a fixed offset: numbers go through GetBytes, and text goes
' through GetBytes with a field width. Any byte a block does not set stays zero, and the size
' GetBlockData gives must cover the highest offset a case writes. RefreshDayCurrent goes the other
' way, setting check boxes and time pickers from DayCurrent's enable flag and time entries.
Partial Public Class frmMain
    Inherits Form

#Region "Variable"

#End Region

#Region "Function"
    ''' <summary>
    ''' Returns the payload for one block number, read from dataCfg's current state. Nothing is sent
    ''' from here. A block number with no Case still gets an array of GetBlockData's size, but it is
    ''' left all zero and a warning box is shown.
    ''' </summary>
    Public Function GetDataWrite(ByVal block As Byte) As Byte()
        Dim data() As Byte = Nothing
        ' ReDim data(n) makes n + 1 bytes, every one zero, so fields a case skips are sent as
        ' zero. For example, blocks 16–19 never write bytes 0–3. Array.ConstrainedCopy throws if a
        ' destination offset plus length runs past this size, or if GetBytes returns fewer bytes
        ' than the copy asks for.
        ReDim data(GetBlockData(block))
        Select Case block
            Case 12
                With dataCfg
                    ' Only the first 7 bytes that GetBytes returns for RTC are used.
                    Array.ConstrainedCopy(GetBytes(.RTC), 0, data, 0, 7)
                End With
            Case 2
                With dataCfg
                    ' Block 2 layout: host name in bytes 0–31, remote IP in 32–35, port in 36–37,
                    ' connect type as a UShort in 38–39, input enable in 40–43. The buffer
                    ' therefore needs at least 44 bytes.
                    Array.ConstrainedCopy(GetBytes(.HostName, 32), 0, data, 0, 32)
                    Array.ConstrainedCopy(.RemoteIPBytArr, 0, data, 32, 4)
                    Array.ConstrainedCopy(GetBytes(dataCfg.RemotePort), 0, data, 36, 2)
                    Array.ConstrainedCopy(GetBytes(CUShort(dataCfg.ConnectType)), 0, data, 38, 2)
                    Array.ConstrainedCopy(GetBytes(dataCfg.InputEnable), 0, data, 40, 4)
                End With
            ' Blocks 16 to 19 map to Ais(1) to Ais(4) with one shared layout: MaxScale at 4,
            ' MinScale at 8, Span at 12, Zero at 16, each 4 bytes.
            Case 16
                With dataCfg
                    Array.ConstrainedCopy(GetBytes(.Ais(1).MaxScale), 0, data, 4, 4)
                    Array.ConstrainedCopy(GetBytes(.Ais(1).MinScale), 0, data, 8, 4)
                    Array.ConstrainedCopy(GetBytes(.Ais(1).Span), 0, data, 12, 4)
                    Array.ConstrainedCopy(GetBytes(.Ais(1).Zero), 0, data, 16, 4)
                End With
            Case 17
                With dataCfg
                    Array.ConstrainedCopy(GetBytes(.Ais(2).MaxScale), 0, data, 4, 4)
                    Array.ConstrainedCopy(GetBytes(.Ais(2).MinScale), 0, data, 8, 4)
                    Array.ConstrainedCopy(GetBytes(.Ais(2).Span), 0, data, 12, 4)
                    Array.ConstrainedCopy(GetBytes(.Ais(2).Zero), 0, data, 16, 4)
                End With
            Case 18
                With dataCfg
                    Array.ConstrainedCopy(GetBytes(.Ais(3).MaxScale), 0, data, 4, 4)
                    Array.ConstrainedCopy(GetBytes(.Ais(3).MinScale), 0, data, 8, 4)
                    Array.ConstrainedCopy(GetBytes(.Ais(3).Span), 0, data, 12, 4)
                    Array.ConstrainedCopy(GetBytes(.Ais(3).Zero), 0, data, 16, 4)
                End With
            Case 19
                With dataCfg
                    Array.ConstrainedCopy(GetBytes(.Ais(4).MaxScale), 0, data, 4, 4)
                    Array.ConstrainedCopy(GetBytes(.Ais(4).MinScale), 0, data, 8, 4)
                    Array.ConstrainedCopy(GetBytes(.Ais(4).Span), 0, data, 12, 4)
                    Array.ConstrainedCopy(GetBytes(.Ais(4).Zero), 0, data, 16, 4)
                End With
            Case 28
                With dataCfg
                    data(0) = .UploadMode(clsDataCfgV2_0_0.enmAccessMode.Module_)
                    ' The source offset is 2, so the first two bytes GetBytes returns for
                    ' MaxUpload are skipped. Only the next two land in bytes 1–2.
                    Array.ConstrainedCopy(GetBytes(.MaxUpload), 2, data, 1, 2)
                    Array.ConstrainedCopy(GetBytes(.UploadInv), 0, data, 3, 4)
                    Array.ConstrainedCopy(GetBytes(.UploadEnable), 0, data, 7, 4)
                End With
            Case 29
                With dataCfg
                    ' RecMode is cast to UInteger before conversion, so it always takes exactly 4
                    ' bytes at offset 0.
                    Array.ConstrainedCopy(GetBytes(CUInt(.RecMode)), 0, data, 0, 4)
                    Array.ConstrainedCopy(GetBytes(.RecordInv(clsDataCfgV2_0_0.enmPropertyType.Device)), 0, data, 4, 4)
                    Array.ConstrainedCopy(GetBytes(.AvrgMeasure(clsDataCfgV2_0_0.enmPropertyType.Device)), 0, data, 8, 4)
                    Array.ConstrainedCopy(GetBytes(.RecordEnable), 0, data, 12, 4)
                End With
            Case 30
                ' Each of the four Ais channels takes a 22-byte slot made of two 11-byte alarm
                ' records. Each record is enable, type, FilTM, then V1 and V2 as 4 bytes each. For
                ' i = 2 the slot starts at 44, item 2 starts at 55, and its V2 fills 62–65. All
                ' four slots together use bytes 0–87.
                For i As Integer = 0 To 3
                    With dataCfg.Ais(i + 1)
                        data(22 * i) = CByte(IIf(.Item(1).AlarmEnable, 1, 0))
                        data(22 * i + 1) = .Item(1).ArmType
                        data(22 * i + 2) = .Item(1).FilTM
                        Array.ConstrainedCopy(GetBytes(.Item(1).GetV1), 0, data, 22 * i + 3, 4)
                        Array.ConstrainedCopy(GetBytes(.Item(1).GetV2), 0, data, 22 * i + 7, 4)
                        data(22 * i + 11) = CByte(IIf(.Item(2).AlarmEnable, 1, 0))
                        data(22 * i + 12) = .Item(2).ArmType
                        data(22 * i + 13) = .Item(2).FilTM
                        Array.ConstrainedCopy(GetBytes(.Item(2).GetV1), 0, data, 22 * i + 14, 4)
                        Array.ConstrainedCopy(GetBytes(.Item(2).GetV2), 0, data, 22 * i + 18, 4)
                    End With
                Next
            Case 73
                ' The two Dis channels take 6 bytes each (enable, FilTM, 4-byte setpoint), filling
                ' bytes 0–11. The relay-alarm bytes at 12 and 13 follow.
                For i As Integer = 0 To 1
                    With dataCfg.Dis(i + 1)
                        data(6 * i) = CByte(IIf(.AlarmEnable, 1, 0))
                        data(6 * i + 1) = .FilTM
                        Array.ConstrainedCopy(GetBytes(.Setpoint), 0, data, 6 * i + 2, 4)
                    End With
                Next
                ' Both relay-alarm bytes come from Ais(1): item 1 goes to byte 12 and item 2 to
                ' byte 13.
                data(12) = dataCfg.Ais(1).Item(1).OnRelayAlarm
                data(13) = dataCfg.Ais(1).Item(2).OnRelayAlarm
            ' The 16 groups go out four per block, 15 bytes each: block 31 holds Tels(0) to
            ' Tels(3), and block 34 holds Tels(12) to Tels(15).
            Case 31
                With dataCfg
                    For i As Integer = 0 To 3
                        Array.ConstrainedCopy(GetBytes(.Tels(i), 15), 0, data, i * 15, 15)
                    Next
                End With
            Case 32
                With dataCfg
                    For i As Integer = 0 To 3
                        Array.ConstrainedCopy(GetBytes(.Tels(i + 4), 15), 0, data, i * 15, 15)
                    Next
                End With
            Case 33
                With dataCfg
                    For i As Integer = 0 To 3
                        Array.ConstrainedCopy(GetBytes(.Tels(i + 8), 15), 0, data, i * 15, 15)
                    Next
                End With
            Case 34
                With dataCfg
                    For i As Integer = 0 To 3
                        Array.ConstrainedCopy(GetBytes(.Tels(i + 12), 15), 0, data, i * 15, 15)
                    Next
                End With
            ' Blocks 37 to 40 are the name blocks for Ais(1) to Ais(4): a 16-byte name, a 12-byte
            ' unit, then Point at 28 and the record flag at 29.
            Case 37
                With dataCfg.Ais(1)
                    Array.ConstrainedCopy(GetBytes(.Name, 16), 0, data, 0, 16)
                    Array.ConstrainedCopy(GetBytes(.Unit, 12), 0, data, 16, 12)
                    data(28) = .Point
                    data(29) = CByte(IIf(.RecordEnable, 1, 0))
                End With
            Case 38
                With dataCfg.Ais(2)
                    Array.ConstrainedCopy(GetBytes(.Name, 16), 0, data, 0, 16)
                    Array.ConstrainedCopy(GetBytes(.Unit, 12), 0, data, 16, 12)
                    data(28) = .Point
                    data(29) = CByte(IIf(.RecordEnable, 1, 0))
                End With
            Case 39
                With dataCfg.Ais(3)
                    Array.ConstrainedCopy(GetBytes(.Name, 16), 0, data, 0, 16)
                    Array.ConstrainedCopy(GetBytes(.Unit, 12), 0, data, 16, 12)
                    data(28) = .Point
                    data(29) = CByte(IIf(.RecordEnable, 1, 0))
                End With
            Case 40
                With dataCfg.Ais(4)
                    Array.ConstrainedCopy(GetBytes(.Name, 16), 0, data, 0, 16)
                    Array.ConstrainedCopy(GetBytes(.Unit, 12), 0, data, 16, 12)
                    data(28) = .Point
                    data(29) = CByte(IIf(.RecordEnable, 1, 0))
                End With
            ' Blocks 41 and 42 match the Ais name layout, except a 4-byte Multiply sits at 28–31.
            ' That moves Point to 32 and the record flag to 33.
            Case 41
                With dataCfg.Dis(1)
                    Array.ConstrainedCopy(GetBytes(.Name, 16), 0, data, 0, 16)
                    Array.ConstrainedCopy(GetBytes(.Unit, 12), 0, data, 16, 12)
                    Array.ConstrainedCopy(GetBytes(.Multiply), 0, data, 28, 4)
                    data(32) = .Point
                    data(33) = CByte(IIf(.RecordEnable, 1, 0))
                End With
            Case 42
                With dataCfg.Dis(2)
                    Array.ConstrainedCopy(GetBytes(.Name, 16), 0, data, 0, 16)
                    Array.ConstrainedCopy(GetBytes(.Unit, 12), 0, data, 16, 12)
                    Array.ConstrainedCopy(GetBytes(.Multiply), 0, data, 28, 4)
                    data(32) = .Point
                    data(33) = CByte(IIf(.RecordEnable, 1, 0))
                End With
            ' Blocks 44 and 69 build identical 8-byte payloads: RearRecInx in 0–3, then
            ' FrontRecInx in 4–7.
            Case 44
                With dataCfg
                    Array.ConstrainedCopy(GetBytes(.RearRecInx), 0, data, 0, 4)
                    Array.ConstrainedCopy(GetBytes(.FrontRecInx), 0, data, 4, 4)
                End With
            Case 69
                With dataCfg
                    Array.ConstrainedCopy(GetBytes(.RearRecInx), 0, data, 0, 4)
                    Array.ConstrainedCopy(GetBytes(.FrontRecInx), 0, data, 4, 4)
                End With
            Case 13
                With dataCfg
                    Array.ConstrainedCopy(GetBytes(.Path, 64), 0, data, 0, 64)
                End With
            Case 48
                With dataCfg
                    Array.ConstrainedCopy(GetBytes(.LogFileServer, 32), 0, data, 0, 32)
                End With
            Case 72
                With dataCfg
                    Array.ConstrainedCopy(GetBytes(.AccessPointName, 32), 0, data, 0, 32)
                    Array.ConstrainedCopy(GetBytes(.UserName, 16), 0, data, 32, 16)
                    Array.ConstrainedCopy(GetBytes(.Password, 16), 0, data, 48, 16)
                End With
            ' Blocks 49 to 64 hold one 64-byte message each, four per Ais channel in this order:
            ' item 1 alarm, item 1 normal, item 2 alarm, item 2 normal. Channel n therefore starts
            ' at block 49 + 4 × (n − 1), so Ais(3) uses 57–60.
            Case 49
                With dataCfg.Ais(1)
                    Array.ConstrainedCopy(GetBytes(.Item(1).MsgArm, 64), 0, data, 0, 64)
                End With
            Case 50
                With dataCfg.Ais(1)
                    Array.ConstrainedCopy(GetBytes(.Item(1).MsgNor, 64), 0, data, 0, 64)
                End With
            Case 51
                With dataCfg.Ais(1)
                    Array.ConstrainedCopy(GetBytes(.Item(2).MsgArm, 64), 0, data, 0, 64)
                End With
            Case 52
                With dataCfg.Ais(1)
                    Array.ConstrainedCopy(GetBytes(.Item(2).MsgNor, 64), 0, data, 0, 64)
                End With
            Case 53
                With dataCfg.Ais(2)
                    Array.ConstrainedCopy(GetBytes(.Item(1).MsgArm, 64), 0, data, 0, 64)
                End With
            Case 54
                With dataCfg.Ais(2)
                    Array.ConstrainedCopy(GetBytes(.Item(1).MsgNor, 64), 0, data, 0, 64)
                End With
            Case 55
                With dataCfg.Ais(2)
                    Array.ConstrainedCopy(GetBytes(.Item(2).MsgArm, 64), 0, data, 0, 64)
                End With
            Case 56
                With dataCfg.Ais(2)
                    Array.ConstrainedCopy(GetBytes(.Item(2).MsgNor, 64), 0, data, 0, 64)
                End With
            Case 57
                With dataCfg.Ais(3)
                    Array.ConstrainedCopy(GetBytes(.Item(1).MsgArm, 64), 0, data, 0, 64)
                End With
            Case 58
                With dataCfg.Ais(3)
                    Array.ConstrainedCopy(GetBytes(.Item(1).MsgNor, 64), 0, data, 0, 64)
                End With
            Case 59
                With dataCfg.Ais(3)
                    Array.ConstrainedCopy(GetBytes(.Item(2).MsgArm, 64), 0, data, 0, 64)
                End With
            Case 60
                With dataCfg.Ais(3)
                    Array.ConstrainedCopy(GetBytes(.Item(2).MsgNor, 64), 0, data, 0, 64)
                End With
            Case 61
                With dataCfg.Ais(4)
                    Array.ConstrainedCopy(GetBytes(.Item(1).MsgArm, 64), 0, data, 0, 64)
                End With
            Case 62
                With dataCfg.Ais(4)
                    Array.ConstrainedCopy(GetBytes(.Item(1).MsgNor, 64), 0, data, 0, 64)
                End With
            Case 63
                With dataCfg.Ais(4)
                    Array.ConstrainedCopy(GetBytes(.Item(2).MsgArm, 64), 0, data, 0, 64)
                End With
            Case 64
                With dataCfg.Ais(4)
                    Array.ConstrainedCopy(GetBytes(.Item(2).MsgNor, 64), 0, data, 0, 64)
                End With
            ' Blocks 65 to 68 hold the high and low messages for Dis(1) and then Dis(2), 64 bytes
            ' each.
            Case 65
                With dataCfg.Dis(1)
                    Array.ConstrainedCopy(GetBytes(.MsgHi, 64), 0, data, 0, 64)
                End With
            Case 66
                With dataCfg.Dis(1)
                    Array.ConstrainedCopy(GetBytes(.MsgLow, 64), 0, data, 0, 64)
                End With
            Case 67
                With dataCfg.Dis(2)
                    Array.ConstrainedCopy(GetBytes(.MsgHi, 64), 0, data, 0, 64)
                End With
            Case 68
                With dataCfg.Dis(2)
                    Array.ConstrainedCopy(GetBytes(.MsgLow, 64), 0, data, 0, 64)
                End With
            Case 3, 4, 5, 6, 7, 8, 9
                ' The block number maps straight to a day list: block 3 reads DayLists(1) and
                ' block 9 reads DayLists(7).
                Dim DayList As clsDayList = dataCfg.DayLists(block - 2)
                Dim base As UInt32
                ' Byte 0 is the day's own enable flag. The time entries start at byte 1.
                data(0) = CByte(IIf(DayList.Enable, 1, 0))
                Dim inx As UInt32 = 0
                For Each tmp As clsTimeList In DayList.TimeLists
                    With tmp
                        ' Each time entry takes 4 bytes after byte 0: enable, hour, minute,
                        ' second. The third entry (inx = 2) fills bytes 9–12. The number of
                        ' entries comes from TimeLists, so the buffer must hold 1 + 4 × that count
                        ' bytes.
                        base = CUInt(4 * inx)
                        data(base + 1) = CByte(IIf(.Enable, 1, 0))
                        data(base + 2) = .Time.TimeOfDay.Hours
                        data(base + 3) = .Time.TimeOfDay.Minutes
                        data(base + 4) = .Time.TimeOfDay.Seconds
                    End With
                    inx += 1
                Next
            Case 10
                With dataCfg
                    ' Contains is a substring test, so any version string holding "V3.2" takes
                    ' this branch. It writes 41 bytes (0–40), adding tag numbers 7 and 8 and the
                    ' message-enable byte. The other branch stops at byte 37.
                    If .Version.Contains("V3.2") Then
                        Array.ConstrainedCopy(GetBytes(.DeviceName, 32), 0, data, 0, 32)
                        data(32) = .TagNumber1
                        data(33) = .TagNumber2
                        data(34) = .TagNumber3
                        data(35) = .TagNumber4
                        data(36) = .TagNumber5
                        data(37) = .TagNumber6
                        data(38) = .TagNumber7
                        data(39) = .TagNumber8
                        data(40) = .GetMsgEnable
                    Else
                        Array.ConstrainedCopy(GetBytes(.DeviceName, 32), 0, data, 0, 32)
                        data(32) = .TagNumber1
                        data(33) = .TagNumber2
                        data(34) = .TagNumber3
                        data(35) = .TagNumber4
                        data(36) = .TagNumber5
                        data(37) = .TagNumber6
                    End If
                End With
            Case 70
                With dataCfg
                    Array.ConstrainedCopy(GetBytes(.GroupName, 32), 0, data, 0, 32)
                    Array.ConstrainedCopy(GetBytes(.GroupKey, 16), 0, data, 32, 16)
                End With
            Case 71
                With dataCfg
                    Array.ConstrainedCopy(GetBytes(.TableName, 32), 0, data, 0, 32)
                    data(32) = .AutoName
                End With
            Case 74
                With dataCfg
                    Array.ConstrainedCopy(GetBytes(.Relay1On, 12), 0, data, 0, 12)
                    Array.ConstrainedCopy(GetBytes(.Relay1Off, 12), 0, data, 12, 12)
                    Array.ConstrainedCopy(GetBytes(.Relay2On, 12), 0, data, 24, 12)
                    Array.ConstrainedCopy(GetBytes(.Relay2Off, 12), 0, data, 36, 12)
                End With
            Case 75
                With dataCfg
                    Array.ConstrainedCopy(GetBytes(.MonitorData, 12), 0, data, 0, 12)
                    Array.ConstrainedCopy(GetBytes(.UploadData, 12), 0, data, 12, 12)
                    Array.ConstrainedCopy(GetBytes(.SMSPassword, 12), 0, data, 24, 12)
                End With
            Case 20, 21, 22, 23, 24, 25, 26
                ' Blocks 20 to 26 read RecLists(1) to RecLists(7) as 9 bytes each. These are
                ' enable, start day, start hour, minute and second, then stop day and stop hour,
                ' minute and second.
                Dim RecList As clsRecList = dataCfg.RecLists(block - 19)
                With RecList
                    data(0) = CByte(IIf(.Enable, 1, 0))
                    data(1) = .StartDay
                    data(2) = .StartTime.TimeOfDay.Hours
                    data(3) = .StartTime.TimeOfDay.Minutes
                    data(4) = .StartTime.TimeOfDay.Seconds
                    data(5) = .StopDay
                    data(6) = .StopTime.TimeOfDay.Hours
                    data(7) = .StopTime.TimeOfDay.Minutes
                    data(8) = .StopTime.TimeOfDay.Seconds
                End With
            Case 27
                Dim ContinuousTime = dataCfg.ContinuousTime
                ' Bytes 0 and 1 are written as zero. Hours, minutes and seconds then sit at 2–4,
                ' the same offsets the start time uses in blocks 20–26.
                data(0) = 0
                data(1) = 0
                data(2) = ContinuousTime.TimeOfDay.Hours
                data(3) = ContinuousTime.TimeOfDay.Minutes
                data(4) = ContinuousTime.TimeOfDay.Seconds
            Case 14
                ' Blocks 14 and 15 carry a single byte each. The rest of the buffer stays zero.
                data(0) = dataCfg.TeachMaxIn
            Case 15
                data(0) = dataCfg.TeachMinIn
            Case 45
                ' Blocks 45 and 46 split the 24 appointment entries: entries 1–12 go here and
                ' 13–24 in block 46. Each entry is 4 bytes (enable, hour, minute, second), so i =
                ' 11 starts at base 44 and the block ends at byte 47.
                For i As Integer = 0 To 11
                    With dataCfg.AppointLists(i + 1)
                        Dim base As UInt32 = CUInt(4 * i)
                        data(base + 0) = CByte(IIf(.Enable, 1, 0))
                        data(base + 1) = CByte(.Time.TimeOfDay.Hours)
                        data(base + 2) = CByte(.Time.TimeOfDay.Minutes)
                        data(base + 3) = CByte(.Time.TimeOfDay.Seconds)
                    End With
                Next
            Case 46
                For i As Integer = 0 To 11
                    With dataCfg.AppointLists(i + 13)
                        Dim base As UInt32 = CUInt(4 * i)
                        data(base + 0) = CByte(IIf(.Enable, 1, 0))
                        data(base + 1) = CByte(.Time.TimeOfDay.Hours)
                        data(base + 2) = CByte(.Time.TimeOfDay.Minutes)
                        data(base + 3) = CByte(.Time.TimeOfDay.Seconds)
                    End With
                Next
            Case 47
                Dim i As Integer = 0
                ' Each AppointDays flag becomes one byte (1 or 0), in the collection's order. The
                ' buffer must be at least as long as AppointDays.
                For Each t As Boolean In dataCfg.AppointDays
                    data(i) = CByte(IIf(t, 1, 0))
                    i += 1
                Next
            Case Else
                ' The message is shown before the return, so the caller still gets the all-zero
                ' array sized for this block number.
                MessageBox.Show("Warning! Func GetDataWrite : Block" & block.ToString & "incorrect.", "Warning! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select
        Return data
    End Function 'GetDataWrite
    ''' <summary>
    ''' Copies DayCurrent into the day editor: the day label, the day enable box, and one check box
    ''' plus one time picker per time entry.
    ''' </summary>
    Private Sub RefreshDayCurrent()
        With DayCurrent
            lblDay.Text = .BaseName
            ' Tag is "Edit" while Checked or Value is assigned, and "EndEdit" right after. Code
            ' that reads Tag during the change events those assignments raise sees "Edit".
            chkEnbDay.Tag = "Edit"
            chkEnbDay.Checked = .Enable
            chkEnbDay.Tag = "EndEdit"
        End With
        For Each tm As clsTimeList In DayCurrent.TimeLists
            With tm
                ' Order is 1-based, while chkEnb and dtpTm are indexed from 0. An entry with Order
                ' 1 therefore drives chkEnb(0) and dtpTm(0).
                With chkEnb(.Order - 1)
                    .Tag = "Edit"
                    .Checked = tm.Enable
                    .Tag = "EndEdit"
                End With
                With dtpTm(.Order - 1)
                    ' The time picker is usable only when its entry is enabled, so a disabled
                    ' entry's time is shown but locked.
                    .Enabled = tm.Enable
                    .Tag = "Edit"
                    .Value = tm.Time
                    .Tag = "EndEdit"
                End With
            End With
        Next
    End Sub
#End Region
End Class
