Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports CL27

''' <summary>
''' The module jobs, each run from frmMain and its dialogs as a user runs them, against the device
''' stand-in (ModuleStub); then the rules they rest on: every block layout written and read back,
''' and the register checksum.
''' </summary>
Public Class ModuleJobTests

    Private Shared Function Status(ByVal frm As frmMain) As String
        Return Ctl(Of ToolStripStatusLabel)(frm, "ToolStripStatusLabel3").Text
    End Function

    ''' <summary>An answer for an input box: types text and presses OK.</summary>
    Private Shared Function Typed(ByVal text As String) As Action(Of Form)
        ' Single throws unless the dialog holds exactly one TextBox, so a changed input box fails
        ' here rather than typing into the wrong field.
        Return Sub(f As Form)
                   f.Controls.OfType(Of TextBox)().Single().Text = text
                   f.DialogResult = DialogResult.OK
               End Sub
    End Function

    ''' <summary>Connect shows only its own message (no setter may complain).</summary>
    <Fact>
    Public Sub ConnectFillsTheFormFromTheModuleAndDisconnectClosesThePort()
        ' Connecting fills the form from ModuleStub's answers; the serial number and server fields
        ' below are those answers.
        ModuleStub.Connected(Sub(frm)
                      ' The stand-in's factory server settings point at this machine's web server.
                      Assert.Equal("0001", Ctl(Of TextBox)(frm, "txtSerialNum").Text)
                      Assert.Equal("localhost", Ctl(Of TextBox)(frm, "txtHostIP").Text)
                      Assert.Equal(59999D, Ctl(Of NumericUpDown)(frm, "nudRemPort").Value)
                      Assert.Equal("wis", Ctl(Of TextBox)(frm, "txtPath").Text)
                      Assert.Equal("LOGGERS", Ctl(Of TextBox)(frm, "txtGrpName").Text)
                      Assert.True(Ctl(Of ToolStripButton)(frm, "tsbWrite").Enabled)
                      ' Clicking tsbCon a second time disconnects with no message box, turns the
                      ' button back to Connect and closes the serial port.
                      Assert.Empty(Dialogs.During(Sub() App.Click(frm, "tsbCon")))
                      Assert.Equal("Connect", Ctl(Of ToolStripButton)(frm, "tsbCon").Text)
                      Assert.False(Ctl(Of IO.Ports.SerialPort)(frm, "SerialPort1").IsOpen)
                  End Sub)
    End Sub

    <Fact>
    Public Sub ConnectWithoutTheModuleSaysThePortCannotBeOpened()
        Ui.Run(Sub()
                   ' Starting and then killing ModuleStub leaves no module to answer, so Connect
                   ' fails at opening the port.
                   ModuleStub.Start()
                   ModuleStub.Kill()
                   Dim frm As frmMain = App.Start()
                   Try
                       Assert.Empty(Dialogs.During(Sub() App.Click(frm, "tsbCon")))
                       ' The failure is reported in the status bar only, not by a message box.
                       Assert.Equal("Can't Open Port.", Status(frm))
                       Assert.Equal("Connect", Ctl(Of ToolStripButton)(frm, "tsbCon").Text)
                   Finally
                       frm.Close()
                       ' ModuleStub is started again even if an assertion failed, so later tests
                       ' find a module.
                       ModuleStub.Start()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ReadBringsBackTheModulesConfiguration()
        ModuleStub.Connected(Sub(frm)
                      Dim name As TextBox = Ctl(Of TextBox)(frm, "txtDevName")
                      ' The value shown after Connect is the module's; the edit must be undone by
                      ' Read alone.
                      Dim fromModule As String = name.Text
                      name.Text = "edited"
                      Assert.Equal({"Do you want to read config?"}, Dialogs.During(Sub() App.Click(frm, "tsbRead"), DialogResult.Yes))
                      Assert.Equal(fromModule, name.Text)
                      Assert.Equal("Successfully. Load Config Module.", Status(frm))
                  End Sub)
    End Sub

    <Fact>
    Public Sub WriteSendsTheFormAndReadShowsTheValuesWritten()
        ModuleStub.Connected(Sub(frm)
                      Dim boxes() As String = {"txtDevName", "txtAi1Name", "txtAi1MaxScal"}
                      Dim values() As String = {"PUMP7", "Flow", "50"}
                      For i As Integer = 0 To 2
                          Ctl(Of TextBox)(frm, boxes(i)).Text = values(i)
                      Next
                      Dim tels As DataGridView = Ctl(Of DataGridView)(frm, "dgvRecps")
                      ' A phone number in the third row of the recipients grid checks that the
                      ' grid, not only text boxes, is written.
                      tels.Rows(2).Cells(0).Value = "0812345678"
                      ' The progress window is modeless: its bar is read as it closes.
                      Dim steps As Integer = -1
                      Dim seen As List(Of String)
                      ' A 20 ms timer on the UI thread keeps polling while the Write job shows its
                      ' dialogs, since the modeless frmTransfer appears and closes between them.
                      Using watch As New Timer With {.Interval = 20}
                          AddHandler watch.Tick, Sub()
                                                     Dim t As Form = Application.OpenForms.OfType(Of frmTransfer)().FirstOrDefault()
                                                     If t Is Nothing OrElse steps >= 0 Then Return
                                                     steps = 0
                                                     ' The bar value is read as the window closes, after
                                                     ' the last block has stepped it.
                                                     AddHandler t.FormClosing, Sub() steps = Ctl(Of ProgressBar)(t, "pgbStatus").Value
                                                 End Sub
                          watch.Start()
                          ' Yes to the question, "Write" in dlgQuesWr, OK to the result.
                          seen = Dialogs.During(Sub() App.Click(frm, "tsbWrite"), DialogResult.Yes, DialogResult.OK)
                      End Using
                      Assert.Equal("Successfully. Write Module.", seen.Last())
                      ' The bar stood at 65 when the transfer window closed.
                      Assert.Equal(65, steps)
                      ' Unlike Disconnect, Write leaves the port open for further jobs.
                      Assert.True(Ctl(Of IO.Ports.SerialPort)(frm, "SerialPort1").IsOpen)

                      ' Overwriting the written fields and clearing the grid cell makes the
                      ' following Read the only source of the values checked after it.
                      For Each b As String In boxes
                          Ctl(Of TextBox)(frm, b).Text = "x"
                      Next
                      tels.Rows(2).Cells(0).Value = ""
                      Dialogs.During(Sub() App.Click(frm, "tsbRead"), DialogResult.Yes)
                      Assert.Equal(values, boxes.Select(Function(b) Ctl(Of TextBox)(frm, b).Text).ToArray())
                      Assert.Equal("0812345678", tels.Rows(2).Cells(0).Value)
                  End Sub)
    End Sub

    <Fact>
    Public Sub RebootRestartsTheModuleAndReadsItAgain()
        ModuleStub.Connected(Sub(frm)
                      ' Answers go in order: Yes to the reboot question, OK to the result message,
                      ' Yes to reading the configuration again.
                      Dim seen As List(Of String) = Dialogs.During(Sub() App.Click(frm, "tsbReboot"), DialogResult.Yes, DialogResult.OK, DialogResult.Yes)
                      Assert.Equal({"Do you want to reboot this module?", "Successfully. Reboot Module.", "Do you want to read config?"}, seen)
                      Assert.True(Ctl(Of IO.Ports.SerialPort)(frm, "SerialPort1").IsOpen)
                      Assert.Equal("Successfully. Load Config Module.", Status(frm))
                  End Sub)
    End Sub

    <Fact>
    Public Sub RealTimeClockShowsWritesAndSyncsTheModulesTime()
        ModuleStub.Connected(Sub(frm)
                      Dim read, shown, written, synced As Date
                      Dim saved As String = Nothing
                      Dialogs.During(Sub() App.Click(frm, "tsbRTC"),
                                     CType(Sub(f As Form)
                                               Dim clock As DateTimePicker = Ctl(Of DateTimePicker)(f, "dtpModule")
                                               read = frm.dataCfg.RTC
                                               ' The pauses of 1500 between steps let the picker be
                                               ' refreshed from the module at least once before
                                               ' each value is taken.
                                               Pump(1500)
                                               shown = clock.Value
                                               clock.Value = #5/6/2030 7:08:09 AM#
                                               App.Click(f, "btnWrite")
                                               saved = Ctl(Of ToolStripStatusLabel)(f, "tsslRTC").Text
                                               Pump(1500)
                                               written = clock.Value
                                               App.Click(f, "btnRTCSync")
                                               Pump(1500)
                                               synced = clock.Value
                                               f.Close()
                                           End Sub, Action(Of Form)))
                      ' The dialog shows the module's clock, read again every second.
                      Assert.InRange(shown, read.AddSeconds(1), read.AddSeconds(3))
                      Assert.Equal("Successful. Save Time & Date.", saved)
                      ' Up to five seconds' run of the module clock after the write is allowed.
                      Assert.InRange(written, #5/6/2030 7:08:09 AM#, #5/6/2030 7:08:14 AM#)
                      ' Sync sets the module to the computer's clock, so the value read after it
                      ' lies from five seconds before now to one second after.
                      Assert.InRange(synced, Date.Now.AddSeconds(-5), Date.Now.AddSeconds(1))
                  End Sub)
    End Sub

    <Fact>
    Public Sub SaveFileDataDownloadsTheChosenRecordsToCsv()
        ModuleStub.Connected(Sub(frm)
                      Dim csv As String = App.TempFile(".csv")
                      ' The answers, in order, are the CSV path for the save dialog and 1 and 3
                      ' for the two input boxes that choose the records.
                      Dim seen As List(Of String) = Dialogs.During(Sub() App.Click(frm, "tsmiLdData"), csv, Typed("1"), Typed("3"))
                      Assert.Equal("File '" & csv & "' save complete.", seen.Last())
                      ' A header, then records 1 to 3 counted from the oldest: consecutive ring slots.
                      Dim lines() As String = File.ReadAllLines(csv)
                      Assert.Equal(4, lines.Length)
                      Assert.StartsWith("No,Date Time,", lines(0))
                      Dim slots = lines.Skip(1).Select(Function(l) CInt(l.Split(","c)(0))).ToArray()
                      ' Records counted from the oldest sit in consecutive ring slots, so their
                      ' numbers must run n, n+1, n+2 whichever slot the oldest is in.
                      Assert.Equal({slots(0), slots(0) + 1, slots(0) + 2}, slots)
                  End Sub)
    End Sub

    <Fact>
    Public Sub MonitorReadShowsTheLiveValues()
        ModuleStub.Connected(Sub(frm)
                      ' Monitor Read shows no message box; success appears in the status bar.
                      Assert.Empty(Dialogs.During(Sub() ModuleStub.Press(frm, "tbpMonitor", "btnMonRead")))
                      Assert.Equal("Successfully. Read value module.", Status(frm))
                      Assert.Equal("100000", Ctl(Of TextBox)(frm, "txtMaxRec").Text)
                      ' Only a positive record count is required, not an exact one.
                      Assert.True(CInt(Ctl(Of TextBox)(frm, "txtNumRec").Text) > 0)
                      ' Totals and signal strength come over the register protocol.
                      Assert.Matches("^\d+$", Ctl(Of TextBox)(frm, "txtTot1Value").Text)
                      Assert.True(Single.Parse(Ctl(Of TextBox)(frm, "txtSignal").Text) > 0)
                      Assert.True(Single.Parse(Ctl(Of TextBox)(frm, "txtAo1Value").Text) > 0)
                  End Sub)
    End Sub

    <Fact>
    Public Sub PresetWritesATotalThatReadsBack()
        ModuleStub.Connected(Sub(frm)
                      Dim question As List(Of String) = Nothing
                      Dim refused As List(Of String) = Nothing
                      Dim total As String = Nothing
                      Dialogs.During(Sub() ModuleStub.Press(frm, "tbpMonitor", "btnPreTot"),
                                     CType(Sub(f As Form)
                                               ' -1 is refused after the confirmation, so the '-'
                                               ' sign counts as a non-digit character.
                                               Ctl(Of TextBox)(f, "txtTotal1").Text = "-1"
                                               refused = Dialogs.During(Sub() App.Click(f, "btnWrite"), DialogResult.Yes)
                                               Ctl(Of TextBox)(f, "txtTotal1").Text = "5000"
                                               question = Dialogs.During(Sub() App.Click(f, "btnWrite"), DialogResult.Yes)
                                               ' Read fetches the total from the module into the
                                               ' same box the preset was typed in.
                                               App.Click(f, "btnRead")
                                               total = Ctl(Of TextBox)(f, "txtTotal1").Text
                                               f.Close()
                                           End Sub, Action(Of Form)))
                      Assert.Equal({"Are you sure to preset these values?", "Some characters in field of Total Input 1 are not number."}, refused)
                      Assert.Equal({"Are you sure to preset these values?"}, question)
                      ' The counter keeps counting pulses after the preset.
                      Assert.InRange(CInt(total), 5000, 5002)
                  End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheModulesVersionAndSerial()
        ModuleStub.Connected(Sub(frm)
                      Dim texts() As String = Nothing
                      Dialogs.During(Sub() App.Click(frm, "tsmiAbout"),
                                     CType(Sub(f As Form)
                                               texts = {Ctl(Of Label)(f, "lblProductver").Text, Ctl(Of Label)(f, "lblSerialNum").Text}
                                               f.DialogResult = DialogResult.OK
                                           End Sub, Action(Of Form)))
                      ' Version and serial come from the connected module, ModuleStub answering
                      ' V3.2 and serial 0001.
                      Assert.Equal({"Product Version : V3.2", "Serial Number : 0001"}, texts)
                  End Sub)
    End Sub

    <Fact>
    Public Sub ATestStartedWhileTheModuleUploadsGetsNoAck()
        ModuleStub.Connected(Sub(frm)
                      ' The user starts Sync. Database while Upload Now still runs; the busy module
                      ' refuses it, and the upload then ends normally.
                      Dim pressTest As New Timer With {.Interval = 300}
                      AddHandler pressTest.Tick, Sub()
                                                     pressTest.Stop()
                                                     ModuleStub.Press(frm, "tbpTest", "btnTest")
                                                 End Sub
                      Dim seen As List(Of String) = Dialogs.During(Sub() ModuleStub.Press(frm, "tbpMonitor", "btnUploadNow"),
                                                                   CType(Sub(f As Form)
                                                                             f.DialogResult = DialogResult.Yes
                                                                             pressTest.Start()
                                                                         End Sub, Action(Of Form)), DialogResult.Yes)
                      pressTest.Dispose()
                      ' The refusal falls between the sync question and the upload's own result,
                      ' so the upload still finished after the refused Test.
                      Assert.Equal({"Do you want to upload data?", "Do you want to sync database?", "Can not test module. Module No Ack.", "Upload data is OK!"}, seen)
                  End Sub)
    End Sub

    ' ---- the rules the jobs rest on ----

    ''' <summary>The blocks the Write job sends, and the teach blocks of the factory tab.</summary>
    Private Shared ReadOnly Blocks As Byte() = Enumerable.Range(2, 74).Where(Function(b) b <> 11 AndAlso b <> 12 AndAlso (b < 35 OrElse b > 36) AndAlso b <> 43 AndAlso b <> 44 AndAlso b <> 69).Select(Function(b) CByte(b)).ToArray()

    ''' <summary>Valid values, other than the stand-in's, in every block.</summary>
    Private Shared Sub Vary(ByVal c As clsDataCfgV2_0_0)
        ' Each assignment moves a field in some block away from ModuleStub's value, so a block
        ' that is not written or not read back changes its layout string.
        c.HostName = "logger.example" : c.RemoteIPBytArr = New Byte() {10, 1, 2, 3} : c.RemotePort = 8080
        c.ConnectType = clsDataCfgV2_0_0.enmConnectType.IP
        c.InputEnable = &H96 ' Ai2, Ai3 4-20 mA; Di1 counter; Di2 status
        ' One weekday list with one enabled time slot at 07:08:09 checks the scheduler layout.
        c.DayLists(3).Enable = True : c.DayLists(3).TimeLists(5).Enable = True : c.DayLists(3).TimeLists(5).Time = #1/1/2009 7:08:09 AM#
        c.DeviceName = "Pump-3" : c.TagNumber2 = 5 : c.TagNumber8 = 9 : c.GetMsgEnable = 1
        c.Path = "in/data" : c.TeachMaxIn = clsDataCfgV2_0_0.enmTeachChannel.Channel2 : c.TeachMinIn = clsDataCfgV2_0_0.enmTeachChannel.Channel3
        For n As Integer = 1 To 4
            With c.Ais(n)
                ' A negative minimum scale and fractional span and zero check signed and
                ' non-integer fields.
                .MaxScale = 100 * n : .MinScale = -n : .Span = 1.25 : .Zero = 0.5
                .Name = "AI" & n : .Unit = "bar" : .Point = 3 : .RecordEnable = (n Mod 2 = 0)
                .Item(1).ArmType = clsAlarm.enmArmType.High : .Item(1).AlarmEnable = True : .Item(1).FilTM = CByte(4 + n)
                .Item(1).SetpointHi = 50 : .Item(1).HysterHi = 5 : .Item(1).MsgArm = "high" & n : .Item(1).MsgNor = "ok" & n
                .Item(2).ArmType = clsAlarm.enmArmType.Low : .Item(2).FilTM = 2
                .Item(2).SetpointLow = 10 : .Item(2).HysterLow = 3 : .Item(2).MsgArm = "low" & n : .Item(2).MsgNor = "back" & n
            End With
        Next
        ' The relay alarm sits on the low alarm of input 1, where FillConfig uses the high one.
        c.Ais(1).Item(2).OnRelayAlarm = True
        c.RecLists(4).Enable = True : c.RecLists(4).StartTime = #1/1/2009 1:02:03 AM#
        ' A stop day and times with seconds check the record list's day and time fields.
        c.RecLists(4).StopDay = clsRecList.enmDay.Thursday : c.RecLists(4).StopTime = #1/1/2009 4:05:06 AM#
        c.ContinuousTime = #1/1/2009 6:07:08 AM#
        c.UploadMode(clsDataCfgV2_0_0.enmAccessMode.Display) = clsDataCfgV2_0_0.enmUploadMode.Interval
        c.MaxUpload = 300 : c.UploadInv = 45 : c.UploadEnable = &H92
        c.RecMode = clsDataCfgV2_0_0.enmRecMode.Scheduler : c.RecordInv(clsDataCfgV2_0_0.enmPropertyType.Device) = 600
        c.AvrgMeasure(clsDataCfgV2_0_0.enmPropertyType.Display) = 10
        ' A leading '+' in slot 15 checks that a non-digit character survives the block layout.
        c.Tels(5) = "0812345678" : c.Tels(15) = "+66812345"
        For n As Integer = 1 To 2
            With c.Dis(n)
                .Name = "DI" & n : .Unit = "m3" : .Multiply = 2.5 : .Point = 1 : .RecordEnable = True
                .AlarmEnable = True : .FilTM = 3 : .Setpoint = 7 * n : .MsgHi = "on" & n : .MsgLow = "off" & n
            End With
        Next
        c.AppointLists(2).Enable = True : c.AppointLists(2).Time = #1/1/2009 9:10:11 AM# : c.AppointLists(20).Enable = True
        c.AppointDays(3) = True
        c.LogFileServer = "log.example" : c.GroupName = "G7" : c.GroupKey = "K7" : c.TableName = "T7" : c.AutoName = 1
        c.AccessPointName = "apn" : c.UserName = "user" : c.Password = "pass"
        c.Relay1On = "R1ON" : c.Relay1Off = "R1OFF" : c.Relay2On = "R2ON" : c.Relay2Off = "R2OFF"
        c.MonitorData = "MON" : c.UploadData = "UPL" : c.SMSPassword = "1234"
    End Sub

    Private Shared Function Layouts(ByVal frm As frmMain) As List(Of String)
        ' Blocks holds 2 to 75 without 11, 12, 35, 36, 43, 44 and 69, 67 numbers; each becomes "n:
        ' " plus the bytes GetDataWrite builds for it in hex, e.g. "5: 0A-FF", which Send parses
        ' back.
        Return Blocks.Select(Function(b) b & ": " & BitConverter.ToString(frm.GetDataWrite(b))).ToList()
    End Function

    Private Shared Sub Send(ByVal frm As frmMain, ByVal frames As List(Of String))
        For Each f As String In frames
            ' The bytes are everything after the first space, split on '-' and read as hex; the
            ' block number is the text before ':'.
            Dim data() As Byte = f.Substring(f.IndexOf(" "c) + 1).Split("-"c).Select(Function(h) Convert.ToByte(h, 16)).ToArray()
            ' The module's reply must start with Ack for every block, or the test stops at that
            ' block.
            Assert.Equal(frmMain.enmPID.Ack, CType(frm.SendCommand(frmMain.enmPID.Write, CByte(f.Split(":"c)(0)), data)(0), frmMain.enmPID))
        Next
    End Sub

    <Fact>
    Public Sub EveryBlockWrittenReadsBackTheSame()
        Ui.Run(Sub()
                   Dim frm As frmMain = App.Start()
                   ' The layouts taken right after connecting are ModuleStub's own values, kept to
                   ' be written back at the end.
                   ModuleStub.Connect(frm)
                   Dim before As List(Of String) = Layouts(frm)
                   Vary(frm.dataCfg)
                   Dim written As List(Of String) = Layouts(frm)
                   ' Layouts are taken before sending, so the comparison is between what was sent
                   ' and what a fresh program later reads.
                   Send(frm, written)
                   frm.Close()

                   ' A fresh program reads them with Connect (ReadModuleConfig); then the module
                   ' gets its own values back.
                   frm = App.Start()
                   Dim seen As List(Of String) = ModuleStub.Connect(frm)
                   Dim read As List(Of String) = Layouts(frm)
                   ' Writing back the saved layouts runs before the comparisons, so a mismatch
                   ' does not leave the varied values in ModuleStub for later tests.
                   Send(frm, before)
                   frm.Close()
                   ' Connect raised only its own success message, no complaint from any setter
                   ' about the varied values.
                   Assert.Equal({"Connect module succeeded."}, seen)
                   Assert.Equal(written, read)
               End Sub)
    End Sub

    <Fact>
    Public Sub RegisterFramesCarryATwosComplementChecksum()
        ' The bytes 81 28 00 04 00 00 13 88 sum to 0x148; the low byte 0x48 negated modulo 256
        ' gives 0xB8.
        Assert.Equal("B8", clsFunc.CheckSum("8128000400001388"))
        ' With the checksum appended the sum is 0x200, low byte 0, so the frame passes; changing
        ' 88 to 89 leaves a low byte of 1 and it fails.
        Assert.True(clsFunc.TestCheckSum("8128000400001388B8"))
        Assert.False(clsFunc.TestCheckSum("8128000400001389B8"))
        ' The module takes a write only with the right checksum, and the program takes a read
        ' reply only when its checksum adds up.
        ModuleStub.Connected(Sub(frm)
                      ' A register write with a correct checksum gets OK in its reply.
                      Assert.Contains("OK", frm.SendCommandREG("W", "812C00040000ABCD", 1, -1))
                      ' The value read back lies from 0xABCD to two above it, allowing it to have
                      ' risen by up to two since the write.
                      Assert.InRange(clsFunc.HexSubUInt(frm.SendCommandREG("R", "012C0004", 1, -1), 0, 4), &HABCDUI, &HABCFUI)
                  End Sub)
    End Sub
End Class
