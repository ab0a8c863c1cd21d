Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports CL27

''' <summary>
''' The module tools, each run from frmMain and its dialogs as a user runs them, against the device
''' stand-in (ModuleStub): event log, Upload now, the sync-database test, firmware mode, the factory
''' tab and Check Modem; then the sync-test steps and failure codes they rest on.
''' </summary>
Public Class ModuleToolTests

    <Fact>
    Public Sub LoggingShowsSavesAndClearsTheModulesLog()
        ModuleStub.Connected(Sub(frm)
                      Dim csv As String = App.TempFile(".csv")
                      Dim log As TextBox = Ctl(Of TextBox)(frm, "txtLogging")
                      ' The answers go to the windows in the order they open: OK to the save
                      ' question, then csv typed into the file dialog, and the closing "succeeded"
                      ' box takes the default OK. File dialogs are left out of seen, so its first
                      ' and last entries are the two message boxes.
                      Dim seen As List(Of String) = Dialogs.During(Sub() ModuleStub.Press(frm, "tbpLogging", "btnLogging"), DialogResult.OK, csv)
                      Assert.Equal("Do you want to save Logging File.", seen.First())
                      Assert.Equal("Save Logging file succeeded.", seen.Last())
                      Assert.NotEmpty(log.Text)
                      ' Comparing the file with the text box checks that the save wrote exactly
                      ' the text that was shown, not a reformatted copy.
                      Assert.Equal(log.Text, File.ReadAllText(csv))

                      ' Yes confirms the clear. The clear's result shows in the status strip, not
                      ' in a second box, so this question is the only entry expected.
                      Assert.Equal({"Do you want to clear log file?"}, Dialogs.During(Sub() ModuleStub.Press(frm, "tbpLogging", "btnClrLog"), DialogResult.Yes))
                      Assert.Equal("Clear Succeed.", Ctl(Of ToolStripStatusLabel)(frm, "ToolStripStatusLabel3").Text)
                      Assert.Equal("", log.Text)
                      ' The log is empty now, so the same button yields only the "None Data
                      ' Logging." box. It gets the default OK because no answers are queued.
                      Assert.Equal({"None Data Logging."}, Dialogs.During(Sub() ModuleStub.Press(frm, "tbpLogging", "btnLogging")))
                  End Sub)
    End Sub

    <Fact>
    Public Sub UploadNowShowsTheModulesLinesAndItsResult()
        ModuleStub.Connected(Sub(frm)
                      ' Yes answers the upload question. The "OK!" box that follows is beyond the
                      ' answers and so gets the default OK.
                      Assert.Equal({"Do you want to upload data?", "Upload data is OK!"}, Dialogs.During(Sub() ModuleStub.Press(frm, "tbpMonitor", "btnUploadNow"), DialogResult.Yes))
                      Dim lines As String = Ctl(Of TextBox)(frm, "txtStateUp").Text
                      ' Only the fixed prefixes are checked; the text after each one on the
                      ' module's lines is left open.
                      Assert.Contains("+HTTP: UPLOADING ", lines)
                      Assert.Contains("+CL27: END OF ", lines)
                  End Sub)
    End Sub

    <Fact>
    Public Sub SyncDatabaseTestStepsToCompleteAndSavesItsLog()
        ModuleStub.Connected(Sub(frm)
                      Dim txt As String = App.TempFile(".txt")
                      Dim btnTest As Button = Ctl(Of Button)(frm, "btnTest")
                      ' The test goes on after the click, driven by the lines the module sends.
                      Dim seen As List(Of String) = Dialogs.During(Sub()
                                                                       ModuleStub.Press(frm, "tbpTest", "btnTest")
                                                                       ' Pump keeps the message loop turning, so timers
                                                                       ' fire and boxes open, until btnTest is enabled
                                                                       ' again or 30000 ms pass. Leaving the lambda sooner
                                                                       ' would stop During's timer before the later boxes
                                                                       ' appear.
                                                                       Pump(30000, Function() btnTest.Enabled)
                                                                   End Sub, DialogResult.Yes, DialogResult.OK, DialogResult.Yes, txt)
                      ' The four answers map in order: Yes to the sync question, OK to the
                      ' completion box, Yes to the save question, and txt to the file dialog. The
                      ' final "Save" box takes the default OK, hence Take(3) plus Last.
                      Assert.Equal({"Do you want to sync database?", "OK! Sync. Database complete.", "Do you want to save Test File?"}, seen.Take(3))
                      Assert.Equal("Save Test File Successfully.", seen.Last())
                      Dim log As String = Ctl(Of TextBox)(frm, "txtSTest").Text
                      Assert.Contains("+HTTP: COMPLETE TO ", log)
                      Assert.Equal(log, File.ReadAllText(txt))
                      ' A set image on all three stage pictures is the success case. The theory at
                      ' the end shows failures leaving some of them empty.
                      For Each pic As String In {"picStGPRS", "picStServ", "picStUp"}
                          Assert.NotNull(Ctl(Of PictureBox)(frm, pic).Image)
                      Next
                  End Sub)
    End Sub

    <Fact>
    Public Sub FirmwareModeRefusesAWrongPasswordAndWithTheRightOneBootsTheModuleAndEnds()
        ModuleStub.Connected(Sub(frm)
                      Dim port As IO.Ports.SerialPort = Ctl(Of IO.Ports.SerialPort)(frm, "SerialPort1")
                      ' Only the log written after this offset is searched, so requests from
                      ' Connect or earlier tests cannot produce a match.
                      Dim logged As Integer = ModuleStub.Log.Length
                      ' The box comes filled with text that is not the password.
                      Dim asIs As Action(Of Form) = Sub(f) App.Click(f, "btnPassOk")
                      ' asIs clicks OK without touching the prefilled box, so the last window seen
                      ' is the refusal.
                      Assert.Equal("Wrong Password", Dialogs.During(Sub() App.Click(frm, "tsmiUpgradeFirmware"), asIs).Last())
                      Assert.DoesNotContain("WS+BOOT", ModuleStub.Log.Substring(logged))
                      Assert.True(port.IsOpen)

                      Dim right As Action(Of Form) = Sub(f)
                                                         ' The expected password is read from the dialog's
                                                         ' own gPassword member, so the test carries no copy
                                                         ' of it.
                                                         Ctl(Of TextBox)(f, "txtPass").Text = Ctl(Of String)(f, "gPassword")
                                                         App.Click(f, "btnPassOk")
                                                     End Sub
                      Dialogs.During(Sub() App.Click(frm, "tsmiUpgradeFirmware"), right)
                      Assert.Contains("WS+BOOT", ModuleStub.Log.Substring(logged))
                      Assert.False(port.IsOpen)
                      ' The right password closes the port and disposes the main window. That is
                      ' why Connected checks IsDisposed before calling Close.
                      Assert.True(frm.IsDisposed)
                  End Sub)
    End Sub

    <Fact>
    Public Sub FactoryTabWritesIdentityCalibrationTeachRecordIndexAndAiType()
        ' The factory tab shows only when Initial.xml beside the program says Inner ON.
        Dim initial As String = Path.Combine(frmMain.GetAppPath(), "Initial.xml")
        ' The file must exist before Connected, because App.Start runs frmMain_Load and that is
        ' where Initial.xml is read.
        File.WriteAllText(initial, "<ZALDEDOR><Common><Model>CL27</Model><FileType>InitialFile</FileType><Inner>ON</Inner></Common></ZALDEDOR>")
        Try
            ModuleStub.Connected(Sub(frm)
                          Const tab As String = "tbpInnerCfg"
                          Ctl(Of TextBox)(frm, "txtSerialNum").Text = "4321"
                          ' Each write's result box gets the default OK. The list therefore holds
                          ' just that one message.
                          Assert.Equal({"Successfully. Write Module."}, Dialogs.During(Sub() ModuleStub.Press(frm, tab, "btnWriteSerial")))
                          ' The designer keeps the hardware-version panel hidden; shown here to reach it.
                          Ctl(Of Panel)(frm, "Panel13").Visible = True
                          Ctl(Of TextBox)(frm, "txtHwVer").Text = "V3.2.1"
                          Assert.Equal({"Successfully. Write Module."}, Dialogs.During(Sub() ModuleStub.Press(frm, tab, "btnHwWrite")))

                          Dim cals() As TextBox = Ctl(Of TextBox())(frm, "txtAiCals")
                          ' cals(0) and cals(1) are expected back as AI 1's Span and Zero, and
                          ' cals(6) and cals(7) as AI 4's, as the read-back below asserts.
                          cals(0).Text = "1.5" : cals(1).Text = "0.25" : cals(6).Text = "2" : cals(7).Text = "-0.5"
                          ' Index 3 is expected to read back as Channel3 and index 1 as Channel1
                          ' (see the enum check below).
                          Ctl(Of ComboBox)(frm, "cmbTeachMaxIn").SelectedIndex = 3
                          Ctl(Of ComboBox)(frm, "cmbTeachMinIn").SelectedIndex = 1
                          Ctl(Of TextBox)(frm, "txtRRecInx").Text = "5"
                          Ctl(Of ComboBox)(frm, "cmbAiType").SelectedIndex = 1
                          ' These six writes open no window at all, and Assert.Empty on During's
                          ' list holds them to that.
                          Assert.Empty(Dialogs.During(Sub()
                                                          For Each b As String In {"btnAi1Cal", "btnAi4Cal", "btnTeachMaxIn", "btnTeachMinIn", "btnRecInx", "btnWrType"}
                                                              ModuleStub.Press(frm, tab, b)
                                                          Next
                                                      End Sub))

                          ' Yes answers the read's confirmation; the read refills frm.dataCfg from
                          ' the module, so the written values are compared after a round trip.
                          Dialogs.During(Sub() App.Click(frm, "tsbRead"), DialogResult.Yes)
                          With frm.dataCfg
                              Assert.Equal({"4321", "V3.2.1"}, {.SerialNumber, .Version})
                              Assert.Equal({1.5F, 0.25F, 2.0F, -0.5F}, {.Ais(1).Span, .Ais(1).Zero, .Ais(4).Span, .Ais(4).Zero})
                              Assert.Equal({clsDataCfgV2_0_0.enmTeachChannel.Channel3, clsDataCfgV2_0_0.enmTeachChannel.Channel1}, {.TeachMaxIn, .TeachMinIn})
                              Assert.Equal(5UI, .RearRecInx)
                          End With
                          ' AI 4's unit (&H2D0), type (&H2DD) and scale (&H2E0) registers: "Volt", 43, 5 to 0 twice.
                          Dim regs As String = frm.SendCommandREG("R", "02D00020", 1, -1)
                          ' The reply is hex, two characters per byte. The first 12 bytes (24
                          ' characters) are the four unit letters followed by eight zero bytes.
                          Assert.Equal("566F6C74" & New String("0"c, 16), regs.Substring(0, 24))
                          ' The type register sits at &H2DD - &H2D0 = 13 bytes in, which is 26 hex
                          ' characters.
                          Assert.Equal("2B", regs.Substring(26, 2))
                          ' The scale starts &H2E0 - &H2D0 = 16 bytes in, at character 32.
                          ' 40A00000 and 00000000 are the single-precision 5 and 0, taken twice.
                          Assert.Equal("40A000000000000040A0000000000000", regs.Substring(32))
                          ' The unit is written, like the type and scale, with the write bit (bit 15) set.
                          Assert.Contains("#01WREG82D0000C566F6C74", ModuleStub.Log)
                      End Sub)
        Finally
            ' Finally runs even when the body fails, so no later test sees the factory tab.
            File.Delete(initial)
            ' The next test meets a module in its factory state again.
            ModuleStub.Kill()
            File.Delete(Path.Combine(ModuleStub.Dir, "state.json"))
            ModuleStub.Start()
        End Try
    End Sub

    <Fact>
    Public Sub CheckModemShowsSignalSimBalanceAndNumber()
        ModuleStub.Connected(Sub(frm)
                      Dim shown As New List(Of String)
                      ' A watcher started inside the dialog meets the dialog first (while the
                      ' modem is asked) and leaves it open; the answer box comes after.
                      Dim leaveOpen As Action(Of Form) = Sub(f)
                                                         End Sub
                      Dim modem As Action(Of Form) = Sub(f)
                                                         App.Click(f, "btnSignal")
                                                         App.Click(f, "btnSimChk")
                                                         shown.Add(Ctl(Of Label)(f, "lblSgn").Text)
                                                         shown.Add(Ctl(Of Label)(f, "lblSim").Text)
                                                         ' Inside modem, a nested During meets the Check
                                                         ' Modem dialog first, and leaveOpen keeps it up. The
                                                         ' answer box then gets the default OK, and its text
                                                         ' is the last entry.
                                                         shown.Add(Dialogs.During(Sub() App.Click(f, "btnMoneyAIS"), leaveOpen).Last())
                                                         shown.Add(Dialogs.During(Sub() App.Click(f, "btnTelNumDtac"), leaveOpen).Last())
                                                         App.Click(f, "btnClose")
                                                     End Sub
                      ' shown is filled inside the action, while the dialog and its labels still
                      ' exist; btnClose ends the dialog before this assertion runs.
                      Assert.Equal({"Check Signal - " & frmMain.ProgramName}, Dialogs.During(Sub() App.Click(frm, "tsbChkMdm"), modem))
                      ' One decimal place and a percent sign, e.g. "87.5 %".
                      Assert.Matches("^\d+\.\d %", shown(0))
                      Assert.Equal("SIM OK.", shown(1))
                      Assert.Equal("Balance 100.00", shown(2))
                      ' The number comes as UCS-2 hex and is shown decoded.
                      Assert.StartsWith("Your number is ", shown(3))
                      ' Comparing the tail with dataCfg.SerialNumber checks the decoded number
                      ' against a value the program already holds.
                      Assert.EndsWith(frm.dataCfg.SerialNumber, shown(3))
                      ' Checking the modem leaves the connection open, unlike firmware mode.
                      Assert.True(Ctl(Of IO.Ports.SerialPort)(frm, "SerialPort1").IsOpen)
                  End Sub)
    End Sub

    ' ---- the rules the jobs rest on ----

    ''' <summary>
    ''' Lines reach clsMsgTest as the module sends them, several at once here, and the test timer's
    ''' tick takes every complete one. An END OF line before step 7 reports step + 7: the stage
    ''' whose picture shows the failure; a tick with no complete line ends it as no response.
    ''' </summary>
    <Theory>
    <InlineData("+CL27: END OF X|", "Can't connect GPRS.", "100")>
    <InlineData("+CL27: START TO X|+DHCP: MODULE'S IP IS 1|+CL27: END OF X|", "Can't connect Server.", "110")>
    <InlineData("+CL27: START TO X|+DHCP: MODULE'S IP IS 1|+DNS: QUERY IP FROM HOST NAME h|+TCP: CONNECTION IS ESTABLISHED|+CL27: END OF X|", "Can't upload data to server.", "111")>
    <InlineData("+DHCP: MODULE'S IP IS 1|+CL27: START TO X", "Module isn't Response.", "000")>
    Public Sub SyncTestEndsAtTheStepWhereTheModuleStopped(ByVal lines As String, ByVal result As String, ByVal pictures As String)
        Ui.Run(Sub()
                   Dim frm As frmMain = App.Start()
                   Try
                       ' This test starts the timer directly instead of pressing btnTest, so the
                       ' step delegate is assigned by hand first.
                       frm.threadRfhStepTest = AddressOf frm.RfhStepTest
                       ' Every line goes into the buffer at once, with | turned into CRLF. The
                       ' last line of the fourth case has no CRLF, so it is not complete.
                       Ctl(Of clsMsgTest)(frm, "msgTest1").strInBuff = lines.Replace("|", vbCrLf)
                       Dim tmr As Timer = Ctl(Of Timer)(frm, "tmrFnhTest")
                       ' A 50 ms interval lets each case finish quickly inside the 30000 ms Pump
                       ' limit.
                       tmr.Interval = 50
                       Dim seen As List(Of String) = Dialogs.During(Sub()
                                                                        tmr.Enabled = True
                                                                        Pump(30000, Function() Not tmr.Enabled)
                                                                    End Sub, DialogResult.OK, DialogResult.No)
                       Assert.Equal({result, "Do you want to save Test File?"}, seen)
                       ' Builds one digit per stage picture, e.g. "110" means the GPRS and server
                       ' pictures show an image and the upload one does not.
                       Assert.Equal(pictures, String.Concat({"picStGPRS", "picStServ", "picStUp"}.Select(Function(p) If(Ctl(Of PictureBox)(frm, p).Image Is Nothing, "0", "1"))))
                   Finally
                       frm.Close()
                   End Try
               End Sub)
    End Sub
End Class
