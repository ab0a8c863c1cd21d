' Manages the serial link to a USB-attached module or a modem, and switches the window between its
' connected and disconnected states. A connect runs tsbCon_Click, then OpenPort, then ReadPort,
' which picks the COM port from the registry, then a probe through SendCommand, and finally
' DisplayConON and ReadModuleConfig. Modem traffic goes through SendCommandModem and
' SendCommandConnectModem, which poll the port in a DoEvents loop until tmrTmOut's Tick sets the
' shared timeOutFlag. Delay uses the same pattern, with tmrDelayConnect.Tag as its stop signal.
' Closing the form closes the port, saves the settings file and drops references.
Imports Microsoft.Win32
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Finally makes SaveInitialFile run whether or not closing the port threw, so settings are
    ''' saved on every close.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If (Me.SerialPort1.IsOpen) Then Me.SerialPort1.Close()
        Catch When Err.Number = 57 'Device I/o Error not mean Conection Lost
            ' A second close attempt after the I/O error; if it fails as well, only a status
            ' message is shown, so the form still closes.
            Try
                If Me.SerialPort1.IsOpen Then Me.SerialPort1.Close()
            Catch ex As Exception
                ShowTssl("Error! Sub frmMain_FormClosing : " & ex.Message)
            End Try
        Catch ex As Exception
            ShowTssl("Error! Sub frmMain_FormClosing : " & ex.Message)
        Finally
            SaveInitialFile()
        End Try

        ' Failures while clearing these references are swallowed so the rest of the shutdown still
        ' runs.
        Try
            If Not msgTest1 Is Nothing Then msgTest1 = Nothing
            If Not dataCfg Is Nothing Then dataCfg = Nothing
            If Not DayCurrent Is Nothing Then DayCurrent = Nothing
        Catch

        End Try
        ' Setting these fields to Nothing only drops the form's references; GC.Collect below then
        ' forces a collection of whatever is no longer reachable.
        If Not Me.chkEnb Is Nothing Then Me.chkEnb = Nothing
        If Not Me.dtpTm Is Nothing Then Me.dtpTm = Nothing
        If Not Me.chkEnaRec Is Nothing Then Me.chkEnaRec = Nothing
        If Not Me.dtpSrRec Is Nothing Then Me.dtpSrRec = Nothing
        If Not Me.dtpSpRec Is Nothing Then Me.dtpSpRec = Nothing
        If Not cmbSpCH Is Nothing Then cmbSpCH = Nothing
        If Not txtAiCals Is Nothing Then txtAiCals = Nothing
        If Not Me.pnlRecCH Is Nothing Then Me.pnlRecCH = Nothing
        If Not regRead Is Nothing Then regRead = Nothing
        If Not Me.chkRecApp Is Nothing Then Me.chkRecApp = Nothing
        GC.Collect()
    End Sub

    ''' <summary>
    ''' The only thing the timer does is raise timeOutFlag. The poll loops in SendCommandModem and
    ''' SendCommandConnectModem watch this flag. They disable the timer when a read returns data and
    ''' re-enable it on an empty read, so the timeout counts from the last poll that returned data.
    ''' </summary>
    Private Sub tmrTmOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTmOut.Tick
        timeOutFlag = True
    End Sub

    ''' <summary>
    ''' True enables every command that needs a link; False disables them. The tsbCon caption set
    ''' here is the state that tsbCon_Click tests, so the exact texts "Connect" and "Disconnect"
    ''' must stay in step with that method.
    ''' </summary>
    Public Sub DisplayConON(ByVal bolStatus As Boolean)
        If bolStatus = True Then
            Me.tsbCon.Text = "Disconnect"
            Me.tsmiRead.Enabled = True
            Me.tsmiWrite.Enabled = True

            Me.tsbWrite.Enabled = True
            Me.tsbRead.Enabled = True
            Me.tsmiReboot.Enabled = True
            Me.tsbReboot.Enabled = True
            tsbRTC.Enabled = True
            tsbChkMdm.Enabled = True

            Me.tsbCon.Image = My.Resources.PngCon
            Me.frmAbout1.lblProductver.Enabled = True
            Me.frmAbout1.lblSerialNum.Enabled = True
            Me.pnlSetADC.Enabled = True
            Me.pnlSetAiScal.Enabled = True
            Me.pnlSetSerial.Enabled = True
            Me.pnlInner.Enabled = True
            Me.tsmiLdData.Enabled = True
            Me.btnMonRead.Enabled = True

            Me.btnTest.Enabled = True
            Me.btnUploadNow.Enabled = True
            Me.btnLogging.Enabled = True
            btnClrLog.Enabled = True
            Me.btnPreTot.Enabled = True
            tsmiUpgradeFirmware.Enabled = True
        ElseIf bolStatus = False Then
            Me.tsbCon.Text = "Connect"
            Me.tsmiRead.Enabled = False
            Me.tsmiWrite.Enabled = False

            Me.tsbWrite.Enabled = False
            Me.tsbRead.Enabled = False
            Me.tsmiReboot.Enabled = False
            Me.tsbReboot.Enabled = False
            tsbRTC.Enabled = False
            tsbChkMdm.Enabled = False

            Me.tsbCon.Image = My.Resources.PngDiscon
            Me.frmAbout1.lblProductver.Enabled = False
            Me.frmAbout1.lblSerialNum.Enabled = False
            Me.pnlSetADC.Enabled = False
            Me.pnlSetAiScal.Enabled = False
            Me.pnlSetSerial.Enabled = False
            Me.pnlInner.Enabled = False
            Me.tsmiLdData.Enabled = False
            Me.btnTest.Enabled = False
            Me.btnLogging.Enabled = False
            btnClrLog.Enabled = False
            Me.btnMonRead.Enabled = False
            Me.btnUploadNow.Enabled = False
            Me.btnPreTot.Enabled = False
            tsmiUpgradeFirmware.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds the input list with eight items keyed by their own text, all starting at image 0.
    ''' RefreshRegRead finds items by these keys, so they must match the BaseName values in regRead.
    ''' </summary>
    Private Sub FillLsvRegInput()
        Me.lsvRegInput.View = View.SmallIcon
        Me.lsvRegInput.LabelEdit = False
        Me.lsvRegInput.AllowColumnReorder = True
        Me.lsvRegInput.CheckBoxes = False
        Me.lsvRegInput.FullRowSelect = True
        Me.lsvRegInput.GridLines = False
        Me.lsvRegInput.Sorting = System.Windows.Forms.SortOrder.Ascending

        With lsvRegInput
            .Items.Add("Ai1", "Ai1", 0)
            .Items.Add("Ai2", "Ai2", 0)
            .Items.Add("Ai3", "Ai3", 0)
            .Items.Add("Ai4", "Ai4", 0)
            .Items.Add("Ct1", "Ct1", 0)
            .Items.Add("Ct2", "Ct2", 0)
            .Items.Add("St1", "St1", 0)
            .Items.Add("St2", "St2", 0)
        End With
        lsvRegInput.LargeImageList = imlICO
        lsvRegInput.SmallImageList = imlICO
    End Sub
    ''' <summary>
    ''' Same layout and keys as the input list, here for the upload list that RefreshRegRead updates
    ''' from regRead.Uploads.
    ''' </summary>
    Private Sub FillLsvRegUp()
        Me.lsvRegUp.View = View.SmallIcon
        Me.lsvRegUp.LabelEdit = False
        Me.lsvRegUp.AllowColumnReorder = True
        Me.lsvRegUp.CheckBoxes = False
        Me.lsvRegUp.FullRowSelect = True
        Me.lsvRegUp.GridLines = False
        Me.lsvRegUp.Sorting = System.Windows.Forms.SortOrder.Ascending

        With lsvRegUp
            .Items.Add("Ai1", "Ai1", 0)
            .Items.Add("Ai2", "Ai2", 0)
            .Items.Add("Ai3", "Ai3", 0)
            .Items.Add("Ai4", "Ai4", 0)
            .Items.Add("Ct1", "Ct1", 0)
            .Items.Add("Ct2", "Ct2", 0)
            .Items.Add("St1", "St1", 0)
            .Items.Add("St2", "St2", 0)
        End With
        lsvRegUp.LargeImageList = imlICO
        lsvRegUp.SmallImageList = imlICO
    End Sub
    ''' <summary>
    ''' Same layout and keys again, for the record list updated from regRead.Records.
    ''' </summary>
    Private Sub FillLsvRegRec()
        Me.lsvRegRec.View = View.SmallIcon
        Me.lsvRegRec.LabelEdit = False
        Me.lsvRegRec.AllowColumnReorder = True
        Me.lsvRegRec.CheckBoxes = False
        Me.lsvRegRec.FullRowSelect = True
        Me.lsvRegRec.GridLines = False
        Me.lsvRegRec.Sorting = System.Windows.Forms.SortOrder.Ascending

        With Me.lsvRegRec
            .Items.Add("Ai1", "Ai1", 0)
            .Items.Add("Ai2", "Ai2", 0)
            .Items.Add("Ai3", "Ai3", 0)
            .Items.Add("Ai4", "Ai4", 0)
            .Items.Add("Ct1", "Ct1", 0)
            .Items.Add("Ct2", "Ct2", 0)
            .Items.Add("St1", "St1", 0)
            .Items.Add("St2", "St2", 0)
        End With
        lsvRegRec.LargeImageList = imlICO
        lsvRegRec.SmallImageList = imlICO
    End Sub
    ''' <summary>
    ''' Each item's Status is used directly as an index into imlICO, chosen through the shared image
    ''' lists. A BaseName outside the eight keys added by the Fill methods finds no list item, and
    ''' the assignment then throws.
    ''' </summary>
    Private Sub RefreshRegRead()
        Dim itmx As clsItmType
        For Each itmx In regRead.Inputs
            lsvRegInput.Items(itmx.BaseName).ImageIndex = itmx.Status
        Next
        For Each itmx In regRead.Uploads
            lsvRegUp.Items(itmx.BaseName).ImageIndex = itmx.Status
        Next
        For Each itmx In regRead.Records
            lsvRegRec.Items(itmx.BaseName).ImageIndex = itmx.Status
        Next
    End Sub

    ''' <summary>
    ''' If OpenInitialFile throws, the tree, lists and combo defaults below are never set up. Errors
    ''' in that later setup block are swallowed.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        nudUpInv.Tag = "EndEdit"
        Me.Text = ProgramName
        RefreshCOMPort()
        'check and load old parameter configuration in the begining.
        Try
            OpenInitialFile()
        Catch
            Exit Sub
        End Try

        Try
            With Me
                Dim itm As DateTimePicker
                ' dtpTm is a collection of DateTimePickers; each one gets the same "EndEdit" tag
                ' as nudUpInv above.
                For Each itm In dtpTm
                    itm.Tag = "EndEdit"
                Next
                FillMyTreeView()
                FillLsvRegInput()
                FillLsvRegUp()
                FillLsvRegRec()
                RefreshControl() 'call func Refreshcontrol.
                cmbTeachMaxIn.SelectedIndex = 0
                cmbTeachMinIn.SelectedIndex = 0
                cmbRecMode.SelectedIndex = 0
                cmbUpMode.SelectedIndex = 0
                cmbSynData.SelectedIndex = 0
                ' Without the Inner flag, the inner-configuration tab is removed by its key, so
                ' its controls are never shown.
                If Inner = False Then tbcMain.TabPages.RemoveByKey("tbpInnerCfg")
            End With

        Catch
        End Try

    End Sub
    ''' <summary>
    ''' The status labels track the form width with fixed offsets of 14 and 148 pixels.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ToolStripStatusLabel2.Size = New Size(Me.Size.Width - 14, 22)
        ToolStripStatusLabel3.Size = New System.Drawing.Size(Me.Size.Width - 148, 17)
    End Sub
    ''' <summary>
    ''' Sends the AT escape "+++" with no terminator and waits up to 3000 ms. It then sends the AT
    ''' hang-up "ath" with CR LF and waits up to 5000 ms for the default "OK" reply.
    ''' </summary>
    Private Sub DisconnectModem()
        Dim strModemRes As String
        Try
            strModemRes = SendCommandModem("+++", 3000, , "")
            strModemRes = SendCommandModem("ath", 5000, , vbCrLf)
            If strModemRes.EndsWith(vbCrLf & "OK" & vbCrLf) Then Exit Sub

        Catch ex As Exception
            MessageBox.Show("Error! DisconnectModem: " & ex.Message, "Disconnect Modem - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Same close-and-retry pattern as the form-closing handler, but failures are reported in a
    ''' message box.
    ''' </summary>
    Private Sub ClosePort()
        Try
            If Me.SerialPort1.IsOpen Then Me.SerialPort1.Close()
        Catch When Err.Number = 57 'Device I/o Error not mean Conection Lost
            Me.SerialPort1.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error! Port Close - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The button caption decides the action. The Finally re-enables the form and restores the
    ''' cursor on every path, including the early Exit Sub when OpenPort fails.
    ''' </summary>
    Private Sub tsbCon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCon.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            EnableFrm(False)
            If Me.tsbCon.Text = "Connect" Then
                ''Connect Function------------- 
                If OpenPort("Module") = False Then Exit Sub ''FUNC OPEN PORT
                ' Controls are enabled before the configuration is read. If ReadModuleConfig
                ' fails, the link stays open and the controls stay usable.
                DisplayConON(True)
                If ReadModuleConfig() Then
                    'Refresh Various Display
                    RefreshControl()
                    MessageBox.Show("Connect module succeeded.", "Connect module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    ShowTssl("Connect module succeeded.")
                Else ' parameter display show last read / open from file
                    MessageBox.Show("Not Successfully. Load Config Module", "Load Config Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    ShowTssl("Not Successfully. Load Config Module")
                End If
            ElseIf Me.tsbCon.Text = "Disconnect" Then
                Try
                Catch ex As Exception
                Finally
                    Try
                        If Me.SerialPort1.IsOpen Then Me.SerialPort1.Close()
                    Catch When Err.Number = 57   'Device I/o Error not mean Conection Lost
                        Me.SerialPort1.Close()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Error! Port Close - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally
                        DisplayConON(False)
                    End Try
                End Try
            End If
        Catch ex As Exception
            Try
                If Me.SerialPort1.IsOpen Then Me.SerialPort1.Close()
            Catch When Err.Number = 57 'Device I/o Error not mean Conection Lost
                Me.SerialPort1.Close()
            Catch ex1 As Exception
                MessageBox.Show(ex1.Message, "Error! Port Close - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                DisplayConON(False)
                MessageBox.Show(ex.Message, "Error! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ShowTssl(ex.Message)
            End Try
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Public Sub RefreshCOMPort()
        Dim subKey As String
        Dim portCol As New Collection
        Dim key As Microsoft.Win32.RegistryKey
        key = Registry.LocalMachine.OpenSubKey("HARDWARE\\DEVICEMAP\\SERIALCOMM")
        If key Is Nothing Then
            Exit Sub
        Else
            For Each subKey In key.GetValueNames()
                If subKey.Contains("\Device") Then
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Returns a COM port name or one of four failure strings that OpenPort checks: "Module can't
    ''' available", "Abort by User", "Can't Open Port" or "". It first lists the USB device
    ''' instances whose key names contain clsDataCfgV2_0_0.Model. It then keeps each instance whose
    ''' Device Parameters PortName equals the value of some "\Device\USBSER" entry in SERIALCOMM,
    ''' which lists the ports that are present. For example, an instance with PortName "COM5" is
    ''' kept when SERIALCOMM has "\Device\USBSER000" = "COM5".
    ''' </summary>
    Public Function ReadPort() As String
        Try
            Dim subKey, subKey1, strPortNm, strFriendName As String
            Dim portSelect As Microsoft.Win32.RegistryKey
            Dim portSelect1 As Microsoft.Win32.RegistryKey
            Dim frmSelectUSBx As New frmSelectUSB
            Dim colUsb As New Collection
            Dim colPortUsed As New Collection
            Dim itm As String
            Dim key As Microsoft.Win32.RegistryKey
            ' If this key is missing, GetSubKeyNames throws and the outer Catch returns "Can't
            ' Open Port".
            key = Registry.LocalMachine.OpenSubKey(clsDataCfgV2_0_0.UsbKey)
            For Each subKey In key.GetSubKeyNames()
                If subKey.Contains(clsDataCfgV2_0_0.Model) Then  'this Model use Sustem Hardware_UVR
                    colUsb.Add(subKey)
                End If
            Next

            'to find name of USBSER pseudo: COMI w/ com available is mapped to (value,value) = (keyx,COMI)
            Dim key1 As Microsoft.Win32.RegistryKey
            ' An exception here returns "", which OpenPort also treats as a failure.
            Try
                key1 = Registry.LocalMachine.OpenSubKey("HARDWARE\\DEVICEMAP\\SERIALCOMM")
            Catch ex As Exception
                Return ""
            End Try
            If key1 Is Nothing Then
                key.Close()
                Return ""
            End If
            For Each subKey In key1.GetValueNames()
                If subKey.Contains("\Device\USBSER") Then
                    colPortUsed.Add(subKey)
                End If
            Next

            'Check PortName use USB CheckEquity
            For Each itm In colUsb

                ' If one instance fails (a missing subkey or a missing PortName value), the
                ' exception is swallowed and only that instance is skipped.
                Try
                    portSelect1 = key.OpenSubKey(itm)
                    portSelect = portSelect1.OpenSubKey("Device Parameters")
                    portSelect1.Close()
                    strFriendName = portSelect.GetValue("PortName").ToString()
                    portSelect.Close()
                    For Each itm2 As String In colPortUsed
                        If strFriendName = key1.GetValue(itm2).ToString() Then
                            frmSelectUSBx.colUsbAvailable.Add(itm, Nothing, Nothing, Nothing)
                        End If
                    Next
                Catch ex As Exception

                End Try
            Next

            ' No match gives a failure string. One match is used directly. With several matches,
            ' the user picks one in frmSelectUSB, and cancelling returns "Abort by User".
            If frmSelectUSBx.colUsbAvailable.Count = 0 Then
                strPortNm = "Module can't available"
            ElseIf frmSelectUSBx.colUsbAvailable.Count = 1 Then
                ' Collection indexes start at 1, so this is the single available instance. Its
                ' PortName is read again to get the port name.
                portSelect1 = key.OpenSubKey(frmSelectUSBx.colUsbAvailable(1))
                portSelect = portSelect1.OpenSubKey("Device Parameters")
                portSelect1.Close()
                strFriendName = portSelect.GetValue("PortName").ToString()
                portSelect.Close()
                strPortNm = strFriendName
            Else
                If frmSelectUSBx.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    strPortNm = frmSelectUSBx.portName
                Else
                    strPortNm = "Abort by User"
                End If
                frmSelectUSBx.Close()
            End If
            key1.Close()
            key.Close()
            Return strPortNm
        Catch ex As Exception
            ShowTssl("Error can't scan CommPort : " & ex.Message)
            Return "Can't Open Port"
        End Try
    End Function
    ''' <summary>
    ''' "Module" finds the port through ReadPort and probes it with a request. "Modem" opens the
    ''' port with its current settings and sends "at" up to three times, waiting 1000 ms each time
    ''' for "OK". Every failure after the port opens falls through to the close below, so a failed
    ''' attempt leaves the port closed. Any other ConnectType also returns False.
    ''' </summary>
    Private Function OpenPort(ByVal ConnectType As String) As Boolean
        Try
            If ConnectType = "Module" Then
                Dim spName As String
                Dim feedback() As Byte
                spName = ReadPort()
                If spName = "Module can't available" Or spName = "Can't Open Port" Or spName = "Abort by User" Or spName = "" Then
                    ShowTssl("Can't Open Port  (" & spName & ")")
                    Return False
                End If
                Me.SerialPort1.PortName = spName

                Try
                    Me.SerialPort1.Open()
                Catch ex As Exception
                    ShowTssl("Can't Open Port.")
                    Return False
                End Try

                'to connect with modul. send Dummy request 
                feedback = SendCommand(enmPID.dataInput1, 1, Nothing, 10000, 1, "")
                If Not feedback Is Nothing Then
                    ShowTssl("Connect Module Successful.")
                    Return True
                Else
                    ShowTssl("Module isn't response.")
                End If
            ElseIf ConnectType = "Modem" Then
                Dim intRet As Boolean
                Dim intN As Int16
                Dim strRetMsg As String
                Dim ex As Exception
                Try
                    Me.SerialPort1.Open()
                Catch ex
                    ShowTssl("Can't Open Port.")
                    Return False
                End Try
                intRet = False
                For intN = 1 To 3

                    strRetMsg = SendCommandModem("at", 1000)
                    If strRetMsg.EndsWith(vbCrLf & "OK" & vbCrLf) Then
                        intRet = True
                        Exit For
                    End If
                Next
                If intRet = True Then Return True
            End If
            Try
                If Me.SerialPort1.IsOpen Then Me.SerialPort1.Close()
            Catch ex As Exception
                If SerialPort1.IsOpen Then Me.SerialPort1.Close()
            End Try
            Return False
        Catch ex As Exception
            MessageBox.Show("Error! Func OpenUSBPort : " & ex.Message, "Error! - " & ProgramName, MessageBoxButtons.OK)
            ShowTssl("Error! Function OpenPort." & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Discards pending input, writes strOut followed by strSendEnd, and then gathers replies until
    ''' the text contains strReadEnd or tmrTmOut fires. It returns whatever was gathered, which may
    ''' be partial on a timeout, or "" when the port is closed. For example, ("at", 1000) sends "at"
    ''' plus CR and stops as soon as CR LF "OK" CR LF has arrived. The status label shows at most
    ''' 100 characters of what was sent and received.
    ''' </summary>
    Public Function SendCommandModem(ByVal strOut As String, ByVal TmOut As Integer, Optional ByVal strReadEnd As String = vbCrLf + "OK" + vbCrLf, Optional ByVal strSendEnd As String = vbCr) As String
        Dim strRead2 As String = ""
        Dim strSingle As String = ""
        Console.WriteLine(Me.SerialPort1.PortName & " : " & Me.SerialPort1.BaudRate.ToString)
        If SerialPort1.IsOpen Then
            ' Reading here empties the receive buffer, so stale bytes cannot satisfy the
            ' end-marker check.
            strSingle = SerialPort1.ReadExisting
            SerialPort1.Write(strOut & strSendEnd)
            If strOut.Length > 100 Then
                strSingle = strOut.Substring(0, 100)
            Else
                strSingle = strOut
            End If

            ToolStripStatusLabel3.Text = "Send(" & strSingle & ") => "
            tmrTmOut.Interval = TmOut
            timeOutFlag = False
            tmrTmOut.Enabled = True
            ' Application.DoEvents is what lets tmrTmOut's Tick run at all, because a Windows
            ' Forms timer only fires through the message pump. Without it, this loop would spin
            ' forever when no reply arrives.
            While timeOutFlag = False
                strSingle = SerialPort1.ReadExisting
                strRead2 = strRead2 & strSingle
                If strSingle = "" Then
                    tmrTmOut.Enabled = True
                Else
                    tmrTmOut.Enabled = False
                End If
                If strRead2.Contains(strReadEnd) Then Exit While
                Application.DoEvents()
            End While
            tmrTmOut.Enabled = False

            If timeOutFlag = True Then
                ToolStripStatusLabel3.Text = ToolStripStatusLabel3.Text & "Receive(Time Out or Not Response) "
            Else
                If strRead2.Length < 100 Then
                    ToolStripStatusLabel3.Text = ToolStripStatusLabel3.Text & "Recieve(" & strRead2 & ") "
                Else
                    ToolStripStatusLabel3.Text = ToolStripStatusLabel3.Text & "Recieve(" & strRead2.Substring(0, 100) & "...) "
                End If
            End If
        Else
            ShowTssl("Device port not open")
        End If
        Return strRead2
    End Function
    ''' <summary>
    ''' Dials with "atd" plus TelNum and checks the gathered reply against the result list on every
    ''' poll. "CONNECT" returns True. Any other listed result sends "ath" with a 100 ms wait, shows
    ''' the modem text and returns False. The Finally stops tmrTmOut on every return path.
    ''' </summary>
    Public Function SendCommandConnectModem(ByVal TelNum As String, ByVal TmOut As Integer, Optional ByVal strSendEnd As String = vbCr) As Boolean
        Dim atdtel As String = "atd" & TelNum
        Dim strRead2 As String = ""
        Dim strSingle As String = ""
        Console.WriteLine(Me.SerialPort1.PortName & " : " & Me.SerialPort1.BaudRate.ToString)
        If SerialPort1.IsOpen Then
            Try
                Dim respond() As String = {"NO CARRIER", "BUSY", "+CME ERROR: 27", "ERROR", "CONNECT", "NO DIALTONE", "NO ANSWER"}
                strSingle = SerialPort1.ReadExisting
                SerialPort1.Write(atdtel & strSendEnd)
                If atdtel.Length > 100 Then
                    strSingle = atdtel.Substring(0, 100)
                Else
                    strSingle = atdtel
                End If

                ToolStripStatusLabel3.Text = "Send(" & strSingle & ") => "
                tmrTmOut.Interval = TmOut
                timeOutFlag = False
                tmrTmOut.Enabled = True
                While timeOutFlag = False
                    strSingle = SerialPort1.ReadExisting
                    strRead2 = strRead2 & strSingle
                    If strSingle = "" Then
                        tmrTmOut.Enabled = True
                    Else
                        tmrTmOut.Enabled = False
                    End If
                    For Each resp In respond
                        If strRead2.Contains(resp) Then
                            If resp = "CONNECT" Then
                                Return True
                            Else
                                SendCommandModem("ath", 100)
                                Dim msgx As String = "Modem connection fail." & vbCrLf & "Modem Response: " & strRead2
                                MessageBox.Show(msgx, "Status connect - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                ToolStripStatusLabel3.Text = msgx
                                Return False
                            End If
                        End If
                    Next
                    Application.DoEvents()
                End While
                ' Reached only when timeOutFlag is set before any listed result appears.
                ToolStripStatusLabel3.Text = ToolStripStatusLabel3.Text & "Time Out: " & strRead2
                Return False
            Catch ex As Exception
                ShowTssl("Error! Func SendCommandConnectModem: " & ex.Message)
                Return False
            Finally
                tmrTmOut.Enabled = False
            End Try
        Else
            ShowTssl("Device port not open")
            Return False
        End If
    End Function
    ''' <summary>
    ''' Closing the form runs FormClosing, so the port is closed and SaveInitialFile runs on this
    ''' path.
    ''' </summary>
    Private Sub tsmiExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Marks the delay as finished through Tag and stops the timer. Delay's wait loop watches this
    ''' Tag.
    ''' </summary>
    Private Sub tmrDelayConnect_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrDelayConnect.Tick
        tmrDelayConnect.Tag = "False"
        tmrDelayConnect.Enabled = False
    End Sub
    ''' <summary>
    ''' The counter starts at -1, so the first tick shows 0. It stops advancing once it passes the
    ''' delay length in whole seconds. With Delay(5000, True), the bar's maximum is 5 and values 0
    ''' to 5 are shown.
    ''' </summary>
    Private Sub tmrDispDelay_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrDispDelay.Tick
        intTmrDispDelayNow += 1
        If intTmrDispDelayNow <= tmrDelayConnect.Interval / 1000 Then
            ToolStripStatusLabel3.Text = "Please Wait..."
            Me.tspb1.Value = intTmrDispDelayNow
        End If
    End Sub
    ''' <summary>
    ''' Blocks the caller while still pumping messages until tmrDelayConnect fires after
    ''' intTimeDelay_mS. Setting the Tag to "True" before enabling the timer keeps the loop from
    ''' ending at once. With bolDispOn, it also runs tmrDispDelay to drive the progress bar.
    ''' </summary>
    Public Sub Delay(ByVal intTimeDelay_mS As Integer, Optional ByVal bolDispOn As Boolean = False)
        tmrDelayConnect.Interval = intTimeDelay_mS
        tmrDelayConnect.Tag = "True"
        tmrDelayConnect.Enabled = True
        If bolDispOn Then
            ToolStripStatusLabel3.Text = "Please Wait..."
            Me.tspb1.Maximum = CInt(intTimeDelay_mS / 1000)
            Me.tspb1.Value = 0
            intTmrDispDelayNow = -1
            Me.tspb1.Visible = True
            tmrDispDelay.Enabled = True
        End If
        Do While tmrDelayConnect.Tag <> "False"
            Application.DoEvents()
        Loop
        ' This cleanup runs whether or not the display was turned on, leaving the bar hidden and
        ' the label empty.
        tmrDispDelay.Enabled = False
        Me.tspb1.Visible = False
        Me.tspb1.Value = 0
        ToolStripStatusLabel3.Text = ""
    End Sub

End Class
