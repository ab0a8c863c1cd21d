' Form code that talks to the connected module over SerialPort1 in two styles: framed binary
' packets (head 0x23, tail 0x0D) sent by SendCommandBase and retried by SendCommand, and
' CR-terminated text commands sent by SendCommandREG and SendCommandWS. Each sender clears stale
' input, writes, then polls the port on the UI thread with Application.DoEvents until a full reply
' arrives or timeOutFlag turns True while tmrTmOut runs. Progress and errors go to
' ToolStripStatusLabel3, and ShowTssl arms tmrClr so that text is blanked later. GetBlockData
' picks per-block sizes from the firmware version in dataCfg. The smaller helpers set
' NumericUpDown ranges and rebuild the schedule tree.
Imports System.Threading
Imports CL27.clsFunc
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Drawing.Printing

Partial Public Class frmMain
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Used as the suffix of the caption on the warning boxes shown for an unsupported PidMode.
  ''' </summary>
  Public Shared ReadOnly ProgramName As String = "Zaldedor CL27 Utility"

  ''' <summary>
  ''' Each hysteresis setter caps one pair of controls: group N covers inputs 2N-1 and 2N, so
  ''' UpdateNudAi3Hys sets inputs 5 and 6. The Single is widened to the Decimal Maximum, and a
  ''' control whose Value exceeds the new cap is pulled down to it.
  ''' </summary>
  Public Sub UpdateNudAi1Hys(ByVal MaxRange As Single)
    Me.nudAi1Hys.Maximum = MaxRange
    Me.nudAi2Hys.Maximum = MaxRange
  End Sub

  Public Sub UpdateNudAi2Hys(ByVal MaxRange As Single)
    Me.nudAi3Hys.Maximum = MaxRange
    Me.nudAi4Hys.Maximum = MaxRange
  End Sub

  Public Sub UpdateNudAi3Hys(ByVal MaxRange As Single)
    Me.nudAi5Hys.Maximum = MaxRange
    Me.nudAi6Hys.Maximum = MaxRange
  End Sub

  Public Sub UpdateNudAi4Hys(ByVal MaxRange As Single)
    Me.nudAi7Hys.Maximum = MaxRange
    Me.nudAi8Hys.Maximum = MaxRange
  End Sub

  ''' <summary>
  ''' Each setpoint setter bounds one pair of inputs in the same 2N-1/2N pattern. Maximum is set
  ''' before Minimum, and NumericUpDown moves the other bound when they would cross, so a MinRange
  ''' above MaxRange ends with both bounds equal to MinRange.
  ''' </summary>
  Public Sub UpdateNudAi1Spt(ByVal MaxRange As Single, ByVal MinRange As Single)
    Me.nudAi1Sp.Maximum = MaxRange
    Me.nudAi1Sp.Minimum = MinRange
    Me.nudAi2Sp.Maximum = MaxRange
    Me.nudAi2Sp.Minimum = MinRange
  End Sub

  Public Sub UpdateNudAi2Spt(ByVal MaxRange As Single, ByVal MinRange As Single)
    Me.nudAi3Sp.Maximum = MaxRange
    Me.nudAi3Sp.Minimum = MinRange
    Me.nudAi4Sp.Maximum = MaxRange
    Me.nudAi4Sp.Minimum = MinRange
  End Sub

  Public Sub UpdateNudAi3Spt(ByVal MaxRange As Single, ByVal MinRange As Single)
    Me.nudAi5Sp.Maximum = MaxRange
    Me.nudAi5Sp.Minimum = MinRange

    Me.nudAi6Sp.Maximum = MaxRange
    Me.nudAi6Sp.Minimum = MinRange
  End Sub

  Public Sub UpdateNudAi4Spt(ByVal MaxRange As Single, ByVal MinRange As Single)
    Me.nudAi7Sp.Maximum = MaxRange
    Me.nudAi7Sp.Minimum = MinRange
    Me.nudAi8Sp.Maximum = MaxRange
    Me.nudAi8Sp.Minimum = MinRange
  End Sub

  Public Sub ShowTssl(ByVal strDisplay As String)
    ' Turning the timer off and on restarts its countdown, so each new message stays up for a full
    ' interval before tmrClr_Tick blanks it.
    Me.tmrClr.Enabled = False 'COnnectLib
    Me.ToolStripStatusLabel3.Text = strDisplay
    Me.tmrClr.Enabled = True  'COnnectLib
  End Sub

  ''' <summary>
  ''' Returns the byte size of block idx from the size table for the running firmware. "V3.1" is
  ''' tested first, so "V3.12" uses the 3.1 table, "V3.2" uses the 3.2 table, and an empty or
  ''' rejected version falls back to the 3.1 table.
  ''' </summary>
  Private Function GetBlockData(ByVal idx As Integer) As Byte
    Dim bytSize As Byte = 0
    Dim strFirmWareSw As String = GetFirmwareVersion(dataCfg.Version)

    If strFirmWareSw.Contains("V3.1") Then
      bytSize = SizeBlock_V3_1(idx)
    ElseIf strFirmWareSw.Contains("3.2") Then
      bytSize = SizeBlock_V3_2(idx)
    Else
      bytSize = SizeBlock_V3_1(idx)
    End If

    Return bytSize
  End Function

  Public Function GetFirmwareVersion(ByVal ver As String) As String
    Const MaxPoint As Integer = 2
    Dim Cnt As Integer = 0
    Dim strBuff As String = ""

    If ver Is Nothing Then
      Return ""
    End If

    If ver = "" Then
      Return ""
    End If

    If ver.Contains("V") = False Then
      Return ""
    End If

    If ver.Contains(".") = False Then
      Return ""
    End If

    If ver.Length > 10 Then
      Return ""
    End If

    ' Counts the dots so that strings with more than MaxPoint separators are rejected.
    Cnt = 0
    For i As Integer = 0 To ver.Length - 1
      If ver(i) = "." Then
        Cnt = Cnt + 1
      End If
    Next i

    If Cnt > MaxPoint Then
      Return ""
    End If

    strBuff = ver

    Return strBuff

  End Function

  ''' <summary>
  ''' Builds one frame for PidMode, sends it and waits for the reply. A Read returns the block
  ''' payload; every other handled mode returns a one-byte array holding the reply identifier
  ''' (Rpl_Write or NoAck). Nothing is returned on a closed port, an unsupported mode, a timeout, a
  ''' malformed reply, an exception, or when TimeOut is 0.
  ''' </summary>
  Public Function SendCommandBase(ByVal PidMode As enmPID, ByVal Block As Byte, ByVal bytData As Byte(), Optional ByVal TimeOut As Integer = 10000) As Byte()
    Try

      If Me.SerialPort1.IsOpen = False Then ' ConnectLib
        ShowTssl("Device port isn't open")
        Return Nothing
      End If

      Dim bytSend() As Byte
      Dim bytRecv() As Byte
      Dim bytTemp() As Byte
      Dim SizeRecv As Integer = 0

      Dim bytHead As Byte = &H23
      Dim bytTail As Byte = &HD

      Select Case PidMode
        Case enmPID.Read

          ' A read reply carries the block data plus 5 framing bytes: head, identifier, block,
          ' size and a final byte. A 20-byte block is expected as a 25-byte reply.
          SizeRecv = GetBlockData(Block) + 5

          Me.ToolStripStatusLabel3.Text = String.Format("Module is reading Block {0}.", Block.ToString)

          ' The read request is always 5 bytes, and it states the size it expects back in its
          ' fourth byte.
          bytSend = New Byte() {bytHead, PidMode, Block, GetBlockData(Block), bytTail}

        Case enmPID.Write

          SizeRecv = 5

          Me.ToolStripStatusLabel3.Text = String.Format("Module is writeing Block {0}.", Block.ToString)

          'length = bytHead + PidMode + Block + GetBlockData(Block) + bytData + bytTail
          bytSend = New Byte(bytData.Length + 4) {}
          bytSend(0) = bytHead 'For Espack Head
          bytSend(1) = PidMode
          bytSend(2) = Block
          bytSend(3) = GetBlockData(Block)

          ' bytSend was declared with upper bound Length+4, which gives Length+5 elements. The
          ' data fills indexes 4 to Length+3, leaving only the last slot for the tail; 10 data
          ' bytes make a 15-byte frame.
          Array.ConstrainedCopy(bytData, 0, bytSend, 4, bytData.Length)   'For Espack Data
          bytSend(bytSend.Length - 1) = bytTail

        Case enmPID.DisplayData, enmPID.DisplayLogging

          SizeRecv = 5

          'length = bytHead + PidMode + Block + GetBlockData(Block) + bytData + bytTail
          bytSend = New Byte(12) {}
          bytSend(0) = bytHead 'For Espack Head
          bytSend(1) = PidMode
          ' Display frames use a fixed block 1 and size 8. The 13-byte array holds 4 header bytes,
          ' the first 8 bytes of bytData and the tail at index 12. A shorter bytData makes
          ' ConstrainedCopy throw, and the general Catch reports it.
          bytSend(2) = &H1
          bytSend(3) = &H8

          Array.ConstrainedCopy(bytData, 0, bytSend, 4, 8)   'For Espack Data

          bytSend(bytSend.Length - 1) = bytTail

        Case enmPID.Identifier

          SizeRecv = 5

          bytSend = New Byte(bytData.Length + 4) {}
          bytSend(0) = bytHead 'For Espack Head
          bytSend(1) = PidMode
          ' The Identifier header always claims block 1, size 4, but all of bytData is copied. The
          ' reply is later checked against the same 1 and 4.
          bytSend(2) = &H1
          bytSend(3) = &H4

          Array.ConstrainedCopy(bytData, 0, bytSend, 4, bytData.Length)   'For Espack Data

          bytSend(bytSend.Length - 1) = bytTail

        Case enmPID.ResetSystem, enmPID.SaveConfig, _
          enmPID.Crt_Clr, enmPID.ControlModem, enmPID.UploadData, enmPID.Crt_Backup, enmPID.Edt_No_Rmv, enmPID.Edt_Rmv, enmPID.Crt_Use_Old

          ' These control commands carry no payload: a fixed 6-byte frame with block, size and
          ' data all 0x01.
          SizeRecv = 5

          ' #**01010#
          bytSend = New Byte(5) {bytHead, PidMode, &H1, &H1, &H1, bytTail}

        Case Else
          ' Rejected before anything is written, so the device sees nothing.
          MessageBox.Show("PidMode not use", "Error! Func SendCommand - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
          Return Nothing
      End Select

      ' Discards leftover input so that the reply buffer starts with this command's answer.
      Me.SerialPort1.ReadExisting()
      Me.SerialPort1.Write(bytSend, 0, bytSend.Length)

      ' A zero timeout sends without waiting. Callers get Nothing, which SendCommand counts as a
      ' failed try.
      If TimeOut = 0 Then
        Return Nothing
      End If

      ' The flag is cleared before the timer starts so that a stale True from an earlier call
      ' cannot end this wait at once.
      Me.tmrTmOut.Interval = TimeOut
      Me.timeOutFlag = False
      Me.tmrTmOut.Enabled = True


      'for ConnectLib
      bytRecv = Nothing
      Dim intRecv As Integer = 0
      Dim intLenUsed As Integer = 0
      ' The timer runs only while no bytes arrive and is stopped after each partial chunk.
      ' Re-enabling a stopped timer restarts its count, so TimeOut limits the silent gap between
      ' chunks rather than the whole exchange.
      While Me.timeOutFlag = False
        intLenUsed = Me.SerialPort1.BytesToRead
        If intLenUsed = 0 Then
          Me.tmrTmOut.Enabled = True
        Else
          ' Grows the buffer by exactly the bytes reported waiting and keeps what was already
          ' received, so Read can append at intRecv.
          ReDim Preserve bytRecv(intRecv + intLenUsed - 1)

          ' A short Read compared with BytesToRead is treated as a broken reply.
          If intLenUsed <> Me.SerialPort1.Read(bytRecv, intRecv, intLenUsed) Then
            ShowTssl("Data Incorrect")
            Return Nothing
          End If
          intRecv += intLenUsed

          ' The loop stops at SizeRecv or more. Extra bytes that arrive in the same chunk make the
          ' length exceed what the checks below require exactly; for example, a 6-byte write reply
          ' fails with "PacketLength incorrect".
          If bytRecv.Length >= SizeRecv Then
            Exit While
          Else
            Me.tmrTmOut.Enabled = False
          End If
        End If
        ' Pumps window messages so the form stays responsive and Windows Forms timers can tick
        ' while this loop holds the UI thread.
        Application.DoEvents()
      End While
      Me.tmrTmOut.Enabled = False

      If Me.timeOutFlag = True Then
        ShowTssl("Module isn't response.")
        Return Nothing
      End If

      Me.ToolStripStatusLabel3.Text = ""

      'For ConnectLib Process Recive
      Select Case PidMode
        Case enmPID.Read
          ' The read reply length must match the size table exactly, the same value used to size
          ' the request.
          If bytRecv.Length <> GetBlockData(Block) + 5 Then
            ShowTssl(String.Format("Receive >> PacketLength incorrect! , Block: {0}, bytRecv.Length: {1}, Me.SizeBlock(Block): {2}", Block.ToString, bytRecv.Length.ToString, GetBlockData(Block).ToString))
            Return Nothing
          End If
          If bytRecv(0) <> bytHead Then
            ShowTssl("Receive >> HeadData incorrect.")
            Return Nothing
          End If
          ' The identifier byte is compared against enmPID values, so reply codes share the
          ' command enum.
          Select Case bytRecv(1)
            Case enmPID.Rpl_Read
              If bytRecv(2) <> Block Then
                ShowTssl("Receive >> Block incorrect!")
                Return Nothing
              End If
              If bytRecv(3) <> GetBlockData(Block) Then
                ShowTssl("Receive >> SizeBlock incorrect!")
                Return Nothing
              End If
              ' The payload is the reply minus 4 leading bytes and the final byte; its length is
              ' the block size from the table.
              ReDim bytTemp((GetBlockData(Block) - 1))
              Array.Copy(bytRecv, 4, bytTemp, 0, bytTemp.Length) '4 Head 
              Return bytTemp
            Case Else
              ShowTssl("Receive >> Packet Indentifier is incorrect.")
              Return Nothing
          End Select

        Case enmPID.Write
          'For Write : #[Ack][Block][SizeBlock]#
          If bytRecv.Length <> 5 Then
            ShowTssl("Receive >> PacketLength incorrect!")
            Return Nothing
          End If

          If bytRecv(0) <> bytHead Then
            ShowTssl("Receive >> HeadData incorrect.")
            Return Nothing
          End If
          ReDim bytTemp(0)
          Select Case bytRecv(1)
            ' NoAck is returned as a value rather than Nothing so the caller can tell a refusal
            ' from a lost reply, though SendCommand retries both.
            Case enmPID.NoAck
              bytTemp(0) = enmPID.NoAck
              ShowTssl("Receive >> No Ack!")
              Return bytTemp
            Case enmPID.Rpl_Write
              If bytRecv(2) <> Block Then
                ShowTssl("Receive >> Block incorrect!")
                Return Nothing
              End If
              ' The ack must echo the written block and its table size in bytes 2 and 3.
              If bytRecv(3) <> GetBlockData(Block) Then
                ShowTssl("Receive >> SizeBlock incorrect!")
                Return Nothing
              End If

              bytTemp(0) = bytRecv(1)
              Return bytTemp
            Case Else
              ShowTssl("Receive >> Packet Indentifier is incorrect (not ACK and NoAck).")
              Return Nothing
          End Select

        Case enmPID.Identifier
          'For Write : #[Ack][Block][SizeBlock]#
          If bytRecv.Length <> 5 Then
            ShowTssl("Receive >> PacketLength incorrect!")
            Return Nothing
          End If

          If bytRecv(0) <> bytHead Then
            ShowTssl("Receive >> HeadData incorrect.")
            Return Nothing
          End If
          ReDim bytTemp(0)
          Select Case bytRecv(1)
            Case enmPID.NoAck
              bytTemp(0) = enmPID.NoAck
              ShowTssl("Receive >> No Ack!")
              Return bytTemp
            Case enmPID.Rpl_Write
              ' An Identifier ack must echo the fixed block 1 and size 4 that the request sent.
              If bytRecv(2) <> &H1 Then
                ShowTssl("Receive >> Block incorrect!")
                Return Nothing
              End If
              If bytRecv(3) <> &H4 Then
                ShowTssl("Receive >> SizeBlock incorrect!")
                Return Nothing
              End If

              bytTemp(0) = bytRecv(1)
              Return bytTemp
            Case Else
              ShowTssl("Receive >> Packet Indentifier is incorrect (not ACK and NoAck).")
              Return Nothing
          End Select

        Case enmPID.ResetSystem, enmPID.SaveConfig, _
             enmPID.Crt_Clr, enmPID.ControlModem, enmPID.UploadData, enmPID.Crt_Backup, enmPID.Edt_No_Rmv, enmPID.Edt_Rmv, enmPID.Crt_Use_Old
          'For PID_RESET : #[Ack][01][01]# & [01][01][01]#

          If bytRecv.Length <> 5 Then
            ShowTssl("Receive >> PacketLength incorrect!")
            Return Nothing
          End If

          If bytRecv(0) <> bytHead Then
            ShowTssl("Receive >> HeadData incorrect.")
            Return Nothing
          End If
          ReDim bytTemp(0)
          Select Case bytRecv(1)
            Case enmPID.NoAck
              bytTemp(0) = enmPID.NoAck
              ShowTssl("Receive >> No Ack!")
              Return bytTemp
            Case enmPID.Rpl_Write
              ' Control command acks echo 0x01 for both block and size, as in the request.
              If bytRecv(2) <> &H1 Then
                ShowTssl("Receive >> Block incorrect!")
                Return Nothing
              End If
              If bytRecv(3) <> &H1 Then
                ShowTssl("Receive >> SizeBlock incorrect!")
                Return Nothing
              End If

              bytTemp(0) = bytRecv(1)
              Return bytTemp
            Case Else
              ShowTssl("Receive >> Packet Indentifier is incorrect (not ACK and NoAck).")
              Return Nothing
          End Select

        Case enmPID.DisplayData, enmPID.DisplayLogging

          If bytRecv.Length <> 5 Then
            ShowTssl("Receive >> PacketLength incorrect!")
            Return Nothing
          End If

          If bytRecv(0) <> bytHead Then
            ShowTssl("Receive >> HeadData incorrect.")
            Return Nothing
          End If
          ReDim bytTemp(0)
          Select Case bytRecv(1)
            Case enmPID.NoAck
              bytTemp(0) = enmPID.NoAck
              ShowTssl("Receive >> No Ack!")
              Return bytTemp
            Case enmPID.Rpl_Write
              If bytRecv(2) <> &H1 Then
                ShowTssl("Receive >> Block incorrect!")
                Return Nothing
              End If
              ' Display acks must echo the fixed size 8 that the display frame carries.
              If bytRecv(3) <> &H8 Then
                ShowTssl("Receive >> SizeBlock incorrect!")
                Return Nothing
              End If

              bytTemp(0) = bytRecv(1)
              Return bytTemp
            Case Else
              ShowTssl("Receive >> Packet Indentifier is incorrect (not ACK and NoAck).")
              Return Nothing
          End Select

        Case Else
          MessageBox.Show("PidMode not use", "Error! Func SendPacket - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
          Return Nothing
      End Select

    Catch ex As System.Exception When Err.Number = 57 'Port not close and open again.
      ShowTssl("Status Connection : Fail. Please Close Port and Open Port Again. Then Try Again.")
      Return Nothing
    Catch ex As Exception
      ShowTssl("Error! SendCommand : " & ex.Message)
      Return Nothing
    End Try
  End Function

  ''' <summary>
  ''' Calls SendCommandBase until a try succeeds or TryNum runs out. A Read succeeds on any
  ''' non-Nothing result; other modes also fail on a NoAck reply. With TryNum 3 and replies fail,
  ''' fail, ok, three frames are sent. strAbort is passed by value and never changes, so "Aborting"
  ''' limits the call to a single try. The last result is returned, which may be Nothing or a NoAck
  ''' byte.
  ''' </summary>
  Public Function SendCommand(ByVal PidMode As enmPID, ByVal Block As Byte, ByVal bytData As Byte(), Optional ByVal TimeOut As Integer = 10000, Optional ByVal TryNum As Byte = 1, Optional ByVal strAbort As String = "") As Byte()

    Dim bytTimeOut() As Byte = Nothing

    Do
      bytTimeOut = SendCommandBase(PidMode, Block, bytData, TimeOut)
      If PidMode = enmPID.Read Then
        If bytTimeOut Is Nothing Then
          TryNum = TryNum - 1
        Else
          TryNum = 0
        End If
      Else
        'Write Error with for Data Error for '#XX#'
        'Write Correct with for '#71#' or '#70#', if '#71#', Get can count as CRC Error, '#70#' isn't can count.
        If bytTimeOut Is Nothing OrElse bytTimeOut(0) = enmPID.NoAck Then
          TryNum = TryNum - 1
        Else
          TryNum = 0
        End If
      End If
    Loop Until (TryNum = 0) OrElse (strAbort = "Aborting")

    Return bytTimeOut

  End Function

  ''' <summary>
  ''' Sends a CR-terminated text command and returns the text after the first "&gt;" in the reply.
  ''' "R" adds the station prefix and RREG and expects a checksummed answer. "W" adds WREG and a
  ''' checksum and expects "REG&gt;OK". Any other type is sent with a "#FF" prefix, checksummed from
  ''' index 4 when it starts with "W". Failures return "".
  ''' </summary>
  Public Function SendCommandREG(ByVal strType As String, ByVal strOut As String, Optional ByVal intStation As Integer = -1, Optional ByVal intTmOut As Integer = -1) As String
    Dim strRecieves As String = ""
    Dim strChar As String = ""
    Dim strData As String = ""

    Dim strStn As String = ""

    strStn = "FF"

    'Check Communication ready
    If Me.SerialPort1.IsOpen = False Then
      ShowTssl("Device port not open")
      GoTo SendCommandREG_Exit
    End If

    strChar = vbCr
    strStn = clsFunc.IntToHex(intStation, 2)

    If strType = "R" Then
      strOut = "#" + strStn + "RREG" + strOut
    ElseIf strType = "W" Then
      strOut = "#" + strStn + "WREG" + strOut + clsFunc.CheckSum(strOut)
    Else
      If strOut.Substring(0, 1) = "W" Then
        strOut = "#FF" + strOut + clsFunc.CheckSum(strOut.Substring(4))
      Else
        strOut = "#FF" + strOut
      End If
    End If

    Try

      strRecieves = Me.SerialPort1.ReadExisting()
      Me.SerialPort1.Write(strOut + strChar)

      If strOut.Length > 100 Then
        strRecieves = strOut.Substring(1, 100)
      Else
        strRecieves = strOut
      End If
      Me.ToolStripStatusLabel3.Text = "Send(" + strRecieves + ") => "

      ' -1 means a 1000 ms wait, 0 means send only (the flag is pre-set so the loop is skipped and
      ' "" is returned), and any other value is the wait in milliseconds.
      If intTmOut = -1 Then
        Me.tmrTmOut.Interval = 1000
        Me.timeOutFlag = False
        Me.tmrTmOut.Enabled = True
      ElseIf intTmOut = 0 Then
        ' Not Reciever
        Me.timeOutFlag = True
        Me.tmrTmOut.Enabled = False
      Else
        Me.tmrTmOut.Interval = intTmOut
        Me.timeOutFlag = False
        Me.tmrTmOut.Enabled = True
      End If

      Do While Me.timeOutFlag = False
        strRecieves = Me.SerialPort1.ReadExisting()
        strData = strData & strRecieves
        If strRecieves = "" Then
          Me.tmrTmOut.Enabled = True
        Else
          Me.tmrTmOut.Enabled = False
        End If

        ' Completion is judged on the latest chunk, not the whole reply, so a reply ends only when
        ' a chunk finishes with the CR.
        If strRecieves.EndsWith(strChar) Then
          Exit Do
        End If

        Application.DoEvents()
      Loop

      Me.tmrTmOut.Enabled = False

      If (Me.timeOutFlag = True) AndAlso (intTmOut <> 0) Then
        ' Err.Raise throws, so the general Catch below turns the timeout into an "Error!
        ' SendCommand" status and an empty return.
        Err.Raise(5000, , "TimeOut Error")
        Me.ToolStripStatusLabel3.Text += "Receive(Time Out or Not Response) "
        GoTo SendCommandREG_Exit
      End If

      If intTmOut = 0 Then
        Return ""
      End If

      ' Drops the trailing CR that ended the loop.
      strData = strData.Substring(0, strData.Length - 1)

      If strType = "R" Then
        'Check OK Data Return
        If (strData.IndexOf("REG>", 0) = -1) Then
          Me.ToolStripStatusLabel3.Text += "Receive(Data Incorrect) "
          Err.Raise(5001, , "Data Incorrect")
        Else
          ' For reads, everything after the first ">" must pass TestCheckSum, and its last two
          ' characters, the checksum, are then cut off.
          strRecieves = strData.Substring(strData.IndexOf(">", 0) + 1)
          If clsFunc.TestCheckSum(strRecieves) = False Then
            Me.ToolStripStatusLabel3.Text += "Receive(CheckSum Incorrect) "
            Err.Raise(5002, , "Check Sum Fail")
          Else
            strRecieves = strRecieves.Substring(0, strRecieves.Length - 2)
          End If
        End If

      ElseIf strType = "W" Then
        'Check OK Send
        If (strData.IndexOf("REG>OK", 0) = -1) Then
          Me.ToolStripStatusLabel3.Text += "Send(Data Incorrect) "
          Err.Raise(5001, , "Data Incorrect")
        End If
        strRecieves = strData.Substring(strData.IndexOf(">", 0) + 1)
      Else
        strRecieves = strData.Substring(strData.IndexOf(">", 0) + 1)
      End If

      If strData.Length < 100 Then
        Me.ToolStripStatusLabel3.Text += "Recieve(" + strData + ") "
      Else
        Me.ToolStripStatusLabel3.Text += "Recieve(" + strData.Substring(0, 100) + "...) "
      End If

      Return strRecieves

    Catch ex As System.Exception When Err.Number = 57 'Port not close and open again.
      ShowTssl("Status Connection : Fail. Please Close Port and Open Port Again. Then Try Again.")
      Return ""
    Catch ex As Exception
      ShowTssl("Error! SendCommand : " & ex.Message)
      Return ""
    Finally
    End Try

' Reached from the closed-port check, where strRecieves is still empty.
SendCommandREG_Exit:
    Return strRecieves

  End Function

  ''' <summary>
  ''' Sends strOut as given plus a CR, with no framing or checksum, and returns the raw reply. The
  ''' wait ends when the accumulated text ends with CRLF; timeouts follow the same -1/0/ms rule as
  ''' SendCommandREG.
  ''' </summary>
  Public Function SendCommandWS(ByVal strOut As String, Optional ByVal intTmOut As Integer = -1) As String
    Dim strRecieves As String = ""
    Dim strChar As String = ""
    Dim strData As String = ""

    'Check Communication ready
    If Me.SerialPort1.IsOpen = False Then
      ShowTssl("Device port not open")
      GoTo SendCommandWS_Exit
    End If

    strChar = vbCr

    Try

      strRecieves = Me.SerialPort1.ReadExisting()
      Me.SerialPort1.Write(strOut + strChar)

      If strOut.Length > 100 Then
        strRecieves = strOut.Substring(0, 100)
      Else
        strRecieves = strOut
      End If
      Me.ToolStripStatusLabel3.Text = "Send(" + strRecieves + ") => "

      If intTmOut = -1 Then
        Me.tmrTmOut.Interval = 1000
        Me.timeOutFlag = False
        Me.tmrTmOut.Enabled = True
      ElseIf intTmOut = 0 Then
        ' Not Reciever
        Me.timeOutFlag = True
        Me.tmrTmOut.Enabled = False
      Else
        Me.tmrTmOut.Interval = intTmOut
        Me.timeOutFlag = False
        Me.tmrTmOut.Enabled = True
      End If

      Do While Me.timeOutFlag = False
        strRecieves = Me.SerialPort1.ReadExisting()
        strData = strData & strRecieves
        If strRecieves = "" Then
          Me.tmrTmOut.Enabled = True
        Else
          Me.tmrTmOut.Enabled = False
        End If

        If strData.EndsWith(vbCrLf) Then
          Exit Do
        End If

        Application.DoEvents()
      Loop

      Me.tmrTmOut.Enabled = False

      If (Me.timeOutFlag = True) AndAlso (intTmOut <> 0) Then
        Err.Raise(5000, , "TimeOut Error")
        Me.ToolStripStatusLabel3.Text += "Receive(Time Out or Not Response) "
        GoTo SendCommandWS_Exit
      End If

      If strData.Length > 0 Then
        ' Only the final LF is removed, so a complete reply is returned still ending in its CR.
        strData = strData.Substring(0, strData.Length - 1)
      End If

      If strData.Length < 100 Then
        Me.ToolStripStatusLabel3.Text += "Recieve(" + strData + ") "
      Else
        Me.ToolStripStatusLabel3.Text += "Recieve(" + strData.Substring(0, 100) + "...) "
      End If

      Return strData

    Catch ex As System.Exception When Err.Number = 57 'Port not close and open again.
      ShowTssl("Status Connection : Fail. Please Close Port and Open Port Again. Then Try Again.")
      Return ""
    Catch ex As Exception
      ShowTssl("Error! SendCommand : " & ex.Message)
      Return ""
    Finally
      ' This assignment runs after the Return value has already been taken, so it does not change
      ' what the Try block returns.
      strRecieves = strData
    End Try

SendCommandWS_Exit:
    Return strRecieves

  End Function

  ''' <summary>
  ''' Rebuilds the schedule tree with one node per day, keyed by its BaseName, and child nodes keyed
  ''' by day plus time name. Image 1 marks enabled entries and image 2 disabled ones. The lookup by
  ''' key finds the first matching node, so days sharing a BaseName put all their times under the
  ''' first.
  ''' </summary>
  Private Sub FillMyTreeView()
    Dim DayList As clsDayList
    Dim TimeList As clsTimeList
    Dim imgIdx As Integer

    Cursor.Current = Cursors.WaitCursor
    Me.trvScd.BeginUpdate()
    Me.trvScd.Nodes.Clear()

    For Each DayList In dataCfg.DayLists
      If DayList.Enable Then
        imgIdx = 1
      Else
        imgIdx = 2
      End If

      Me.trvScd.Nodes.Add(DayList.BaseName, DayList.BaseName, imgIdx, imgIdx)

      For Each TimeList In DayList.TimeLists
        If TimeList.Enable Then
          imgIdx = 1
        Else
          imgIdx = 2
        End If
        ' The child label shows the time name and only the time-of-day part of its DateTime.
        Me.trvScd.Nodes(DayList.BaseName).Nodes.Add(DayList.BaseName & TimeList.BaseName, TimeList.BaseName & " : " & TimeList.Time.TimeOfDay.ToString(), imgIdx, imgIdx)
      Next

    Next

    Cursor.Current = Cursors.Default
    Me.trvScd.EndUpdate()

  End Sub

  ''' <summary>
  ''' Fires once after ShowTssl: it blanks the status text and stops itself until the next message.
  ''' </summary>
  Private Sub tmrClr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClr.Tick
    Me.ToolStripStatusLabel3.Text = ""
    Me.tmrClr.Enabled = False
  End Sub


End Class
