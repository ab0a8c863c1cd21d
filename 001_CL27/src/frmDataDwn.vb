' Downloads a range of device records over the serial port in chunks and saves the combined text
' to a file. The constructor stores start and stop offsets relative to a base record index, plus
' the size of the device's circular record buffer. DownLoad walks that range 200 records at a
' time, calling DownLoadFile for each chunk and updating the progress bar and percent label.
' DownLoadFile turns offsets into buffer addresses, sends the DataDownLoad command through
' frmMain, and on ACK reads the port until an "EOF" line arrives or the timeout fires. It relies
' on frmMain's port, tmrTmOut timer and timeOutFlag.
Imports System.IO

Public Class frmDataDwn

    Private mStartOfs As UInt32 = 0
    Private mStopOfs As UInt32 = 0
    Private mRearRecInx As UInt32 = 0
    Private mMaxRec As UInt32 = 0

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal startOfs As UInt32, ByVal stopOffset As UInt32, ByVal RearRecInx As UInt32, ByVal maxRec As UInt32)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mStartOfs = startOfs
        mStopOfs = stopOffset
        mRearRecInx = RearRecInx
        mMaxRec = maxRec

    End Sub


    ''' <summary>
    ''' Returns the chunk text without its "EOF" terminator, or Nothing on no reply, NACK, any other
    ''' reply byte, a closed port, a zero TimeOut, a timeout or an exception.
    ''' </summary>
    Private Function DownLoadFile(ByVal startOffSet As UInt32, ByVal stopOffset As UInt32, ByVal RearRecInx As UInt32, ByVal maxRec As UInt32, Optional ByVal TimeOut As Integer = 3000) As String
        Dim par(7) As Byte
        'Get address
        Dim StartAddr As UInt32 = RearRecInx + startOffSet
        ' Addresses wrap once around the circular buffer, e.g. RearRecInx 900, maxRec 1000, offset
        ' 150 gives 1050, then 50.
        If StartAddr >= maxRec Then StartAddr = StartAddr - maxRec

        Dim StopAddr As UInt32 = RearRecInx + stopOffset
        If StopAddr >= maxRec Then StopAddr = StopAddr - maxRec
        ' The stop address sent is one past the last record, so a last record at 999 with maxRec
        ' 1000 is sent as 0.
        StopAddr += 1
        If StopAddr >= maxRec Then StopAddr = 0

        par(0) = 0
        par(1) = 0
        par(2) = 0
        par(3) = 0
        par(4) = 0
        par(5) = 0
        par(6) = 0
        par(7) = 0
        ' Parameter layout is start address in bytes 0 to 3 and the exclusive stop address in
        ' bytes 4 to 7.
        Array.ConstrainedCopy(GetBytes(StartAddr), 0, par, 0, 4)
        Array.ConstrainedCopy(GetBytes(StopAddr), 0, par, 4, 4)

        Dim result As String = Nothing
        Dim Cmd As Byte() = frmMain.SendCommand(frmMain.enmPID.DataDownLoad, 0, par, 10000, 1, "")
        If Cmd Is Nothing Then Return result
        If Cmd(0) = frmMain.enmPID.NACK Then
            Return result
        ElseIf Cmd(0) = frmMain.enmPID.ACK Then
            If Not frmMain.SerialPort1.IsOpen Then
                frmMain.ShowTssl("Device port not open")
                Return result
            End If
            Dim StpPattern As String = vbCrLf
            Dim sb As New System.Text.StringBuilder
            Dim str As String = ""
            StpPattern = "EOF" & vbCrLf
            Try
                ' Nothing here makes DownLoad stop without saving.
                If TimeOut = 0 Then Return Nothing
                'Timeout ckeck
                frmMain.tmrTmOut.Interval = TimeOut
                frmMain.timeOutFlag = False
                frmMain.tmrTmOut.Enabled = True
                ' Any text received disables the timer, and the next empty read enables it again,
                ' so the timeout measures a stretch with no incoming data. The loop ends only when
                ' timeOutFlag becomes True or the terminator is seen.
                While frmMain.timeOutFlag = False
                    str = frmMain.SerialPort1.ReadExisting
                    If str = "" Then
                        frmMain.tmrTmOut.Enabled = True
                    Else
                        frmMain.tmrTmOut.Enabled = False
                    End If
                    sb.Append(str)
                    ' For received text "a,b" & vbCrLf & "EOF" & vbCrLf the result is "a,b" &
                    ' vbCrLf.
                    If sb.ToString.EndsWith(StpPattern) Then
                        result = sb.ToString
                        result = result.Remove(result.Length - StpPattern.Length, StpPattern.Length)
                        Return result
                    End If
                    ' Lets the form repaint and handle events while polling the port.
                    Application.DoEvents()
                End While
                frmMain.tmrTmOut.Enabled = False
                Return Nothing

            Catch ex As Exception When Err.Number = 57
                'Port was closed or disconnected
                frmMain.ShowTssl("Status Connection : Fail. Please Close Port and Open Port Again. Then Try Again.")
                Return Nothing
            Catch ex As Exception
                frmMain.ShowTssl("Error! SendCommand : " & ex.Message)
                Return Nothing
            Finally
                frmMain.tmrTmOut.Enabled = False
            End Try
        Else
            Return result
        End If
    End Function

    ''' <summary>
    ''' Integer percentage, e.g. val 150 and max 400 give 15000 \ 400 = 37.
    ''' </summary>
    Private Function cal(ByVal val As UInt32, ByVal max As UInt32) As UInt32
        Dim re As UInt32 = 0
        re = (val * 100) \ max
        Return re
    End Function

    Public Function DownLoad(ByVal filename As String)
        Dim subtotal As UInt32 = 0
        Dim TempOfs As UInt32 = 0
        Dim result As String = ""

        'Temp total progress
        TempOfs = mStartOfs

        Dim cnt As UInt32 = 0


        ' Open file for writing
        Dim StrWriter As StreamWriter

        ' progress bar
        pgb1.Value = 0
        ' The bar counts offsets from zero, so a download starting above zero begins partly filled
        ' once the first chunk lands.
        pgb1.Maximum = mStopOfs
        lbl1.Text = cal(TempOfs, mStopOfs).ToString & "%"

        TempOfs = mStartOfs
        ' Records are requested in chunks of at most 200, e.g. 450 gives 200, 200, 50. DownLoadFile's
        ' stop offset is the chunk's last record, so each chunk ends one before the next begins.
        While TempOfs < mStopOfs
            subtotal = mStopOfs - TempOfs
            If subtotal > 200 Then
                subtotal = 200
            End If
            Dim chunk As String = DownLoadFile(TempOfs, TempOfs + subtotal - 1, mRearRecInx, mMaxRec)
            ' One failed chunk abandons the whole download and nothing is written.
            If chunk Is Nothing Then
                MessageBox.Show("Not Successfully.", "Save Data - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            result &= chunk
            TempOfs += subtotal
            pgb1.Value = TempOfs
            lbl1.Text = cal(TempOfs, mStopOfs).ToString & "%"
        End While
        ' The file is created only after every chunk has arrived, and FileMode.Create replaces any
        ' existing file of that name.
        StrWriter = New StreamWriter(New FileStream(filename, FileMode.Create))
        Try
            StrWriter.Write(result)
            MessageBox.Show("File '" & filename & "' save complete.", "Save Data - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            frmMain.ShowTssl("Save Data succeeded")

        Catch ex As Exception
            MessageBox.Show("Not Successfully.", "Save Data - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Finally
            StrWriter.Close()
        End Try
        ' Returns True when saving succeeded.
        Return True
    End Function

    Private Sub frmDataDwn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
