Option Explicit On
Option Strict On

''' <summary>
''' Sub-commands (block numbers) of module requests that the form sends outside the block table.
''' </summary>
Public Class clsModule
    Enum SubCom As Byte
        ' Record pointers: rear and front index.
        ReadMemInx = &H2C
        ' Not sent: DisplayData puts its own block byte in the frame.
        ReadMemAddr = &H1
        ' WriteAiCals - &H80 + n is the calibration block of AI n (17 to 20 for AI 1 to 4).
        WriteAiCals = &H8F
    End Enum
End Class
