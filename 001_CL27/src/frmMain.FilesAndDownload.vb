' Downloads logged records from the connected module and handles the form's file and edit actions.
' SaveData reads the log's rear and front indices, asks the user for a record range, and fetches
' that range through ReceiveData. ReceiveData sends the wrapped memory offsets, then collects
' serial text until an EOF marker arrives or the port stays quiet too long. Configuration XML is
' opened and saved through dataCfg, while LoadFileXML, IsAvaliableTag and ReadTag validate and
' read the initial file in OpenInitialFile. Other handlers write analog calibration to the module,
' keep the record-mode and averaging combos in step, and append test or upload text, with
' ShowMessage moving off-thread calls onto the UI thread.
Imports System.Xml
Imports System.Text


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Constant and Variable"

    'Declare and define variables

#End Region

    Private Sub SaveData()
        Try
            ' Static keeps the value across calls; it is the size the record count is divided into
            ' to get the number of lines that fit in the log memory.
            Static Mem_Log_End As Decimal = &HFFFFFFFFL
            ' Starts at 1, so a result of exactly 1 after both loops means no input has recording
            ' enabled.
            Dim maxRec As Double = 1
            For Each objAis As clsAi In dataCfg.Ais
                If objAis.RecordEnable Then maxRec += 1
            Next
            ' Each recorded digital input adds 2 units against 1 for each analog input, e.g. two
            ' recorded Ais and one recorded Di give 1 + 2 + 2 = 5.
            For Each objDis As clsDi In dataCfg.Dis
                If objDis.RecordEnable Then
                    maxRec += 2
                End If
            Next
            If maxRec = 1 Then
                MessageBox.Show("None Record", "Information - " & ProgramName, MessageBoxButtons.OK)
                Exit Sub
            End If
            maxRec *= 4 'Ai Pulse 4 Bytes & Status 1 Byte
            ' Continuing the example, 5 * 4 = 20 and Fix(4294967295 / 20) = 214748364 lines; this
            ' is the ring size that the index arithmetic below and ReceiveData wrap around.
            Dim maxLine As UInt32 = Fix(Mem_Log_End / maxRec)
            sfdl1.Filter = "CL27 Data Files ( *.CSV )|*.csv"
            If (sfdl1.ShowDialog = DialogResult.OK) Then
                ' Reads the log's two ring indices; the first 4 bytes become RearRecInx and the
                ' next 4 become FrontRecInx, stored on dataCfg. A Nothing reply ends the save
                ' silently.
                Dim rxData() As Byte = SendCommand(enmPID.LogMem, clsModule.SubCom.ReadMemInx, Nothing, 10000)
                'Error Connection
                If rxData Is Nothing Then Exit Sub
                With dataCfg
                    .RearRecInx = ToUInt32(rxData, 0)
                    .FrontRecInx = ToUInt32(rxData, 4)
                    Dim intCntRec As UInt32
                    ' Counts the records held in the ring, e.g. rear 10 and front 50 give 40; if
                    ' front has wrapped past the end, maxLine 1000, rear 900 and front 100 give
                    ' 1000 - (900 - 100) = 200. Equal indices mean the log is empty.
                    If .RearRecInx < .FrontRecInx Then
                        intCntRec = .FrontRecInx - .RearRecInx
                    ElseIf .RearRecInx > .FrontRecInx Then
                        intCntRec = (maxLine - (.RearRecInx - .FrontRecInx))
                    Else
                        MessageBox.Show("None Data in memory.", "Information - " & ProgramName, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    ' Offsets from here on are relative to RearRecInx, so 0 is the oldest record
                    ' and intCntRec - 1 is the newest.
                    Dim intRec0 As UInt32 = 0
                    Dim intSelectFrom As UInt32 = intCntRec - 1
                    Dim String1 As String
                    Dim String_ As String = ReceiveData(intRec0, intRec0, .RearRecInx, maxLine)
                    If String_ = "" Then Exit Sub
                    Dim totalStr() As String = String_.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                    Dim tempTotalStr As String = totalStr(1).Split(",")(1)
                    String1 = String.Format("Start record(0) : {0}", tempTotalStr)
                    ' Same single-record read for the newest record, which becomes the default
                    ' stop shown to the user.
                    String_ = ReceiveData(intSelectFrom, intSelectFrom, .RearRecInx, maxLine)
                    If String_ = "" Then Exit Sub
                    totalStr = String_.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                    tempTotalStr = totalStr(1).Split(",")(1)
                    Dim String_sub As String = String.Format(vbCrLf & "Stop record({0}) : {1}", intSelectFrom, tempTotalStr)
                    String1 &= String_sub

                    ' InputBox returns an empty string on Cancel, which ends the save. Text that
                    ' passes IsNumeric but is negative or fractional, such as -1 or 2.5, makes
                    ' UInteger.Parse throw into the outer generic Catch.
                    Dim Str1 As String = InputBox(String1 & vbCrLf & vbCrLf & "Please insert start record 0 to " & intSelectFrom.ToString, "Insert start record.", "0")
                    If IsNumeric(Str1) Then
                        intRec0 = UInteger.Parse(Str1)
                    ElseIf Str1 = "" Then
                        Exit Sub
                    Else
                        MessageBox.Show("Please insert numeric.", "Warning! - " & ProgramName, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    If intRec0 > intSelectFrom Then
                        MessageBox.Show("Start index out of range.", "Warning! - " & ProgramName, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    ' Re-reads the chosen start record so the second prompt shows its value beside
                    ' the unchanged stop line.
                    String_ = ReceiveData(intRec0, intRec0, .RearRecInx, maxLine)
                    If String_ = "" Then Exit Sub
                    totalStr = String_.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                    tempTotalStr = totalStr(1).Split(",")(1)
                    String1 = String.Format("Start record({0}) : {1}", intRec0.ToString, tempTotalStr)
                    String1 &= String_sub
                    Dim Str2 As String = InputBox(String1 & vbCrLf & vbCrLf & "Please insert stop record " & intRec0.ToString & " to " & intSelectFrom.ToString, "Insert stop record.", intSelectFrom.ToString)
                    If IsNumeric(Str2) Then
                        intSelectFrom = UInteger.Parse(Str2)
                    ElseIf Str2 = "" Then
                        Exit Sub
                    Else
                        MessageBox.Show("Please insert numeric.", "Warning! - " & ProgramName, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    ' Rejects a stop outside intRec0..intCntRec-1 and spans wider than 100000,
                    ' e.g. start 0 with stop 100000 passes and yields 100001 records, while stop
                    ' 100001 is refused.
                    If intSelectFrom > intCntRec - 1 OrElse intSelectFrom < intRec0 Then
                        MessageBox.Show("Stop index out of range.", "Warning! - " & ProgramName, MessageBoxButtons.OK)
                        Exit Sub
                    ElseIf intSelectFrom - intRec0 > 100000 Then
                        MessageBox.Show("Stop index out of range." & vbCr & "Maximum number of record can be read = 100,000", "Error! - " & ProgramName, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    ' The full range is fetched in one call, with offsets still relative to the
                    ' rear index.
                    String_ = ReceiveData(intRec0, intSelectFrom, .RearRecInx, maxLine)
                    If String_ = "" Then Exit Sub

                    Dim sw As System.IO.StreamWriter = Nothing
                    Try
                        ' FileMode.Create overwrites an existing file. If opening fails, sw is
                        ' still Nothing, so the message is shown and the save ends before any
                        ' write.
                        sw = New System.IO.StreamWriter(New System.IO.FileStream(sfdl1.FileName, System.IO.FileMode.Create))
                    Catch ex As IO.IOException
                        MessageBox.Show(ex.Message, "Save Data Error-" & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        If sw IsNot Nothing Then
                            sw = Nothing
                        End If
                        Exit Sub
                    End Try
                    ' The Finally closes the writer whether the write succeeds or throws.
                    Try
                        sw.Write(String_)
                        MessageBox.Show("File '" & sfdl1.FileName & "' save complete.", "Save Data - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ShowTssl("Save Data succeeded")
                    Catch ex As Exception
                        MessageBox.Show("Not Successfully.", "Save Data - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Finally
                        sw.Close()
                    End Try

                End With
                Return
            End If
            ' Reached only when the save dialog is cancelled, because the OK branch ends with
            ' Return.
            ShowTssl("Cancel by user.")
        Catch ex As Exception When Err.Number = 57
            MessageBox.Show("Error! Func SaveData : Error Connection.", "Error! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show("Error! Func SaveData : " & ex.ToString, "Error! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Converts relative record offsets into absolute ring positions and streams the module's text
    ''' reply. The wrap is a single subtraction, so RearRecInx plus an offset must be below twice
    ''' maxRec. For example, rear 900, maxRec 1000, start 150 and stop 199 give offset0 50 and an
    ''' exclusive end of 100. An empty string signals any failure.
    ''' </summary>
    Public Function ReceiveData(ByVal startOffSet As UInt32, ByVal stopOffset As UInt32, ByVal RearRecInx As UInt32, ByVal maxRec As UInt32, Optional ByVal TimeOut As Integer = 3000) As String
        Dim result As Byte()
        Dim offset0 As UInt32 = RearRecInx + startOffSet
        If offset0 >= maxRec Then offset0 -= maxRec
        Dim offset1 As UInt32 = RearRecInx + stopOffset
        If offset1 >= maxRec Then offset1 -= maxRec
        ' The end position is exclusive, so one past the stop record is sent; a stop on the last
        ' line, 999 of 1000, wraps the end to 0.
        offset1 += 1
        If offset1 >= maxRec Then offset1 = 0
        ' The request payload holds two 4-byte fields: the start position at bytes 0 to 3 and the
        ' exclusive end at bytes 4 to 7.
        Dim txData(7) As Byte
        Array.ConstrainedCopy(GetBytes(offset0), 0, txData, 0, 4)
        Array.ConstrainedCopy(GetBytes(offset1), 0, txData, 4, 4)
        Dim responFromData As String = ""
        ' The first reply byte acts as an acknowledgement; on Ack the records themselves arrive
        ' afterwards as plain text on SerialPort1, not in this reply.
        result = SendCommand(enmPID.DataDwn, clsModule.SubCom.ReadMemAddr, txData, 10000)
        If result Is Nothing Then
            Return responFromData
        End If

        'If result is 0X94 Error Index
        If result(0) = enmPID.No_Ack Then
            Return responFromData
        ElseIf result(0) = enmPID.Ack Then
            'Receive Data
            If SerialPort1.IsOpen Then
                Dim indata As String = ""
                Dim str As String = vbCrLf
                Dim sb As New StringBuilder
                str = "EOF" & vbCrLf
                Try
                    ' A zero timeout skips reading and leaves through the EndFunction label,
                    ' returning the function's own return variable, which is never assigned here.
                    If TimeOut = 0 Then
                        GoTo EndFunction
                    End If
                    ' The loop can only end through timeOutFlag, set False here and changed
                    ' outside this method, or through the EOF terminator. Enabling the timer after
                    ' an empty read and disabling it after data means the timeout measures quiet
                    ' time since data last arrived.
                    tmrTmOut.Interval = TimeOut
                    timeOutFlag = False
                    tmrTmOut.Enabled = True
                    Do While Not timeOutFlag
                        indata = SerialPort1.ReadExisting()
                        If indata = "" Then
                            tmrTmOut.Enabled = True
                        Else
                            tmrTmOut.Enabled = False
                        End If
                        sb.Append(indata)
                        ' The whole buffer is checked after every chunk, so a terminator split
                        ' across reads is still found; it is stripped before returning, leaving
                        ' only the record text.
                        If sb.ToString.EndsWith(str) Then
                            responFromData = sb.ToString
                            responFromData = responFromData.Remove(responFromData.Length - str.Length, str.Length)
                            Return responFromData
                        End If
                        ' Lets pending window messages, including timer ticks, be processed while
                        ' this loop runs on the UI thread.
                        Application.DoEvents()
                    Loop
                    tmrTmOut.Enabled = False
                    Return ""
EndFunction:
                    Return ReceiveData
                Catch ex As Exception When Err.Number = 57
                    ShowTssl("Status Connection : Fail. Please Close Port and Open Port Again. Then Try Again.")
                    Return ""
                Catch ex As Exception
                    ShowTssl("Error! SendCommand : " & ex.Message)
                    Return ""
                Finally
                    ' Runs on every exit path, including the early returns, so the timeout timer
                    ' is never left running.
                    tmrTmOut.Enabled = False
                End Try
            Else
                ShowTssl("Device port not open")
                Return responFromData
            End If
        End If
        Return responFromData
    End Function
    ''' <summary>
    ''' Runs the download through a frmDataDwn window built with the same offset arguments as
    ''' ReceiveData; the window is shown modelessly, DownLoad writes to fileName and supplies the
    ''' result, and the window is closed afterwards.
    ''' </summary>
    Public Function ReceiveDataShowDlg(ByVal fileName As String, ByVal startOffSet As UInt32, ByVal stopOffset As UInt32, ByVal RearRecInx As UInt32, ByVal maxRec As UInt32, Optional ByVal TimeOut As Integer = 3000) As Boolean
        Dim frmDataDwn As New frmDataDwn(startOffSet, stopOffset, RearRecInx, maxRec)
        frmDataDwn.Show()
        ReceiveDataShowDlg = frmDataDwn.DownLoad(fileName)
        frmDataDwn.Close()
    End Function

#Region "Menu Function"

#Region "Menu File"

    Private Function LoadFileXML(ByVal filename As String) As XmlDocument
        'Init
        Dim xmlDoc As New XmlDocument
        ' With no resolver, external DTDs and entities referenced by the file are not fetched
        ' while loading.
        xmlDoc.XmlResolver = Nothing
        Try
            ' Malformed XML is reported separately from other failures such as a missing or locked
            ' file; both return Nothing, which callers test for.
            xmlDoc.Load(filename)
            Return xmlDoc
        Catch ex As XmlException
            ShowTssl("Invalid XML File: " & filename)
            Return Nothing
        Catch ex As Exception
            ShowTssl("Error! Func LoadFileXML: " & ex.Message)
            Return Nothing
        End Try
    End Function

    Private Function IsAvaliableTag(ByVal xmlDoc As XmlNode, ByVal strTag As String) As Boolean
        System.Diagnostics.Debug.Print("//" & strTag)
        ' The "//" prefix matches the tag at any depth, and only an element node counts as
        ' present.
        Dim node As XmlNode = xmlDoc.SelectSingleNode("//" & strTag)
        If node IsNot Nothing And TypeOf node Is XmlElement Then Return True
        Return False
    End Function

    ''' <summary>
    ''' The first tag is searched anywhere in the document; each later tag is a child path under the
    ''' previous match, and the last one's InnerText is returned. For example, ZALDEDOR, Common,
    ''' Model reads ZALDEDOR/Common/Model. A missing first tag or a single tag gives an empty
    ''' string, while a missing later tag gives Nothing.
    ''' </summary>
    Private Function ReadTag(ByVal xmlDoc As XmlDocument, ByVal ParamArray strTags() As String) As String
        Dim strWrite As New IO.StringWriter
        Dim node As XmlNode = xmlDoc.SelectSingleNode("//" & strTags(0))

        If node IsNot Nothing And TypeOf node Is XmlElement Then
            Dim count As UInt32 = 0
            For Each strTag As String In strTags
                System.Diagnostics.Debug.Print(strTag)
                If count > 0 Then
                    Dim xmlNode1 = node.SelectSingleNode(strTags(count))
                    If xmlNode1 IsNot Nothing And TypeOf xmlNode1 Is XmlElement Then
                        If count = UBound(strTags) Then
                            strWrite.WriteLine(xmlNode1.InnerText)
                        Else
                            node = xmlNode1
                        End If
                    Else
                        strWrite.Close()
                        Return Nothing
                    End If
                End If
                count += 1
            Next
        End If
        strWrite.Close()
        ' WriteLine adds a line break after the text, and Trim removes it along with surrounding
        ' whitespace.
        Return strWrite.ToString.Trim
    End Function

    ''' <summary>
    ''' Accepts the initial file beside the application only if it exists, parses, has a ZALDEDOR
    ''' element, and names the same Model as clsDataCfgV2_0_0 with FileType InitialFile. Each
    ''' rejection reports the reason in the status strip and returns False.
    ''' </summary>
    Private Function OpenInitialFile() As Boolean
        PathInitialFile = GetAppPath() & "\" & InitialFileName
        Try
            If (My.Computer.FileSystem.FileExists(PathInitialFile)) = False Then
                Return False
            End If
            Dim xmlDoc As XmlDocument = LoadFileXML(PathInitialFile)
            If xmlDoc Is Nothing Then Return False
            '   Check config file type
            If IsAvaliableTag(xmlDoc, "ZALDEDOR") = False Then
                ShowTssl("This file isn't Zaldedor File.")
                Return False
            End If

            Dim strTemp As String = ""
            Dim strDevName As String = ReadTag(xmlDoc, "ZALDEDOR", "Common", "Model")
            If clsDataCfgV2_0_0.Model <> strDevName Then
                ShowTssl("This file isn't compatible with " & clsDataCfgV2_0_0.Model & ".")
                Return False
            End If
            strTemp = ReadTag(xmlDoc, "ZALDEDOR", "Common", "FileType")
            If strTemp <> "InitialFile" Then
                ShowTssl("This file isn't InitialFile.")
                Return False
            End If
            'Inner
            strTemp = ReadTag(xmlDoc, "ZALDEDOR", "Common", "Inner")
            ' Any value other than ON, compared case-insensitively, leaves Inner False, including
            ' a missing tag, which yields Nothing.
            If strTemp = "" Then Inner = False
            If strTemp IsNot Nothing Then strTemp = strTemp.ToUpper()
            If strTemp = "ON" Then
                Inner = True
            Else
                Inner = False
            End If

            Dim strArrConnect As String = ReadTag(xmlDoc, "ZALDEDOR", "ConnectionType")

            Dim strArrModem() As String = {"ZALDEDOR", "Modem", "Port"}
            Dim strArrDialup() As String = {"ZALDEDOR", "Modem", "TelephoneNumber"}

            ShowTssl("Successful Load File Complete")

            Return True
        Catch ex As Exception
            ShowTssl("Error! Func OpenFile : " & ex.ToString)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes into the caller's array and returns that same array, so the return value and the
    ''' argument refer to one object.
    ''' </summary>
    Private Function EditArr(ByRef arrEdit() As String, ByVal EditIndex As Integer, ByVal strEdit As String) As String()
        arrEdit(EditIndex) = strEdit
        Return arrEdit
    End Function

#End Region

    ''' <summary>
    ''' Serves both the toolbar button and the menu item. The Return taken when SaveFrmControl fails
    ''' still runs the Finally, so the form is re-enabled and the cursor restored.
    ''' </summary>
    Private Sub tsmiSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click, tsmiSave.Click
        Me.Cursor = Cursors.WaitCursor
        EnableFrm(False)
        Try
            sfdCfg.Filter = "CL27 Config Files ( *.xml )|*.xml"
            If (sfdCfg.ShowDialog() = DialogResult.OK) Then
                If SaveFrmControl() = False Then Return

                If dataCfg.SaveFileCfg(sfdCfg.FileName) Then
                    MessageBox.Show("Save File Successfully.", "Information - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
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

    Private Sub tsbOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOpen.Click, tsmiOpen.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            EnableFrm(False)
            ofdl1.Filter = "CL27 Config Files ( *.xml )|*.xml"
            If (ofdl1.ShowDialog() = DialogResult.OK) Then
                Try
                    ' On success the form controls are refreshed from the loaded dataCfg; the Exit
                    ' Sub still passes through the outer Finally.
                    If dataCfg.OpenFileCfg(ofdl1.FileName) Then
                        RefreshControl()
                        MessageBox.Show("Successful Load File Complete.", "Information - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    Else
                        MessageBox.Show("Can't Open File", "Error - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Catch ex As Exception
                    ShowTssl("Error! Func OpenFile : " & ex.ToString)
                    Exit Sub
                End Try
            Else
                ShowTssl("Cancel by user")
            End If
        Catch ex As Exception
            ShowTssl("Error! Func OpenFile : " & ex.ToString)
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Menu Edit"

    Private Sub btnAi2Cal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAi2Cal.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            EnableFrm(False)
            ' Non-numeric text ends the handler with no message, and nothing is written to the
            ' module.
            If IsNumeric(txtAiCals(2).Text) = False Or
             IsNumeric(txtAiCals(3).Text) = False Then
                Exit Sub
            End If

            ' Text boxes 2 and 3 hold span and zero for Ais(2); the Ais(4) handler uses boxes 6
            ' and 7, so each channel's pair starts at box 2 * (channel - 1).
            dataCfg.Ais(2).Span = Single.Parse(txtAiCals(2).Text)
            dataCfg.Ais(2).Zero = Single.Parse(txtAiCals(3).Text)
            ' The sub-command passed to WriteData is WriteAiCals shifted down by &H80 and offset
            ' by the channel number, so each channel gets its own code.
            If WriteData(clsModule.SubCom.WriteAiCals - &H80 + 2) = False Then
                MessageBox.Show("Can not write module.", "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show("Error! Sub btnAi1Ai2Cal_Click : " & ex.Message, "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ShowTssl("Error! Sub btnAi1Ai2Cal_Click")
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnAi4Cal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAi4Cal.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            EnableFrm(False)
            ' Same pattern as the Ais(2) handler, for channel 4 with boxes 6 and 7.
            If IsNumeric(txtAiCals(6).Text) = False Or
             IsNumeric(txtAiCals(7).Text) = False Then
                Exit Sub
            End If

            dataCfg.Ais(4).Span = Single.Parse(txtAiCals(6).Text)
            dataCfg.Ais(4).Zero = Single.Parse(txtAiCals(7).Text)
            If WriteData(clsModule.SubCom.WriteAiCals - &H80 + 4) = False Then
                MessageBox.Show("Can not write module.", "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show("Error! Sub btnAi4Cal_Click : " & ex.Message, "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ShowTssl("Error! Sub btnAi4Cal_Click")
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmbRecMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRecMode.SelectedIndexChanged
        ' Chooses by displayed text, so the cases must match the combo items exactly; Appointment
        ' hides the mode and interval panels, which the other two show.
        Dim intRecMode As String = cmbRecMode.Text
        Select Case intRecMode
            Case "Continuous"
                tbcRecMode.SelectedTab = tbcRecMode.TabPages("tbpRecCon")
                pnlRecMode.Visible = True
                pnlRecInv.Visible = True
            Case "Schedule"
                tbcRecMode.SelectedTab = tbcRecMode.TabPages("tbpRecScd")
                pnlRecMode.Visible = True
                pnlRecInv.Visible = True
            Case "Appointment"
                tbcRecMode.SelectedTab = tbcRecMode.TabPages("tbpRecApo")
                pnlRecMode.Visible = False
                pnlRecInv.Visible = False
        End Select
    End Sub

    Private Sub cmbInvRec_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbInvRec.SelectionChangeCommitted
        Dim IntInvRec As Integer
        ' Maps the list position to an interval value, e.g. index 4 gives 5 * 60 = 300. Any other
        ' index, including -1 for no selection, empties the averaging list.
        Select Case cmbInvRec.SelectedIndex
            Case 0
                IntInvRec = 1
            Case 1
                IntInvRec = 15
            Case 2
                IntInvRec = 30
            Case 3
                IntInvRec = 60
            Case 4
                IntInvRec = 5 * 60
            Case 5
                IntInvRec = 10 * 60
            Case 6
                IntInvRec = 15 * 60
            Case 7
                IntInvRec = 30 * 60
            Case 8
                IntInvRec = 60 * 60
            Case Else
                cmbAvrgMeasure.Items.Clear()
                Exit Sub
        End Select
        RfhCmbAvrgMeasure(IntInvRec)
    End Sub

    Private Sub RfhCmbAvrgMeasure(ByVal intInvRec As Integer)
        cmbAvrgMeasure.Items.Clear()
        Dim tempRes As Double
        Dim intResult As Integer
        ' Adds intInvRec / i for every exact divisor i, so the list holds all divisors in
        ' descending order, e.g. 15 gives 15, 5, 3, 1.
        For i As Integer = 1 To intInvRec
            tempRes = intInvRec Mod i
            If tempRes = 0 Then
                intResult = intInvRec / i
                cmbAvrgMeasure.Items.Add(intResult)
            End If
        Next
        ' The handler is called directly because setting Checked to a value it already has raises
        ' no CheckedChanged, yet dependent controls must update for the new list.
        chkAverage.Checked = False
        chkAverage_CheckedChanged(Nothing, Nothing)
    End Sub

#End Region

#Region "Menu Test"

    Private Sub writeTestFile()
        If MessageBox.Show("Do you want to save Test File?", "Save Test file - " & ProgramName, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            sfdTest.Filter = "CL27 Test Files ( *.txt )|*.txt"
            If (sfdTest.ShowDialog() = DialogResult.OK) Then
                ' Overwrites the chosen file with the current test text.
                My.Computer.FileSystem.WriteAllText(sfdTest.FileName, txtSTest.Text, False)
                MessageBox.Show("Save Test File Successfully.", "Save Test file - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

#End Region

#Region "Methods ShowMessage"

    ''' <summary>ShowMessage is a thread safe control access method and can be used to update a WinForms control from a secondary thread.</summary>
    Public Sub ShowMessage(ByVal msg As String)

        ' Calls from other threads are marshalled to the UI thread via threadSafeDelegate, and
        ' Invoke waits until the UI thread has handled the call.
        If Me.InvokeRequired Then
            Me.Invoke(threadSafeDelegate, New Object() {msg})
        Else
            ' Switching the timer off and on again restarts its interval from this message.
            tmrFnhTest.Enabled = False
            tmrFnhTest.Enabled = True
            txtSTest.Text &= msg
            ' Moves the caret to the end and scrolls, keeping the newest text in view.
            txtSTest.SelectionStart = Len(txtSTest.Text)
            txtSTest.ScrollToCaret()
            Me.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Has no InvokeRequired check, unlike ShowMessage, so it must be called on the UI thread.
    ''' </summary>
    Public Sub ShowUpload(ByVal msg As String)
        txtStateUp.Text &= msg
        txtStateUp.SelectionStart = Len(txtStateUp.Text)
        txtStateUp.ScrollToCaret()
        Me.Refresh()
    End Sub

#End Region

End Class
