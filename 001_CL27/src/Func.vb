' Shared helpers that convert between hex text, big-endian byte arrays and .NET values such as
' numbers, strings, dates, times and IP or MAC addresses, plus byte checksums, a CRC, a
' phone-number-and-message hex codec and a percent-style escape for a few reserved characters.
' Most writers have a matching reader: DateTimeToStr writes the layouts that HexSubDate,
' HexSubTimeSpanHMS/HM and HexSubDateYMD read back, the reversing GetBytes overloads mirror
' ToUInt16, ToUInt32, ToSng, ToUInt64 and ToDate, and EnCodePDU builds the string DeCodePDU
' parses. The HexSub* readers address their input in bytes, so start and length are doubled to
' find hex characters. Shared state is limited to the big-endian UTF-16 encoder uni and the escape
' character set, and no method here reassigns either.
Imports System.Globalization
Imports CL27_Client

Public Class Func
#Region "Public Enums"
    ''' <summary>
    ''' Chooses the layout DateTimeToStr writes: DateTime is the 11-byte form HexSubDate reads, Time
    ''' is hours and minutes with optional seconds, Date is day, month and two-digit year.
    ''' </summary>
    Public Enum enmFormatDateTime As Byte
        DateTime
        [Date]
        Time
    End Enum
    ''' <summary>
    ''' System is resolved through CalendaPC, which only ever returns Christian or Buddhist.
    ''' </summary>
    Public Enum enmCalenda As Byte
        System
        Buddhist
        Christian
    End Enum
#End Region
#Region "Public Fields"
    ''' <summary>
    ''' EnCodeStr replaces these characters with "%" plus two hex digits, and DeCodeStr searches the
    ''' same set; because "%" is in it, a literal percent sign is escaped too, so decoding cannot
    ''' mistake text like "%41" for an escape.
    ''' </summary>
    Public Shared ReadOnly arrChrEnCode() As Char = {"%"c, "["c, "]"c, " "c, "="c}
