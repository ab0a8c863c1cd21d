Imports System.IO
Imports System.Windows.Forms
Imports System.Xml
Imports Xunit
Imports CL27

''' <summary>
''' Configuration files (XML and *.cfg image), Advance Setting, Help, Initial.xml and Exit, each
''' run from frmMain's menus as a user runs them.
''' </summary>
Public Class ConfigFileTests

    ''' <summary>Non-default values for every tab.</summary>
    Private Shared Sub FillConfig(ByVal cfg As clsDataCfgV2_0_0)
        ' Every value differs from what a freshly started frmMain shows, so a field dropped on
        ' save, export or load changes its snapshot entry and fails the comparison.
        With cfg
            .ConnectType = clsDataCfgV2_0_0.enmConnectType.IP
            .RemoteIP = "10.1.2.3"
            .RemotePort = 8080
            .Path = "/logger/in"
            .DeviceName = "Dev-1"
            .GroupName = "Group-1"
            .GroupKey = "Key-1"
            .TableName = "Table-1"
            .TagNumber1 = 1 : .TagNumber2 = 2 : .TagNumber3 = 3 : .TagNumber4 = 4
            .TagNumber5 = 5 : .TagNumber6 = 6 : .TagNumber7 = 7 : .TagNumber8 = 8
            .Relay1On = "R1ON" : .Relay1Off = "R1OFF" : .Relay2On = "R2ON" : .Relay2Off = "R2OFF"
            .MonitorData = "MON" : .UploadData = "UPL" : .SMSPassword = "1234"
            ' The sixteen phone numbers are all distinct, "090010" for index 0 up to "090025" for
            ' index 15, so a shifted grid row would show.
            For i As Integer = 0 To 15
                .Tels(i) = "0900" & (i + 10).ToString
            Next
            For n As Integer = 1 To 4
                With .Ais(n)
                    .Name = "AI" & n : .Unit = "bar" : .Point = 2
                    .Type = clsAi.enmAiType._4q20mA : .RecordEnable = True
                    .MaxScale = 100 * n : .MinScale = n : .Span = 1.5 : .Zero = 0.25
                    .Item(1).ArmType = clsAlarm.enmArmType.High : .Item(1).AlarmEnable = True : .Item(1).FilTM = 5
                    .Item(1).SetpointHi = 50 : .Item(1).HysterHi = 2.5 : .Item(1).MsgArm = "hi" & n : .Item(1).MsgNor = "ok" & n
                    .Item(2).ArmType = clsAlarm.enmArmType.Low : .Item(2).AlarmEnable = True
                    .Item(2).SetpointLow = 10 : .Item(2).HysterLow = 1.5 : .Item(2).MsgArm = "lo" & n : .Item(2).MsgNor = "back" & n
                End With
            Next
            .Ais(1).Item(1).OnRelayAlarm = True
            For n As Integer = 1 To 2
                With .Dis(n)
                    .Name = "DI" & n : .Unit = "l" : .Point = 1 : .Multiply = 2.5
                    .Type = If(n = 1, clsDi.enmDiType.Status, clsDi.enmDiType.Counter)
                    .RecordEnable = True : .AlarmEnable = True : .FilTM = 3 : .Setpoint = 7
                    .MsgHi = "on" & n : .MsgLow = "off" & n : .TotalName = "TOT" & n : .TotalCtrl = True
                End With
            Next
            .UploadMode(clsDataCfgV2_0_0.enmAccessMode.Display) = clsDataCfgV2_0_0.enmUploadMode.Interval
            .MaxUpload = 7
            .UploadInv = 30
            .UploadEnable = &HFF
            .DayLists("Monday").Enable = True
            .DayLists("Monday").TimeLists(2).Enable = True
            ' Only the time of day matters here: the snapshot formats pickers as HH:mm:ss, so the
            ' date part of these literals is never compared.
            .DayLists("Monday").TimeLists(2).Time = #1/1/2009 8:30:15 AM#
            .DayLists("Sunday").TimeLists(16).Time = #1/1/2009 11:59:00 PM#
            .RecMode = clsDataCfgV2_0_0.enmRecMode.Scheduler
            .RecordInv(clsDataCfgV2_0_0.enmPropertyType.Device) = 600
            .AvrgMeasure(clsDataCfgV2_0_0.enmPropertyType.Display) = 5
            .ContinuousTime = #1/1/2009 6:07:08 AM#
            ' Steps 1, 3, 5 and 7 enable every other record list; list 1 runs 02:02:03 to
            ' 04:04:05, and each later list starts n hours past 01:02:03.
            For n As Integer = 1 To 7 Step 2
                .RecLists(n).Enable = True
                .RecLists(n).StartTime = #1/1/2009 1:02:03 AM#.AddHours(n)
                .RecLists(n).StopTime = #1/1/2009 3:04:05 AM#.AddHours(n)
            Next
            .AppointDays(1) = True : .AppointDays(6) = True
            .AppointLists(3).Enable = True : .AppointLists(24).Enable = True
            .RearRecInx = 11 : .FrontRecInx = 22
        End With
    End Sub

    ''' <summary>Every named input control's value, and the upload tree, as "name=value".</summary>
    Private Shared Function Snapshot(ByVal parent As Control, Optional ByVal list As List(Of String) = Nothing) As List(Of String)
        ' One list is shared by the whole recursive walk, so a caller passes only the root
        ' control.
        If list Is Nothing Then list = New List(Of String)
        For Each c As Control In parent.Controls
            Dim v As String = Nothing
            If TypeOf c Is TextBox Then v = c.Text
            If TypeOf c Is NumericUpDown Then v = CType(c, NumericUpDown).Value.ToString
            If TypeOf c Is CheckBox Then v = CType(c, CheckBox).Checked.ToString
            If TypeOf c Is RadioButton Then v = CType(c, RadioButton).Checked.ToString
            If TypeOf c Is ComboBox Then v = c.Text
            If TypeOf c Is DateTimePicker Then v = CType(c, DateTimePicker).Value.ToString("HH:mm:ss")
            ' A checked list becomes its checked positions joined by commas, e.g. positions 0 and
            ' 3 checked give "0,3".
            If TypeOf c Is CheckedListBox Then v = String.Join(",", CType(c, CheckedListBox).CheckedIndices.Cast(Of Integer))
            ' A grid becomes its first column row by row; CStr turns an empty cell into an empty
            ' field between commas.
            If TypeOf c Is DataGridView Then v = String.Join(",", CType(c, DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
            ' A tree is flattened two levels deep, each top node's children first and then the
            ' node itself, each as text#ImageIndex, so a changed icon is caught as well as a
            ' changed text.
            If TypeOf c Is TreeView Then v = String.Join(",", CType(c, TreeView).Nodes.Cast(Of TreeNode).SelectMany(Function(d) d.Nodes.Cast(Of TreeNode).Concat({d})).Select(Function(t) t.Text & "#" & t.ImageIndex))
            ' Controls of other types, panels and tab pages included, add no entry, but their
            ' children are still walked on the next line.
            If v IsNot Nothing Then list.Add(c.Name & "=" & v)
            Snapshot(c, list)
        Next
        Return list
    End Function

    Private Shared Function Without(ByVal list As List(Of String), ByVal ParamArray names() As String) As List(Of String)
        ' The name is everything before the first '=', so "txtSerialNum=S123" is dropped by
        ' "txtSerialNum", and a value that itself contains '=' does not disturb the match.
        Return list.Where(Function(s) Not names.Contains(s.Substring(0, s.IndexOf("="c)))).ToList()
    End Function

    <Fact>
    Public Sub SaveThenOpenBringsBackEveryTab()
        Ui.Run(Sub()
                   Dim frm As frmMain = App.Start()
                   FillConfig(frm.dataCfg)
                   frm.RefreshControl()
                   Dim before As List(Of String) = Snapshot(frm)
                   Assert.Contains("txtDevName=Dev-1", before)
                   Dim file As String = App.TempFile(".xml")
                   ' The path answers the save dialog; the assertion checks the message shown
                   ' after saving.
                   Assert.Contains("Save File Successfully.", Dialogs.During(Sub() App.Click(frm, "tsmiSave"), file))

                   frm = App.Start()
                   Assert.Equal({"Successful Load File Complete."}, Dialogs.During(Sub() App.Click(frm, "tsmiOpen"), file))
                   ' The serial number is not part of the XML file.
                   Assert.Equal(Without(before, "txtSerialNum"), Without(Snapshot(frm), "txtSerialNum"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportThenImportBringsBackTheImage()
        Ui.Run(Sub()
                   Dim frm As frmMain = App.Start()
                   FillConfig(frm.dataCfg)
                   frm.dataCfg.SerialNumber = "S123"
                   frm.RefreshControl()
                   Dim before As List(Of String) = Snapshot(frm)
                   Dim file As String = App.TempFile(".cfg")
                   Assert.Contains("Save File Successfully.", Dialogs.During(Sub() App.Click(frm, "tsmiExport"), file))
                   ' The exported image has a fixed size of 8192 bytes; the import test below cuts
                   ' one to half that size to get a refused file.
                   Assert.Equal(8192L, New FileInfo(file).Length)

                   frm = App.Start()
                   Assert.Contains("Read File Successfully.", Dialogs.During(Sub() App.Click(frm, "tsmiImport"), file))
                   ' The image holds neither the stop days nor the record indexes.
                   Dim notInImage() As String = {"cmbSpCH1", "cmbSpCH2", "cmbSpCH3", "cmbSpCH4", "cmbSpCH5", "cmbSpCH6", "cmbSpCH7", "txtRRecInx", "txtFRecInx"}
                   Assert.Equal(Without(before, notInImage), Without(Snapshot(frm), notInImage))
                   ' The serial number, left out of the XML comparison above, does travel in the
                   ' image.
                   Assert.Equal("S123", Ctl(Of TextBox)(frm, "txtSerialNum").Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AdvanceSettingReachesTheSavedFile()
        Ui.Run(Sub()
                   Dim frm As frmMain = App.Start()
                   Dim edit As Action(Of Form) = Sub(f)
                                                     Ctl(Of TextBox)(f, "txtAPN").Text = "internet.test"
                                                     Ctl(Of TextBox)(f, "txtUsername").Text = "gprs"
                                                     Ctl(Of TextBox)(f, "txtPassword").Text = "secret"
                                                     Ctl(Of TextBox)(f, "txtSrvFileLog").Text = "log.test"
                                                     Ctl(Of CheckBox)(f, "msgchk").Checked = True
                                                     App.Click(f, "OK_Button")
                                                 End Sub
                   ' The edit action fills the Advance Setting dialog and presses its OK button,
                   ' so the values reach the saved file only through that dialog's OK path.
                   Dialogs.During(Sub() App.Click(frm, "tsmiAdv"), edit)
                   Dim file As String = App.TempFile(".xml")
                   Dialogs.During(Sub() App.Click(frm, "tsmiSave"), file)

                   Dim doc As New XmlDocument
                   doc.Load(file)
                   ' Advance Setting values land in the FileLogger_of_server element under the
                   ' ZALDEDOR root of the saved file.
                   Dim srv As XmlNode = doc.SelectSingleNode("/ZALDEDOR/FileLogger_of_server")
                   ' Element names and expected texts pair up by position: FileLogger holds the
                   ' log server, AccessPoint the APN, then UserName and Password.
                   Assert.Equal({"log.test", "internet.test", "gprs", "secret"}, {"FileLogger", "AccessPoint", "UserName", "Password"}.Select(Function(t) srv(t).InnerText))
                   ' Checking msgchk is stored as GetMsgEn 1 under DataBase.
                   Assert.Equal("1", doc.SelectSingleNode("/ZALDEDOR/DataBase/GetMsgEn").InnerText)
               End Sub)
    End Sub

    ''' <summary>Runs a job with a stand-in xdg-open first on PATH; returns what it was asked to open.</summary>
    Private Shared Function OpenedDuring(ByVal job As Action(Of frmMain)) As String
        ' A new directory per call keeps the script and its output file apart from other runs.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "cl27-opener-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim opened As String = Path.Combine(dir, "opened")
        Dim opener As String = Path.Combine(dir, "xdg-open")
        ' The shell script writes its first argument, without a newline, to the "opened" file, so
        ' the returned text is exactly the path or URL the program asked to open.
        IO.File.WriteAllText(opener, "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > '" & opened & "'" & vbLf)
        ' WriteAllText gives no execute bit, so chmod is run and awaited before the program can
        ' find the script on PATH.
        Process.Start("chmod", "+x """ & opener & """").WaitForExit()
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        ' Putting the directory first on PATH makes this xdg-open win over any system one; ':' is
        ' the Unix separator.
        Environment.SetEnvironmentVariable("PATH", dir & ":" & oldPath)
        Try
            Ui.Run(Sub() job(App.Start()))
            ' The script may run after the UI job returns, so the file is polled up to 50 times
            ' 100 ms apart, five seconds; if it never appears, ReadAllText throws and the test
            ' fails.
            For i As Integer = 1 To 50
                If IO.File.Exists(opened) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Return IO.File.ReadAllText(opened)
        Finally
            ' PATH is restored even when the job or the read fails, so later tests reach the real
            ' opener again.
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
    End Function

    <Fact>
    Public Sub ViewHelpHandsTheShippedPdfToTheViewer()
        Dim pdf As String = OpenedDuring(Sub(frm) Assert.Empty(Dialogs.During(Sub() App.Click(frm, "tsmiViewHelp"))))
        ' The file must be Help/CL27 Utility.pdf beside the program, and its content must begin
        ' with the PDF header.
        Assert.Equal(Path.Combine(frmMain.GetAppPath(), "Help", "CL27 Utility.pdf"), pdf)
        Assert.StartsWith("%PDF-", IO.File.ReadAllText(pdf))
    End Sub

    <Fact>
    Public Sub AboutsWebLinkReachesTheBrowserAndTheProgramStaysUp()
        Dim url As String = OpenedDuring(Sub(frm)
                                             Dim clickLink As Action(Of Form) = Sub(f)
                                                                                    Dim llb As LinkLabel = Ctl(Of LinkLabel)(f, "llbWeb")
                                                                                    ' OnLinkClicked is protected, so it is called
                                                                                    ' through reflection with the first link, raising
                                                                                    ' LinkClicked as a real click would; DialogResult OK
                                                                                    ' then closes the About box.
                                                                                    GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(llb, {New LinkLabelLinkClickedEventArgs(llb.Links(0))})
                                                                                    f.DialogResult = DialogResult.OK
                                                                                End Sub
                                             Assert.Equal({"About " & frmMain.ProgramName}, Dialogs.During(Sub() App.Click(frm, "tsmiAbout"), clickLink))
                                             Assert.True(frm.Visible)
                                         End Sub)
        Assert.Equal("http://www.abc.example", url)
    End Sub

    <Fact>
    Public Sub ClosingWritesInitialFileThatTheNextStartReads()
        Dim initial As String = Path.Combine(frmMain.GetAppPath(), "Initial.xml")
        ' Deleting the file first means what is read below can only have been written by this
        ' close.
        IO.File.Delete(initial)
        Try
            Ui.Run(Sub()
                       App.Start().Close()
                       Dim doc As New XmlDocument
                       doc.Load(initial)
                       ' Model, FileType, Version and Inner are read from /ZALDEDOR/Common and
                       ' joined with '|', so one comparison checks all four.
                       Assert.Equal("CL27|InitialFile|1.0.1|OFF", String.Join("|", {"Model", "FileType", "Version", "Inner"}.Select(Function(t) doc.SelectSingleNode("/ZALDEDOR/Common/" & t).InnerText)))
                       ' The factory tab shows only when the file read at start says Inner ON.
                       Dim tabs As TabControl = Ctl(Of TabControl)(App.Start(), "tbcMain")
                       Assert.False(tabs.TabPages.ContainsKey("tbpInnerCfg"))
                       ' Flipping the Inner text from OFF to ON in place is enough for the next
                       ' start to show the factory tab.
                       IO.File.WriteAllText(initial, IO.File.ReadAllText(initial).Replace(">OFF<", ">ON<"))
                       tabs = Ctl(Of TabControl)(App.Start(), "tbcMain")
                       Assert.True(tabs.TabPages.ContainsKey("tbpInnerCfg"))
                   End Sub)
        Finally
            IO.File.Delete(initial)
        End Try
    End Sub

    <Fact>
    Public Sub FileExitEndsTheProgram()
        ' Exit ends the whole program, so it runs on its own here and is driven by keys.
        Dim initial As String = Path.Combine(frmMain.GetAppPath(), "Initial.xml")
        IO.File.Delete(initial)
        ' xdotool arguments that list the ids of visible windows with the program's title, one per
        ' line.
        Dim title As String = "search --onlyvisible --name ""Zaldedor CL27 Utility"""
        ' Windows with this title that exist before the start are remembered, so the new program's
        ' window can be told apart from them.
        Dim others() As String = Xdotool(title).Split(CChar(vbLf))
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(frmMain.GetAppPath(), "CL27.exe") & """")
        info.UseShellExecute = False
        ' MONO_IOMAP=all makes Mono ignore the case of file names and accept backslash paths on
        ' Unix.
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(info)
            Try
                ' My.Application is single-instance: with another copy running, this one ends at once.
                Dim win As String = Nothing
                ' Up to 300 polls 100 ms apart wait at most 30 seconds for the window.
                For i As Integer = 1 To 300
                    Assert.False(p.HasExited, "The program ended before its window showed.")
                    win = Xdotool(title).Split(CChar(vbLf)).FirstOrDefault(Function(w) w <> "" AndAlso Not others.Contains(w))
                    If win IsNot Nothing Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                Assert.NotNull(win)
                ' Focus, then Alt+F opens the File menu and x is taken as the Exit item's access
                ' key; the pauses let the window and menu respond before the next key.
                Xdotool("windowfocus " & win)
                Threading.Thread.Sleep(300)
                Xdotool("key alt+f")
                Threading.Thread.Sleep(500)
                Xdotool("key x")
                ' Exit must end the process within 20 seconds with code 0, writing Initial.xml on
                ' the way out.
                Assert.True(p.WaitForExit(20000))
                Assert.Equal(0, p.ExitCode)
                Assert.True(IO.File.Exists(initial), "Exit did not save Initial.xml.")
            Finally
                ' A program still running after a failed assertion is killed, so a later
                ' single-instance start is not made to end at once.
                If Not p.HasExited Then p.Kill()
                IO.File.Delete(initial)
            End Try
        End Using
    End Sub

    Private Shared Function Xdotool(ByVal args As String) As String
        Dim info As New ProcessStartInfo("xdotool", args)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using p As Process = Process.Start(info)
            ' Standard output is read to the end before WaitForExit, so a full pipe cannot stall
            ' xdotool while this waits on it.
            Dim out As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return out.Trim()
        End Using
    End Function

    ''' <summary>
    ''' The cases are a wrong Model, a wrong FileType and a wrong root element; each gets the same
    ''' message box but its own status text.
    ''' </summary>
    <Theory>
    <InlineData("<ZALDEDOR><HeaderFile><Model>CL99</Model><FileType>FileConfig</FileType></HeaderFile></ZALDEDOR>", "This file isn't compatible with CL27.")>
    <InlineData("<ZALDEDOR><HeaderFile><Model>CL27</Model><FileType>InitialFile</FileType></HeaderFile></ZALDEDOR>", "This file isn't FileConfig.")>
    <InlineData("<Other><HeaderFile><Model>CL27</Model></HeaderFile></Other>", "This file isn't Zaldedor File.")>
    Public Sub OpenRefusesAnotherModelOrType(ByVal xml As String, ByVal status As String)
        Ui.Run(Sub()
                   Dim frm As frmMain = App.Start()
                   frm.dataCfg.DeviceName = "kept"
                   Dim file As String = App.TempFile(".xml")
                   IO.File.WriteAllText(file, xml)
                   Assert.Equal({"Can't Open File"}, Dialogs.During(Sub() App.Click(frm, "tsmiOpen"), file))
                   Assert.Equal(status, Ctl(Of ToolStripItem)(frm, "ToolStripStatusLabel3").Text)
                   Assert.Equal("kept", frm.dataCfg.DeviceName)
               End Sub)
    End Sub

    <Fact>
    Public Sub ImportRefusesWhatIsNotAWholeImage()
        Ui.Run(Sub()
                   Dim frm As frmMain = App.Start()
                   Dim image As String = App.TempFile(".cfg")
                   Dialogs.During(Sub() App.Click(frm, "tsmiExport"), image)
                   Dim bytes() As Byte = IO.File.ReadAllBytes(image)
                   Dim cut As String = App.TempFile(".cfg")
                   ' The first file is cut to 4096 bytes, half an image; the second keeps the full
                   ' length but has 'X' as its first byte.
                   IO.File.WriteAllBytes(cut, bytes.Take(4096).ToArray())
                   Dim other As String = App.TempFile(".cfg")
                   bytes(0) = AscW("X"c)
                   IO.File.WriteAllBytes(other, bytes)
                   For Each file As String In {cut, other}
                       Assert.Equal({"Not Successful Read File. Please Try Again."}, Dialogs.During(Sub() App.Click(frm, "tsmiImport"), file))
                   Next
               End Sub)
    End Sub
End Class
