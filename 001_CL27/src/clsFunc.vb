Option Explicit On

Imports System.Globalization

''' <summary>
''' Shared conversions for the hex protocol text. Every start and length argument counts bytes, so
''' the character offset is twice the value.
''' </summary>
Public Class clsFunc

    '--------------------------------------------------------
    'Purpose:   Return Check Sum
    '
    'Inputs:    String
    '           Ex: 01150000000000000000000019BC2F0
    '           
    '
    'Outputs:   String
    '           Ex: 41
    '--------------------------------------------------------
    Public Shared Function CheckSum(ByVal strInput As String) As String
        Dim intTempVal As Integer
        Dim intTotalVal As Integer = 0
        Dim intCheckSumVal As Integer
        Dim strBinVal As String
        Dim intNumOfByte As Integer

        ' An odd-length string gets a leading "0", so the first nibble forms a byte on its own.
        ' Example: "ABC" becomes "0ABC".
        If (strInput.Length Mod 2) = 1 Then
            strInput = "0" & strInput
        End If

        intNumOfByte = CType(strInput.Length / 2, Integer)

        For i As Integer = 1 To intNumOfByte
            intTempVal = Convert.ToInt32(strInput.Substring((i - 1) * 2, 2), 16)
            intTotalVal = intTempVal + intTotalVal
        Next i

        ' Two's complement of the byte sum, keeping only the low 8 bits. Example: bytes 01 and 15
        ' sum to 22, and -22 ends in 11101010, giving EA. Appending EA makes the byte sum 256.
        intCheckSumVal = (Not (intTotalVal)) + 1
        ' A negative Int32 produces 32 binary digits. A sum of 0, as with empty or all-zero input,
        ' produces "0", which is padded to eight digits so the Substring below gives 00.
        strBinVal = Convert.ToString(intCheckSumVal, 2).PadLeft(8, "0"c)

        intCheckSumVal = Convert.ToByte(strBinVal.Substring(strBinVal.Length - 8), 2)

        ' Always two uppercase hex digits.
        CheckSum = Convert.ToString(Hex(intCheckSumVal)).PadLeft(2, "0"c)
    End Function

    ''' <summary>
    ''' True when the byte sum, checksum included, is 0 or a multiple of 256, detected by its hex
    ''' text ending in "00". Example: 01 15 EA sums to 0x100. The sum is held in an Object, so the
    ''' addition is late-bound.
    ''' </summary>
    Public Shared Function TestCheckSum(ByVal strInput As String) As Boolean
        Dim intTempVal As Integer
        Dim intTotalVal As Object = 0
        Dim strBinVal As String
        Dim intNumOfByte As Integer

        If (strInput.Length Mod 2) = 1 Then
            strInput = "0" & strInput
        End If

        intNumOfByte = CType(strInput.Length / 2, Integer)

        For i As Integer = 1 To intNumOfByte
            intTempVal = Convert.ToInt32(strInput.Substring((i - 1) * 2, 2), 16)
            intTotalVal = intTotalVal + intTempVal
        Next i

        If intTotalVal = 0 Then
            TestCheckSum = True
            Exit Function
        End If

        strBinVal = Convert.ToString(intTotalVal, 16)

        If strBinVal.EndsWith("00") Then
            TestCheckSum = True
            Exit Function
        End If

        TestCheckSum = False
    End Function
    '-----------------------------------------------------------------------------
    'Purpose:       Return a portion of hex value input.
    'Inputs:      
    '               strIn       = Hex value
    '               start       = Start position calculate by byte.
    '                             Ex: 0,1,2...
    '               length      = Length of value calculate by byte.
    'Output:        Longint
    '-----------------------------------------------------------------------------
    Public Shared Function HexSubInt(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As Integer

        ' Int32.Parse with HexNumber reads eight digits as two's complement, so "FFFFFFFF" returns
        ' -1. More than eight significant digits overflow.
        Dim hexstring As String = strIn.Substring(start * 2, length * 2)
        HexSubInt = Int32.Parse(hexstring, NumberStyles.HexNumber)
        Exit Function
        
    End Function
    '-----------------------------------------------------------------------------
    'Purpose:       Tach gia tri Single tu chuoi
    'Inputs:      
    '               hexValue    = Gia tri hex can tach
    '               Start       = start position calculate by byte. 0,1,2...
    '               length      = length of value calculate by byte1.
    'Output:        Single
    '-----------------------------------------------------------------------------
    Private Shared Function Split(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer) As String

        ' Converts byte offsets to character offsets.
        Return hexValue.Substring(Start * 2, Length * 2)

    End Function
    Public Shared Function HexSubSng(ByVal hexValue As String, ByVal Start As Integer, ByVal Length As Integer) As Single

        Return HexToSng(Split(hexValue, Start, Length))

    End Function

    ''' <summary>
    ''' Expects up to eight hex digits, most significant byte first. The bytes are reversed for
    ''' BitConverter on little-endian hosts. Example: "3F800000" gives 1.0. A shorter input fills
    ''' the high bytes, so "3F80" also gives 1.0. Empty input returns 0. An odd length or more than
    ''' eight digits throws the wrapped FormatException.
    ''' </summary>
    Public Shared Function HexToSng(ByVal hexValue As String) As Single
        Try
            Dim bytes(3) As Byte
            Dim currByte As Integer = 0

            For i As Integer = 0 To hexValue.Length - 1 Step 2
                bytes(currByte) = Byte.Parse(hexValue.Chars(i) & hexValue.Chars(i + 1), NumberStyles.HexNumber)
                currByte = currByte + 1
            Next i

            Array.Reverse(bytes)
            Return BitConverter.ToSingle(bytes, 0)

        Catch ex As Exception
            Throw New FormatException("The supplied hex value is either empty or in an incorrect format. " & _
                              "Use the following format: 00000000", ex)
        End Try
    End Function
    '-----------------------------------------------------------------------------
    'Purpose:       Tach gia tri String
    'Inputs:      
    '               strIn       = Hex value
    '               start       = start position calculate by byte. 0,1,2...
    '               length      = length of value calculate by byte1.
    'Output:        string
    '-----------------------------------------------------------------------------
    Public Shared Function HexSubStr(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As String

        ' Decodes one character per byte and stops at the first 00 byte. Example: "41420043" gives
        ' "AB".
        HexSubStr = ""
        strIn = strIn.Substring(start * 2, length * 2)

        Dim i, j As Integer
        Dim u As UInteger

        j = strIn.Length
        For i = 0 To j - 1 Step 2
            u = CUInt(Val("&H" & strIn.Substring(i, 2)))

            If u = 0UL Then
                Exit Function
            Else
                HexSubStr = HexSubStr & Chr(CInt(u))
            End If
        Next i
        Exit Function
    End Function

    '-----------------------------------------------------------------------------
    'Purpose:       Return a portion of hex value input.
    'Inputs:      
    '               strIn       = Hex value
    '               start       = Start position calculate by byte.
    '                             Ex: 0,1,2...
    '               length      = Length of value calculate by byte.
    'Output:        UInteger
    '-----------------------------------------------------------------------------
    Public Shared Function HexSubUInt(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As UInteger

        Dim hexstring As String = strIn.Substring(start * 2, length * 2)
        ' Parsed as UInt64 and then narrowed, so "FFFFFFFF" gives 4294967295, unlike HexSubInt.
        ' Values above the UInt32 range throw OverflowException.
        HexSubUInt = CType(UInt64.Parse(hexstring, NumberStyles.HexNumber), UInteger)
        Exit Function

    End Function

    ''' <summary>
    ''' Example: 10 gives "0A".
    ''' </summary>
    Public Shared Function bytToHex(ByVal bytVal As Byte) As String
        'Convert from byte to hex
        bytToHex = Convert.ToString(bytVal, 16)
        'Convert to uppercase
        bytToHex = bytToHex.ToUpper
        'Pad zeros in the string
        bytToHex = bytToHex.PadLeft(2, "0"c)

        Exit Function
    End Function
    ''' <summary>
    ''' Always at least four uppercase digits. Example: 10 gives "000A".
    ''' </summary>
    Public Shared Function UShotToHex(ByVal ushotVal As UInt16) As String
        'Convert from UInt16 to Hex
        UShotToHex = Convert.ToString(ushotVal, 16)
        'Convert to uppercase
        UShotToHex = UShotToHex.ToUpper
        'Pad zeros in the string
        UShotToHex = UShotToHex.PadLeft(4, "0"c)

        Exit Function
    End Function

    '-----------------------------------------------------------------------------
    'Purpose:       chuyen gia tri sang dinh dang hex
    'Inputs:        Single
    'Output:        String
    '-----------------------------------------------------------------------------
    Public Shared Function SngToHex(ByVal SngValue As Single) As String
        ' Inverse of HexToSng on little-endian hosts: the bytes are emitted highest first.
        ' Example: 1.0 gives "3F800000".
        Dim bytSngDef() As Byte
        SngToHex = ""

        bytSngDef = BitConverter.GetBytes(SngValue)

        For i As Integer = bytSngDef.GetUpperBound(0) To 0 Step -1

            SngToHex = SngToHex & Hex(bytSngDef(i)).PadLeft(2, "0"c)

        Next

        Return SngToHex
    End Function

    '-----------------------------------------------------------------------------
    'Purpose:       chuyen gia tri sang dinh dang hex
    'Inputs:        String
    'Output:        String
    '-----------------------------------------------------------------------------
    Public Shared Function StrToHex(ByVal strIn As String, ByVal numOfStr As Integer) As String
        Dim idx As Integer
        Dim j As Integer
        StrToHex = ""
        j = strIn.Length
        If j > numOfStr Then
            j = numOfStr
        End If
        For idx = 0 To j - 1 Step 1
            StrToHex = StrToHex & IntToHex(Asc(strIn.Substring(idx, 1)), 2)
        Next idx
        StrToHex = StrToHex.PadRight(numOfStr * 2, "0"c)
    End Function

    '-----------------------------------------------------------------------------
    'Purpose:       chuyen gia tri sang dinh dang hex
    'Inputs:        Int32
    'Output:        String
    '-----------------------------------------------------------------------------
    Public Shared Function IntToHex(ByVal val As Int32, ByVal numOfHex As Integer) As String

        'Convert from byte to hex
        IntToHex = Convert.ToString(val, 16)
        'Convert to uppercase
        IntToHex = IntToHex.ToUpper

        IntToHex = IntToHex.PadLeft(numOfHex, "0"c)

        Exit Function
    End Function

    '-----------------------------------------------------------------------------
    'Purpose:       chuyen gia tri sang dinh dang hex
    'Inputs:        UInt32
    'Output:        String
    '-----------------------------------------------------------------------------
    Public Shared Function UIntToHex(ByVal val As UInt32, ByVal numOfHex As Integer) As String

        'Convert from byte to hex
        UIntToHex = Convert.ToString(val, 16)
        'Convert to uppercase
        UIntToHex = UIntToHex.ToUpper

        UIntToHex = UIntToHex.PadLeft(numOfHex, "0"c)

        Exit Function
    End Function

    '-----------------------------------------------------------------------------
    'Purpose:       Return a portion of hex value input.
    'Inputs:      
    '               strIn       = Hex value
    '               start       = Start position calculate by byte.
    '                             Ex: 0,1,2...
    '               length      = Length of value calculate by byte.
    'Output:        Short
    '-----------------------------------------------------------------------------
    Public Shared Function HexSubShort(ByVal strIn As String, ByVal start As Integer, ByVal length As Integer) As Short

        ' Four digits are read as two's complement, so "FFFF" returns -1.
        Dim hexstring As String = strIn.Substring(start * 2, length * 2)
        HexSubShort = Short.Parse(hexstring, NumberStyles.HexNumber)
        Exit Function

    End Function

End Class