#End Region
#Region "Public Methods"
    ''' <summary>
    ''' A Date only carries a year number, so this adds or subtracts 543 years when input and output
    ''' calendars differ and returns the input unchanged otherwise. Example: year 2567 read as
    ''' Buddhist and output as Christian becomes 2024 with month and day kept. With the defaults, a
    ''' Christian input is shifted only when the machine's current calendar is Thai Buddhist.
    ''' </summary>
    Public Shared Function ConvertCalenda(ByVal dtmInput As Date, Optional ByVal CalendaIn As enmCalenda = enmCalenda.Christian, Optional ByVal CalendaOut As enmCalenda = enmCalenda.System) As Date
        ' Both System values are resolved first, so the Select below only sees Christian or
        ' Buddhist.
        If CalendaOut = enmCalenda.System Then CalendaOut = CalendaPC()
        If CalendaIn = enmCalenda.System Then CalendaIn = CalendaPC()
        Select Case CalendaOut
            Case enmCalenda.Christian
                If CalendaIn = enmCalenda.Buddhist Then
                    dtmInput = DateAdd(DateInterval.Year, -543, dtmInput)
                End If
            Case enmCalenda.Buddhist
                If CalendaIn = enmCalenda.Christian Then
                    dtmInput = DateAdd(DateInterval.Year, 543, dtmInput)
                End If
        End Select
        Return dtmInput
    End Function
    ''' <summary>
    ''' Computes a reflected CRC-16 with register start &amp;HFFFF and polynomial &amp;HA001 over
    ''' the Asc code of each character, then returns it with its two bytes swapped.
    ''' </summary>
    Public Shared Function CRC16(ByVal strIn As String) As UShort
        Dim flmUseBit As Boolean
        Dim bytIndex As Integer
        bytIndex = 8
        Dim CRCRegister As UInt16 = &HFFFF
        Dim [Byte] As UInt16 = 0
        Dim CRC16Result As UInt16 = 0
        For Each chrIn As Char In strIn.ToCharArray
            [Byte] = Asc(chrIn)
            ' The earlier value of 8 is overwritten here, so each character starts a fresh count
            ' of eight shifts.
            bytIndex = 0
            CRC16Result = CRCRegister Xor [Byte]
            ' Each pass shifts once and, when the bit shifted out was 1, XORs in &HA001; the
            ' eighth shift exits before that XOR, which is then applied after the loop, giving
            ' exactly eight shift-and-XOR steps per character.
            Do
                flmUseBit = CType(IIf((CRC16Result And &H1) = 1, True, False), Boolean)
                CRC16Result >>= 1
                bytIndex += 1
                If bytIndex >= 8 Then Exit Do
                If flmUseBit Then
                    CRCRegister = CRC16Result
                    [Byte] = &HA001US
                    CRC16Result = CRCRegister Xor [Byte]
                End If
            Loop
            If flmUseBit Then
                CRCRegister = CRC16Result
                [Byte] = &HA001US
                CRC16Result = CRCRegister Xor [Byte]
            End If
            ' Carries the value into the next character; for an empty string the loop never runs
            ' and the function returns 0, not &HFFFF.
            CRCRegister = CRC16Result
        Next
        ' GetBytes(value, False) keeps BitConverter's native order and ToUInt16 reverses before
        ' reading, so on a little-endian machine a result of &H4B37 is returned as &H374B.
        Return ToUInt16(GetBytes(CRC16Result, False), 0)
    End Function
    ''' <summary>
    ''' Keeps BitConverter's native order unless isReverse is set, unlike the single-argument UInt16
    ''' overload, which always reverses.
    ''' </summary>
    Public Shared Function GetBytes(ByVal value As UInt16, ByVal isReverse As Boolean) As Byte()
        Dim bytValue() As Byte = BitConverter.GetBytes(value)
        If isReverse Then Array.Reverse(bytValue)
        Return bytValue
    End Function
    ''' <summary>
    ''' Any calendar other than Thai Buddhist, including non-Gregorian ones, is reported as
    ''' Christian.
    ''' </summary>
    Public Shared Function CalendaPC() As enmCalenda
        If TypeOf DateTimeFormatInfo.CurrentInfo.Calendar Is GregorianCalendar Then
            Return enmCalenda.Christian
        ElseIf TypeOf DateTimeFormatInfo.CurrentInfo.Calendar Is ThaiBuddhistCalendar Then
            Return enmCalenda.Buddhist
        Else
            Return enmCalenda.Christian
        End If
    End Function
    ''' <summary>
    ''' Sums the bytes of a hex string and returns the two's complement of the sum's low byte as two
    ''' uppercase hex digits, so the data plus this checksum add up to a multiple of 256. Example:
    ''' "0102FF" sums to &amp;H102; the negation's low byte is &amp;HFE, so "FE" is returned, and
    ''' &amp;H102 + &amp;HFE = &amp;H200.
    ''' </summary>
    Public Shared Function CheckSum(ByVal strInput As String) As String
        Dim cSngHexToInt As Integer
        Dim cSngTotalInt As Integer = 0
        ' An odd-length string gets a leading zero so it splits into whole bytes: "ABC" is read as
        ' &H0A and &HBC.
        If strInput.Length Mod 2 = 1 Then strInput = "0" & strInput
        Dim cSngLen As Integer = CType(strInput.Length / 2, Integer)
        For j As Integer = 1 To cSngLen
            cSngHexToInt = Convert.ToInt32(strInput.Substring((j - 1) * 2, 2), 16)
            cSngTotalInt += cSngHexToInt
        Next
        ' Not x + 1 negates the sum; the binary text of a negative Integer has 32 digits and only
        ' the last eight are kept. A zero sum gives "0", padded to "00000000", so the checksum is
        ' "00".
        cSngHexToInt = (Not cSngTotalInt) + 1
        Dim cStrBintemp1 As String = Convert.ToString(cSngHexToInt, 2).PadLeft(8, "0"c)
        cSngHexToInt = Convert.ToByte(cStrBintemp1.Substring(cStrBintemp1.Length - 8), 2)
        Return Convert.ToString(Hex(cSngHexToInt)).PadLeft(2, "0"c)
    End Function
    ''' <summary>
    ''' Expects the data with its checksum byte included and returns True when the byte sum is zero
    ''' or a multiple of 256, detected by its hex form ending in "00". Example: "0102FFFE" sums to
    ''' &amp;H200, hex "200", so True.
    ''' </summary>
    Public Shared Function TestCheckSum(ByVal strInput As String) As Boolean
        Dim cSngHexToInt As Integer
        Dim cObjTotal As Object = 0
        Dim cSngLen As Integer
        Dim cStrHex As String
        If strInput.Length Mod 2 = 1 Then strInput = "0" & strInput
        cSngLen = CType(strInput.Length / 2, Integer)
        For j As Integer = 1 To cSngLen
            cSngHexToInt = Convert.ToInt32(strInput.Substring((j - 1) * 2, 2), 16)
            cObjTotal += cSngHexToInt
        Next
        If cObjTotal = 0 Then Return True
        cStrHex = Convert.ToString(cObjTotal, 16)
        If cStrHex.EndsWith("00") Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Same rule over Size bytes starting at Offset, plus chkSum. PadRight turns a one-digit total
    ''' such as "5" into "50", so only a zero total or a multiple of 256 passes. Offset plus Size
    ''' must not exceed the array length, or indexing throws.
    ''' </summary>
    Public Shared Function TestCheckSum(ByVal chkSum As Byte, ByVal arrBytData() As Byte, ByVal Offset As UShort, ByVal Size As UShort) As Boolean
        Dim cSngTotal As Integer = 0
        Dim bytData As Byte = 0
        Dim cStrHex As String
        For cUshIndex As UShort = Offset To Size + Offset - 1
            bytData = arrBytData(cUshIndex)
            cSngTotal += bytData
        Next
        cSngTotal += chkSum
        If cSngTotal = 0 Then Return True
        cStrHex = Convert.ToString(cSngTotal, 16).PadRight(2, "0"c)
        If cStrHex.EndsWith("00") Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Writes uppercase hex whose fields are converted with CByte, so the Date layout only accepts
    ''' years 2000 to 2255 and other years throw OverflowException.
    ''' </summary>
    Public Shared Function DateTimeToStr(ByVal dtmInput As Date, ByVal FormatDateTime As enmFormatDateTime, Optional ByVal TmMode As String = "HMS") As String
        DateTimeToStr = ""
        Select Case FormatDateTime
            Case enmFormatDateTime.DateTime
                ' Second, minute, hour, day and day of week take one byte each, then day of year,
                ' month and year take four hex digits each, 22 characters in all. Example: Tuesday
                ' 2024-03-05 14:07:09 gives "09070E05020041000307E8", which HexSubDate reads back.
                DateTimeToStr = BytToHex(CByte(dtmInput.Second))
                DateTimeToStr &= BytToHex(CByte(dtmInput.Minute))
                DateTimeToStr &= BytToHex(CByte(dtmInput.Hour))
                DateTimeToStr &= BytToHex(CByte(dtmInput.Day))
                DateTimeToStr &= BytToHex(CByte(dtmInput.DayOfWeek))
                DateTimeToStr &= UShortToHex(CType(dtmInput.DayOfYear, UShort))
                DateTimeToStr &= UShortToHex(CUShort(dtmInput.Month))
                DateTimeToStr &= UShortToHex(CType(dtmInput.Year, UShort))
            Case enmFormatDateTime.Time
                DateTimeToStr = BytToHex(CByte(dtmInput.TimeOfDay.Hours))
                DateTimeToStr &= BytToHex(CByte(dtmInput.TimeOfDay.Minutes))
                ' Any TmMode other than "HMS" drops the seconds, giving the four-digit form
                ' HexSubTimeSpanHM reads; with seconds, the six-digit form matches
                ' HexSubTimeSpanHMS.
                If TmMode = "HMS" Then DateTimeToStr &= BytToHex(CByte(dtmInput.TimeOfDay.Seconds))
            Case enmFormatDateTime.Date
                DateTimeToStr = BytToHex(CByte(dtmInput.Day))
                DateTimeToStr &= BytToHex(CByte(dtmInput.Month))
                ' The year is stored as an offset from 2000, so 2024-03-05 gives "050318";
                ' HexSubDateYMD adds 2000 back.
                DateTimeToStr &= BytToHex(CByte(dtmInput.Year - 2000))
        End Select
        Return DateTimeToStr
    End Function
    ''' <summary>
    ''' Turns each pair of hex digits into a byte and decodes the bytes with uni as big-endian
    ''' UTF-16, so four hex digits make one character: "0041" gives "A". The input length should be
    ''' even.
    ''' </summary>
    Public Shared Function DecodeUnicode(ByVal strIn As String) As String
        Dim chrIn() As Char = strIn.ToCharArray
        Dim bytIn(CType(strIn.Length / 2 - 1, Integer)) As Byte
        Dim cSngIndexByte As Integer = 0
        For i As Integer = 0 To chrIn.Length - 1 Step 2
            bytIn(cSngIndexByte) = Byte.Parse(chrIn(i) & chrIn(i + 1), Globalization.NumberStyles.HexNumber)
            cSngIndexByte += 1
        Next
        Return uni.GetString(bytIn)
    End Function
    ''' <summary>
    ''' Parses the layout EnCodePDU writes using fixed hex-character offsets: the digit count at 6,
    ''' the swapped digits from 10, the message length byte at 16 plus the padded digit count, then
    ''' the text.
    ''' </summary>
    Public Shared Function DeCodePDU(ByVal PDU As String) As clsDataPDU
        Dim bytLenMessage As Integer, bytLenTel As Byte
        Dim cSngIndexMessage As Integer
        Dim strMessage As String
        Dim cStrTelNumber As String = ""
        Dim dataPDU As New clsDataPDU
        bytLenTel = Byte.Parse(PDU.Substring(6, 2), Globalization.NumberStyles.HexNumber)
        ' The encoder pads an odd digit count with "F", so the count is rounded up to read that
        ' padding too: 5 digits become 6 characters.
        If bytLenTel Mod 2 <> 0 Then bytLenTel += CType(1, Byte)
        cStrTelNumber = PDU.Substring(10, bytLenTel)
        ' Undoes the pairwise swap and drops the padding: "2143F5" becomes "12345F", then "12345".
        cStrTelNumber = Swap2Str(cStrTelNumber)
        cStrTelNumber = cStrTelNumber.TrimEnd("F"c)
        dataPDU.TelNumber = cStrTelNumber
        ' Ten characters precede the digits, and the six characters "0008AA" that EnCodePDU writes
        ' after them are skipped.
        cSngIndexMessage = 16 + bytLenTel
        bytLenMessage = Byte.Parse(PDU.Substring(cSngIndexMessage, 2), Globalization.NumberStyles.HexNumber)
        ' The length byte holds the UTF-16 byte count plus one, so one is removed and the rest
        ' doubled to get hex characters: &H0B means 10 bytes, 20 hex digits and 5 characters.
        bytLenMessage -= CType(1, Byte)
        bytLenMessage *= CType(2, Byte)
        strMessage = PDU.Substring(cSngIndexMessage + 2, bytLenMessage)
        dataPDU.Message = DecodeUnicode(strMessage)
        Return dataPDU
    End Function
    ''' <summary>
    ''' Swaps each adjacent pair of characters, so "1234" becomes "2143" and applying it twice
    ''' restores the input. The length must be even, or the last Reverse call runs past the array
    ''' and throws ArgumentException.
    ''' </summary>
    Public Shared Function Swap2Str(ByVal StrIn As String) As String
        Dim chrIn() As Char = StrIn.ToCharArray
        Dim cStrOut As String
        For i As Integer = 0 To chrIn.Length - 1 Step 2
            Array.Reverse(chrIn, i, 2)
        Next
        cStrOut = ""
        For Each chrOut As Char In chrIn
            cStrOut &= chrOut
        Next
        Return cStrOut
    End Function
    ''' <summary>
    ''' Writes the big-endian UTF-16 bytes of the text as uppercase hex, so "A" gives "0041";
    ''' GetBytes writes no byte-order mark, so only the text is encoded.
    ''' </summary>
    Public Shared Function EncodeUnicode(ByVal strIn As String) As String
        Dim bytIn() As Byte = uni.GetBytes(strIn)
        Dim cStrOut As String = ""
        For Each bytHex As Byte In bytIn
            cStrOut &= Hex(bytHex).PadLeft(2, "0"c)
        Next
        Return cStrOut
    End Function
    ''' <summary>
    ''' Builds "001100", the two-digit hex digit count, "91", the swapped digits, "0008AA", a length
    ''' byte and the UTF-16 text in hex. The message is cut to 70 UTF-16 units, which is 140 bytes.
    ''' </summary>
    Public Shared Function EnCodePDU(ByVal telNumber As String, ByVal message As String) As String
        If message.Length > 70 Then message = message.Substring(0, 70)
        Dim bytLenTel As Byte = 0
        Dim cSngLenMessage As Integer
        Dim cStrMessage As String
        Dim cStrLenTel As String = telNumber
        ' The count is taken before padding, so it is the real number of digits, and more than 255
        ' digits throws on the Byte conversion.
        bytLenTel = CType(cStrLenTel.Length, Byte)
        ' Pads an odd number of digits with "F" before swapping: "12345" becomes "12345F", then
        ' "2143F5".
        If cStrLenTel.Length Mod 2 <> 0 Then cStrLenTel &= "F"
        Dim cStrTelConvert As String = Swap2Str(cStrLenTel)
        Dim cStrMessageConvert As String = EncodeUnicode(message)
        ' The byte count plus one, which DeCodePDU subtracts again: 70 characters are 140 bytes,
        ' so 141 is written as "8D".
        cSngLenMessage = CType(cStrMessageConvert.Length / 2 + 1, Integer)
        cStrMessage = "001100" & Hex(bytLenTel).PadLeft(2, "0"c) & "91" & cStrTelConvert & _
           "0008AA" & Hex(cSngLenMessage).PadLeft(2, "0"c) & cStrMessageConvert
        Return cStrMessage
    End Function
    ''' <summary>
    ''' ASCII-encodes into a zero-filled buffer of numOfStr bytes, so a shorter string leaves the
    ''' trailing zeros ToStr stops at. ASCII.GetBytes throws when the string needs more bytes than
    ''' the buffer, and non-ASCII characters become "?".
    ''' </summary>
    Public Shared Function GetBytes(ByVal strIn As String, ByVal numOfStr As Integer) As Byte()
        Dim b(numOfStr - 1) As Byte
        Text.Encoding.ASCII.GetBytes(strIn, 0, strIn.Length, b, 0)
        Return b
    End Function
    ''' <summary>
    ''' Boolean and Char keep BitConverter's native order, unlike the numeric overloads.
    ''' </summary>
    Public Shared Function GetBytes(ByVal value As Boolean) As Byte()
        Return BitConverter.GetBytes(value)
    End Function
    Public Shared Function GetBytes(ByVal value As Char) As Byte()
        Return BitConverter.GetBytes(value)
    End Function
    ''' <summary>
    ''' The numeric overloads reverse BitConverter's output, which on a little-endian machine gives
    ''' big-endian order: Int16 1 becomes 00 01. The To* readers undo this.
    ''' </summary>
    Public Shared Function GetBytes(ByVal value As Int16) As Byte()
        Dim bytValue() As Byte = BitConverter.GetBytes(value)
        Array.Reverse(bytValue)
        Return bytValue
    End Function
    Public Shared Function GetBytes(ByVal value As Integer) As Byte()
        Dim bytValue() As Byte = BitConverter.GetBytes(value)
        Array.Reverse(bytValue)
        Return bytValue
    End Function
    Public Shared Function GetBytes(ByVal value As Single) As Byte()
        Dim bytValue() As Byte = BitConverter.GetBytes(value)
        Array.Reverse(bytValue)
        Return bytValue
    End Function
    Public Shared Function GetBytes(ByVal value As Double) As Byte()
        Dim bytValue() As Byte = BitConverter.GetBytes(value)
        Array.Reverse(bytValue)
        Return bytValue
    End Function
    Public Shared Function GetBytes(ByVal value As Int64) As Byte()
        Dim bytValue() As Byte = BitConverter.GetBytes(value)
        Array.Reverse(bytValue)
        Return bytValue
    End Function
    ''' <summary>
    ''' Seven bytes: year minus 2009, month, day, day of week, hour, minute and second. The year
    ''' must be 2009 to 2264, or the Byte conversion throws OverflowException; ToDate reads this
    ''' back.
    ''' </summary>
    Public Shared Function GetBytes(ByVal value As Date) As Byte()
        Dim bytData(6) As Byte
        bytData(0) = CType(value.Year - 2009, Byte)
        bytData(1) = CType(value.Month, Byte)
        bytData(2) = CType(value.Day, Byte)
        bytData(3) = CType(value.DayOfWeek, Byte)
        bytData(4) = CType(value.Hour, Byte)
        bytData(5) = CType(value.Minute, Byte)
        bytData(6) = CType(value.Second, Byte)
        Return bytData
    End Function
    Public Shared Function GetBytes(ByVal value As UInt32) As Byte()
        Dim bytValue() As Byte = BitConverter.GetBytes(value)
        Array.Reverse(bytValue)
        Return bytValue
    End Function
    Public Shared Function GetBytes(ByVal value As UInt64) As Byte()
        Dim bytValue() As Byte = BitConverter.GetBytes(value)
        Array.Reverse(bytValue)
        Return bytValue
    End Function
    Public Shared Function GetBytes(ByVal value As UInt16) As Byte()
        Dim bytValue() As Byte = BitConverter.GetBytes(value)
        Array.Reverse(bytValue)
        Return bytValue
    End Function
    Public Shared Function GetBytesIP(ByVal IP As String) As Byte()
        Dim arrIP() As String = IP.Split("."c)
        If arrIP.Length <> 4 Then Return Nothing
        Dim bytData(arrIP.Length - 1) As Byte
        Dim intTemp As Integer
        Dim cSngIndex As Integer = 0
        For Each strIP As String In arrIP
            If IsNumeric(strIP) Then
                intTemp = Integer.Parse(strIP)
                If intTemp >= 0 And intTemp <= 255 Then bytData(cSngIndex) = CType(intTemp, Byte) Else Return Nothing
            Else
                Return Nothing
            End If
            cSngIndex += 1
        Next
        Return bytData
    End Function
    ''' <summary>
    ''' Uses VB's "&amp;H" string conversion, so "FF" gives 255; text that is not hex throws
    ''' InvalidCastException.
    ''' </summary>
    Public Shared Function HexToInt(ByVal strIn As String) As Integer
        Return CType("&H" & strIn, Integer)
    End Function
    ''' <summary>
    ''' PadLeft only adds zeros, so a numOfHex below the digit count does not truncate: &amp;H1234
    ''' with 2 still gives "1234".
    ''' </summary>
    Public Shared Function UInt16ToHex(ByVal val As UInt16, ByVal numOfHex As Integer) As String
        Dim cStrHex As String = Convert.ToString(val, 16)
        cStrHex = cStrHex.ToUpper()
        cStrHex = cStrHex.PadLeft(numOfHex, "0"c)
        Return cStrHex
    End Function
    ''' <summary>
    ''' The HexSub* readers take start and length in bytes and double both to find hex characters:
    ''' HexSubInt("0A0B0C", 1, 2) reads "0B0C" and returns 2828.
    ''' </summary>
    Public Shared Function HexSubInt(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As Integer
        Dim hexValue As String = strIn.Substring(start * 2, length * 2)
        Return CType("&H" & hexValue, Integer)
    End Function
    Public Shared Function HexSubByte(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As Byte
        Dim hexValue As String = strIn.Substring(start * 2, length * 2)
        Return CType("&H" & hexValue, Byte)
    End Function
    ''' <summary>
    ''' Reads four bytes at byte offset start, in order, so at least eight hex digits must follow
    ''' that offset.
    ''' </summary>
    Public Shared Function HexToIP(ByVal strIn As String, ByVal start As Integer) As Byte()
        Dim bytData(3) As Byte
        Dim cSngIndex As Integer
        Dim strIP As String = strIn.Substring(start * 2, 8)
        cSngIndex = 0
        For i As Integer = 0 To 7 Step 2
            bytData(cSngIndex) = Byte.Parse(strIP.Substring(i, 2), Globalization.NumberStyles.HexNumber)
            cSngIndex += 1
        Next
        Return bytData
    End Function
    Public Shared Function HexToMacAddress(ByVal strIn As String, ByVal start As Integer) As Byte()
        ' A MAC address is the six bytes at byte offset start.
        Return HexSubBytArr(strIn, start, 6)
    End Function
    ''' <summary>
    ''' Parses each byte by hand, shifting left by four before adding each digit: "3F" gives 3, then
    ''' 3 * 16 + 15 = 63. Uppercasing first lets "a" to "f" fall into the "A" to "F" range.
    ''' </summary>
    Public Shared Function HexSubBytArr(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As Byte()
        Dim bytData(length - 1) As Byte
        Dim arrChrTemp() As Char
        Dim cSngIndex As Integer
        strIn = strIn.Substring(start * 2, length * 2)
        strIn = strIn.ToUpper()
        cSngIndex = 0
        Dim bytTemp As Byte
        For i As Integer = 0 To length * 2 - 1 Step 2
            arrChrTemp = strIn.Substring(i, 2).ToCharArray
            bytData(cSngIndex) = 0
            For index As Integer = 0 To 1
                bytData(cSngIndex) <<= 4
                If CStr(arrChrTemp(index)) >= "0" AndAlso CStr(arrChrTemp(index)) <= "9" Then
                    bytTemp = CType(Asc(arrChrTemp(index)) - &H30, Byte)
                ElseIf CStr(arrChrTemp(index)) >= "A" AndAlso CStr(arrChrTemp(index)) <= "F" Then
                    bytTemp = CType(Asc(arrChrTemp(index)) - &H41 + 10, Byte)
                End If
                bytData(cSngIndex) += bytTemp
            Next
            cSngIndex += 1
        Next
        Return bytData
    End Function
    ''' <summary>
    ''' Same as HexSubInt but into ULong; the value must fit the target type, or the conversion
    ''' throws OverflowException, which also holds for the UInteger and UShort readers below.
    ''' </summary>
    Public Shared Function HexSubUlng(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As ULong
        Dim hexValue As String = strIn.Substring(start * 2, length * 2)
        Return CType("&H" & hexValue, ULong)
    End Function
    Public Shared Function HexSubUInt(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As UInteger
        Dim hexValue As String = strIn.Substring(start * 2, length * 2)
        Return CType("&H" & hexValue, UInteger)
    End Function
    Public Shared Function HexSubUShort(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As UShort
        Dim hexValue As String = strIn.Substring(start * 2, length * 2)
        Return CType("&H" & hexValue, UShort)
    End Function
    ''' <summary>
    ''' Returns the value as decimal text: "00FF" gives "255".
    ''' </summary>
    Public Shared Function HexSubIntStr(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As String
        Dim hexValue As String = strIn.Substring(start * 2, length * 2)
        Dim cIntHex As Integer = CType("&H" & hexValue, Integer)
        Return CStr(cIntHex)
    End Function
    ''' <summary>
    ''' Copies two bytes and reverses them before BitConverter, which reads them big-endian on a
    ''' little-endian machine: {&amp;H12, &amp;H34} gives &amp;H1234. This mirrors GetBytes(UInt16).
    ''' </summary>
    Public Shared Function ToUInt16(ByVal value() As Byte, ByVal startIndex As Integer) As UInt16
        Dim bytData(1) As Byte
        Array.ConstrainedCopy(value, startIndex, bytData, 0, 2)
        Array.Reverse(bytData)
        Return BitConverter.ToUInt16(bytData, 0)
    End Function
    ''' <summary>
    ''' Returns ASCII text from count bytes starting at index, cut at the first zero byte in that
    ''' range: {&amp;H41, &amp;H42, 0, &amp;H43} with count 4 gives "AB". A zero at index gives "".
    ''' </summary>
    Public Shared Function ToStr(ByVal bytes() As Byte, ByVal index As Integer, ByVal count As Integer) As String
        Dim bytNull As Byte = 0
        Dim cIntIndexNull As Integer = Array.IndexOf(Of Byte)(bytes, bytNull, index, count)
        Dim cStrOut As String
        If cIntIndexNull = -1 Then
            cStrOut = Text.Encoding.ASCII.GetString(bytes, index, count)
        Else
            Dim cIntLen As Integer = cIntIndexNull - index
            If cIntLen = 0 Then
                cStrOut = ""
            Else
                cStrOut = Text.Encoding.ASCII.GetString(bytes, index, cIntLen)
            End If
        End If
        Return cStrOut
    End Function
    ''' <summary>
    ''' Big-endian four-byte read, the mirror of GetBytes(UInt32).
    ''' </summary>
    Public Shared Function ToUInt32(ByVal value() As Byte, ByVal startIndex As Integer) As UInt32
        Dim bytData(3) As Byte
        Array.ConstrainedCopy(value, startIndex, bytData, 0, 4)
        Array.Reverse(bytData)
        Return BitConverter.ToUInt32(bytData, 0)
    End Function
    ''' <summary>
    ''' Big-endian IEEE single read, the mirror of GetBytes(Single).
    ''' </summary>
    Public Shared Function ToSng(ByVal value() As Byte, ByVal startIndex As Integer) As Single
        Dim bytData(3) As Byte
        Array.ConstrainedCopy(value, startIndex, bytData, 0, 4)
        Array.Reverse(bytData)
        Return BitConverter.ToSingle(bytData, 0)
    End Function
    ''' <summary>
    ''' Inverts GetBytes(Date): the year is 2009 plus the first byte, and the day-of-week byte at
    ''' offset 3 is skipped because Date derives it.
    ''' </summary>
    Public Shared Function ToDate(ByVal value() As Byte, ByVal startIndex As Integer) As Date
        Dim bytData(6) As Byte
        Array.ConstrainedCopy(value, startIndex, bytData, 0, 7)
        Return New Date(2009 + bytData(0), bytData(1), bytData(2), bytData(4), bytData(5), bytData(6))
    End Function
    ''' <summary>
    ''' Big-endian eight-byte read, the mirror of GetBytes(UInt64).
    ''' </summary>
    Public Shared Function ToUInt64(ByVal value() As Byte, ByVal startIndex As Integer) As UInt64
        Dim bytData(7) As Byte
        Array.ConstrainedCopy(value, startIndex, bytData, 0, 8)
        Array.Reverse(bytData)
        Return BitConverter.ToUInt64(bytData, 0)
    End Function
    ''' <summary>
    ''' Always at least two uppercase digits: &amp;HA gives "0A".
    ''' </summary>
    Public Shared Function BytToHex(ByVal bytVal As Byte) As String
        Dim cStrHex As String = Convert.ToString(bytVal, 16)
        cStrHex = cStrHex.ToUpper()
        Return cStrHex.PadLeft(2, "0"c)
    End Function
    ''' <summary>
    ''' Copies length bytes from sourceIndex; reverse prints a little-endian field with its most
    ''' significant byte first. The result builds up in the function name.
    ''' </summary>
    Public Shared Function BytArrToHex(ByVal bytVal() As Byte, ByVal sourceIndex As Integer, ByVal length As Integer, Optional ByVal reverse As Boolean = False) As String
        Dim bytData(length - 1) As Byte
        Array.ConstrainedCopy(bytVal, sourceIndex, bytData, 0, length)
        If reverse Then Array.Reverse(bytData)
        BytArrToHex = ""
        For Each bytHex As Byte In bytData
            BytArrToHex &= BytToHex(bytHex)
        Next
    End Function
    ''' <summary>
    ''' Boolean as a one-byte hex field.
    ''' </summary>
    Public Shared Function BolToHex(ByVal bolVal As Boolean) As String
        If bolVal = False Then Return "00" Else Return "01"
    End Function
    Public Shared Function BytToHex(ByVal bytVal As Byte, ByVal numOfHex As Integer) As String
        Dim cStrHex As String = Convert.ToString(bytVal, 16)
        cStrHex = cStrHex.ToUpper()
        Return cStrHex.PadLeft(numOfHex, "0"c)
    End Function
    ''' <summary>
    ''' Negative values appear as 32-bit two's complement: -1 gives "FFFFFFFF".
    ''' </summary>
    Public Shared Function IntToHex(ByVal val As Integer) As String
        Dim cStrHex As String = Convert.ToString(val, 16)
        cStrHex = cStrHex.ToUpper()
        Return cStrHex.PadLeft(8, "0"c)
    End Function
    ''' <summary>
    ''' Walks BitConverter's bytes from the highest index, so on a little-endian machine the most
    ''' significant byte comes first and there are always eight digits: 1 gives "00000001".
    ''' </summary>
    Public Shared Function UIntToHex(ByVal val As UInteger) As String
        Dim bytValueArr As Byte()
        Dim cStrData As String = ""
        bytValueArr = BitConverter.GetBytes(val)
        For i As Integer = bytValueArr.GetUpperBound(0) To 0 Step -1
            cStrData &= Hex(bytValueArr(i)).PadLeft(2, "0"c)
        Next
        Return cStrData
    End Function
    ''' <summary>
    ''' Four digits, such as &amp;HA as "000A"; DateTimeToStr uses this for its two-byte fields.
    ''' </summary>
    Public Shared Function UShortToHex(ByVal val As UShort) As String
        Dim cStrHex As String = Convert.ToString(val, 16)
        cStrHex = cStrHex.ToUpper()
        Return cStrHex.PadLeft(4, "0"c)
    End Function
    ''' <summary>
    ''' Each hex pair becomes one character code from 0 to 255, and reading stops at the first "00":
    ''' "414200FF" gives "AB".
    ''' </summary>
    Public Shared Function HexToStr(ByVal strIn As String) As String
        Dim cIntIndexStr As Integer
        Dim cIntLenStr As Integer
        Dim cUshtChar As UInt16
        Dim cStrData As String = ""
        cIntLenStr = strIn.Length
        For cIntIndexStr = 0 To cIntLenStr - 1 Step 2
            cUshtChar = Convert.ToUInt16(strIn.Substring(cIntIndexStr, 2), 16)
            If cUshtChar = 0 Then Exit For
            cStrData &= Char.ConvertFromUtf32(cUshtChar)
        Next
        Return cStrData
    End Function
    ''' <summary>
    ''' Like HexToStr over a byte range, but characters come from Chr, so codes above &amp;H7F
    ''' follow the ANSI code page. It stops at the zero padding StrToHex adds.
    ''' </summary>
    Public Shared Function HexSubStr(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As String
        Dim cIntIndexStr As Integer
        Dim cIntLenStr As Integer
        Dim cUintChar As UInt32

        HexSubStr = ""

        strIn = strIn.Substring(start * 2, length * 2)
        cIntLenStr = strIn.Length
        For cIntIndexStr = 0 To cIntLenStr - 1 Step 2
            cUintChar = Val("&H" & strIn.Substring(cIntIndexStr, 2))
            If cUintChar = 0 Then Exit For
            HexSubStr &= Chr(cUintChar)
        Next
    End Function
    ''' <summary>
    ''' Cuts the byte range and reads it as a big-endian IEEE single through HexToSng.
    ''' </summary>
    Public Shared Function HexSubSng(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer) As Single
        Return HexToSng(Split(hexValue, Start, Length))
    End Function
    ''' <summary>
    ''' Length should be 3, for hour, minute and second, since the byte array holds only three:
    ''' "0E0709" gives 14:07:09.
    ''' </summary>
    Public Shared Function HexSubTimeSpanHMS(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer) As TimeSpan
        Dim strData As String = hexValue.Substring(Start * 2, Length * 2)
        Dim arrByteTmp(2) As Byte
        Dim cSngStrIndex As Integer = 0
        Dim cSngBytIndex As Integer = 0
        For cSngStrIndex = 0 To strData.Length - 1 Step 2
            arrByteTmp(cSngBytIndex) = Byte.Parse(strData(cSngStrIndex) & strData(cSngStrIndex + 1), Globalization.NumberStyles.HexNumber)
            cSngBytIndex += 1
        Next
        Return New TimeSpan(arrByteTmp(0), arrByteTmp(1), arrByteTmp(2))
    End Function
    ''' <summary>
    ''' Adds the parsed time to minDate, placing it on that day.
    ''' </summary>
    Public Shared Function HexSubTimeSpanHMSToDate(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer, ByVal minDate As Date) As Date
        Return minDate + HexSubTimeSpanHMS(hexValue, Start, Length)
    End Function
    ''' <summary>
    ''' Length should be 2, for hour and minute.
    ''' </summary>
    Public Shared Function HexSubTimeSpanHM(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer) As TimeSpan
        Dim strData As String = hexValue.Substring(Start * 2, Length * 2)
        Dim arrByteTmp(1) As Byte
        Dim cSngStrIndex As Integer = 0
        Dim cSngBytIndex As Integer = 0
        For cSngStrIndex = 0 To strData.Length - 1 Step 2
            arrByteTmp(cSngBytIndex) = Byte.Parse(strData(cSngStrIndex) & strData(cSngStrIndex + 1), Globalization.NumberStyles.HexNumber)
            cSngBytIndex += 1
        Next
        Return New TimeSpan(arrByteTmp(0), arrByteTmp(1), 0)
    End Function
    Public Shared Function HexSubTimeSpanHMToDate(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer, ByVal minDate As Date) As Date
        Return minDate + HexSubTimeSpanHM(hexValue, Start, Length)
    End Function
    ''' <summary>
    ''' Reads the 11-byte layout DateTimeToStr writes, so Length must be 11. The day-of-week byte
    ''' and the day-of-year word are ignored, and the big-endian month and year words are reversed
    ''' so BitConverter.ToUInt16 reads them on a little-endian machine. "09070E05020041000307E8"
    ''' gives 2024-03-05 14:07:09.
    ''' </summary>
    Public Shared Function HexSubDate(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer) As Date
        Dim strData As String = hexValue.Substring(Start * 2, Length * 2)
        Dim arrByteTmp(10) As Byte
        Dim cSngStrIndex As Integer = 0
        Dim cSngBytIndex As Integer = 0
        For cSngStrIndex = 0 To strData.Length - 1 Step 2
            arrByteTmp(cSngBytIndex) = Byte.Parse(strData(cSngStrIndex) & strData(cSngStrIndex + 1), Globalization.NumberStyles.HexNumber)
            cSngBytIndex += 1
        Next
        Array.Reverse(arrByteTmp, 7, 2)
        Array.Reverse(arrByteTmp, 9, 2)
        Return New Date(BitConverter.ToUInt16(arrByteTmp, 9), BitConverter.ToUInt16(arrByteTmp, 7), arrByteTmp(3), arrByteTmp(2), arrByteTmp(1), arrByteTmp(0))
    End Function
    ''' <summary>
    ''' The bytes are day, month and year minus 2000, in that order: "050318" gives 2024-03-05.
    ''' </summary>
    Public Shared Function HexSubDateYMD(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer) As Date
        Dim strData As String = hexValue.Substring(Start * 2, Length * 2)
        Dim arrByteTmp(2) As Byte
        Dim cSngStrIndex As Integer = 0
        Dim cSngBytIndex As Integer = 0
        For cSngStrIndex = 0 To strData.Length - 1 Step 2
            arrByteTmp(cSngBytIndex) = Byte.Parse(strData(cSngStrIndex) & strData(cSngStrIndex + 1), Globalization.NumberStyles.HexNumber)
            cSngBytIndex += 1
        Next
        Return New Date(arrByteTmp(2) + 2000, arrByteTmp(1), arrByteTmp(0))
    End Function
    ''' <summary>
    ''' Splits on "/" and space and reads day, month and year, ignoring anything after a space:
    ''' "05/03/2024 10:30" gives 2024-03-05.
    ''' </summary>
    Public Shared Function StrDateToDate(ByVal strShortDate As String) As Date
        Dim strTemp() As String = strShortDate.Split("/"c, " "c)
        Return New Date(Integer.Parse(strTemp(2)), Integer.Parse(strTemp(1)), Integer.Parse(strTemp(0)))
    End Function
    ''' <summary>
    ''' Adds prefixYear to a short year: "05/03/24" with 2000 gives 2024-03-05.
    ''' </summary>
    Public Shared Function StrDateToDate(ByVal strShortDate As String, ByVal prefixYear As Integer) As Date
        Dim strTemp() As String = strShortDate.Split("/"c, " "c)
        Return New Date(prefixYear + Integer.Parse(strTemp(2)), Integer.Parse(strTemp(1)), Integer.Parse(strTemp(0)))
    End Function

    ''' <summary>
    ''' Keeps only the parsed hour, minute and second and puts them on MinDate's day; the parsed
    ''' date and fractions of a second are dropped.
    ''' </summary>
    Public Shared Function StrTimeToDate(ByVal strShortDate As String, ByVal Provider As IFormatProvider, ByVal MinDate As Date) As Date
        Dim DateTemp As Date = Date.Parse(strShortDate, Provider)
        Dim TimeSpanTemp As TimeSpan = New TimeSpan(DateTemp.Hour, DateTemp.Minute, DateTemp.Second)
        Return MinDate + TimeSpanTemp
    End Function
    Public Shared Function StrSngToHex(ByVal strSng As String) As String
        ' Convert.ToSingle parses with the current culture, so the decimal separator follows the
        ' machine's settings.
        Dim cSngData As Single = Convert.ToSingle(strSng)
        Return SngToHex(cSngData)
    End Function
    ''' <summary>
    ''' Writes the IEEE bits with the most significant byte first on a little-endian machine: 10.0
    ''' gives "41200000", the inverse of HexToSng.
    ''' </summary>
    Public Shared Function SngToHex(ByVal SngValue As Single) As String
        Dim bytValueArr As Byte()
        Dim cStrData As String = ""
        bytValueArr = BitConverter.GetBytes(SngValue)
        For i As Integer = bytValueArr.GetUpperBound(0) To 0 Step -1
            cStrData &= Hex(bytValueArr(i)).PadLeft(2, "0"c)
        Next
        Return cStrData
    End Function
    ''' <summary>
    ''' Builds a fixed-width field of at most numOfStr characters, each as two hex digits of its Asc
    ''' code, right-padded with "0" to numOfStr * 2: "AB" with 4 gives "41420000". HexSubStr and
    ''' HexToStr stop at the padding.
    ''' </summary>
    Friend Shared Function StrToHex(ByVal strIn As String, ByVal numOfStr As Integer) As String
        Dim cIntIndexStr, cIntLenStr As Integer
        StrToHex = ""
        cIntLenStr = strIn.Length
        If cIntLenStr > numOfStr Then cIntLenStr = numOfStr
        For cIntIndexStr = 0 To cIntLenStr - 1
            StrToHex &= BytToHex(CByte(Asc(strIn.Substring(cIntIndexStr, 1))))
        Next
        StrToHex = StrToHex.PadRight(numOfStr * 2, CType("0", Char))
    End Function
    ''' <summary>
    ''' Byte-range substring for HexSubSng; inside this class it is found before VB's own Split.
    ''' </summary>
    Private Shared Function Split(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer) As String
        Return hexValue.Substring(Start * 2, Length * 2)
    End Function
    ''' <summary>
    ''' Reads up to eight hex digits with the first byte most significant; fewer digits leave
    ''' trailing zero bytes, so "4120" gives 10.0. Any parse or index error is rethrown as
    ''' FormatException carrying the original.
    ''' </summary>
    Public Shared Function HexToSng(ByVal hexValue As String) As Single
        Try
            'Take the hex string and turn it into a bytes array
            Dim bytes(3) As Byte 'Single size = 4 bytes
            Dim j As Integer = 0
            Dim cnt As Integer = 0
            For j = 0 To hexValue.Length - 1 Step 2
                bytes(cnt) = Byte.Parse(hexValue(j) & hexValue(j + 1), Globalization.NumberStyles.HexNumber)
                cnt += 1
            Next

            'Then reverse its order
            System.Array.Reverse(bytes)

            'Convert the bytes to a Single and store it in a Single variable
            Return BitConverter.ToSingle(bytes, 0)
        Catch ex As Exception
            Throw New FormatException( _
                "The supplied hex value is either empty or in an incorrect format. Use the following format: 00000000", ex)
        End Try
    End Function
    ''' <summary>
    ''' Replaces each character from arrChrEnCode with "%" and its two-digit hex code: "a b=1" gives
    ''' "a%20b%3D1".
    ''' </summary>
    Public Shared Function EnCodeStr(ByVal strIn As String) As String
        Dim cSngIndex As Integer = 0
        cSngIndex = strIn.IndexOfAny(arrChrEnCode, cSngIndex)
        If cSngIndex <> -1 Then ReplaceEnCode(strIn, cSngIndex)
        Do While cSngIndex <> -1
            ' Resumes three places after the escape's start, just past the inserted "%XX", so the
            ' new "%" is not encoded again.
            cSngIndex = strIn.IndexOfAny(arrChrEnCode, cSngIndex + 3)
            If cSngIndex <> -1 Then ReplaceEnCode(strIn, cSngIndex)
        Loop
        Return strIn
    End Function
    ''' <summary>
    ''' ByRef passes the changed string back to the caller; one character becomes three.
    ''' </summary>
    Private Shared Sub ReplaceEnCode(ByRef strIn As String, ByVal index As Integer)
        Dim chrEnCode As Char = strIn.Chars(index)
        Dim cStrHexASCII As String = ""
        cStrHexASCII = "%" & Hex(Asc(chrEnCode)).PadLeft(2, "0"c)
        strIn = strIn.Remove(index, 1)
        strIn = strIn.Insert(index, cStrHexASCII)
    End Sub
    ''' <summary>
    ''' Starts at the first "%" and replaces each "%XX" with its character: "a%20b%3D1" gives "a
    ''' b=1".
    ''' </summary>
    Public Shared Function DeCodeStr(ByVal strIn As String) As String
        Dim cSngIndex As Integer = 0
        cSngIndex = strIn.IndexOf("%"c)
        If cSngIndex <> -1 Then ReplaceDeCode(strIn, cSngIndex)
        Do While cSngIndex <> -1
            ' The search resumes right after the character just produced, so a "%" decoded from
            ' "%25" is not taken as a new escape.
            cSngIndex = strIn.IndexOfAny(arrChrEnCode, cSngIndex + 1)
            If cSngIndex <> -1 Then ReplaceDeCode(strIn, cSngIndex)
        Loop
        Return strIn
    End Function
    ''' <summary>
    ''' Needs two hex digits after index: Integer.Parse throws FormatException otherwise, and
    ''' Substring throws when fewer than two characters remain. Three characters are replaced by
    ''' one.
    ''' </summary>
    Private Shared Sub ReplaceDeCode(ByRef strIn As String, ByVal index As Integer)
        Dim bytInt As Integer
        Dim chrEnCode As Char = vbNullChar
        bytInt = Integer.Parse(strIn.Substring(index + 1, 2), Globalization.NumberStyles.HexNumber)
        chrEnCode = Chr(bytInt)
        strIn = strIn.Remove(index, 3)
        strIn = strIn.Insert(index, chrEnCode)
    End Sub
#End Region

    ''' <summary>
    ''' Big-endian UTF-16 with the byte-order-mark flag set, used by EncodeUnicode and
    ''' DecodeUnicode; shared initialization runs before any method uses it, even though it is
    ''' declared last.
    ''' </summary>
    Private Shared uni As Text.UnicodeEncoding = New Text.UnicodeEncoding(True, True)

End Class
