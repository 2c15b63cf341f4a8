Namespace GALRARIX.Registration
Module RegLuhn
    ' This module defines luhn module services.
    '
    ' Provides two functions:
    '
    ' "LuhnAddCheckDigit" Returns the input value with an hexadecimal Luhn check digit appended.
    ' "LuhnCheckValue" Returns true if the input value has a valid Luhn check digit appended.
    '
    ' Both functions expect that the input value is a string of hexadecimal digits with values 0x0 .. 0xf.
    '
    ' http://www.devx.com/vb2themax/Tip/19160
    ' http://en.wikipedia.org/wiki/Luhn_algorithm

    ' This function adds the LUHN check Digit to any array of characters.
    Public Function LuhnAddCheckDigit(ByRef InVal As String) As String

        Dim I As Long
        Dim Digit As String
        Dim MulDigit As Long
        Dim CarryOver As Long
        Dim TotalDigits As Long
        Dim Multiply As Long
        Dim CheckDigit As Long

        TotalDigits = 0
        ' Weight starts at 2 because the rightmost input digit will sit left of the appended check
        ' digit, which takes weight 1.
        Multiply = 2

        For I = Len(InVal) To 1 Step -1
            Digit = Mid(InVal, CInt(I), 1)
            MulDigit = HexStringValue(Digit)
            MulDigit = MulDigit * Multiply

            ' Following works for Multiply = 1 or 2:
            CarryOver = (MulDigit \ 16) + (MulDigit Mod 16)
            ' Example: F doubled is 30 = 0x1E, contributing 1 + 14 = 15.
            TotalDigits += CarryOver
            ' bump up mult factor.
            Multiply = 3 - Multiply
        Next I
        ' What have we gotten:
        CheckDigit = TotalDigits Mod 16

        '
        ' The check sum is:
        ' We need to produce hex(CD) such that
        ' hex(CD + TD) \% 16  = 0  (result = 0) 
        '  CD = 16-result
        '
        CheckDigit = 16 - CheckDigit           ' Complementary:
        ' Example: a total divisible by 16 gives 16 - 0 = 16, which becomes 0.
        CheckDigit = CheckDigit Mod 16         ' ... and force it to one hex digit.

        ' Hex yields one uppercase digit, 0 to F.
        LuhnAddCheckDigit = InVal & Hex(CheckDigit)
    End Function

    ' This function checks for the existing LUHN check Digit 
    Public Function LuhnCheckValue(ByRef InVal As String) As Boolean
        Dim I As Long
        Dim Digit As String
        Dim MulDigit As Long
        Dim CarryOver As Long
        Dim TotalDigits As Long
        Dim Multiply As Long

        TotalDigits = 0
        ' Weight starts at 1 here since the rightmost character is the check digit itself. An
        ' empty string sums to 0 and passes.
        Multiply = 1

        ' Accumulate as before.
        For I = Len(InVal) To 1 Step -1
            Digit = Mid(InVal, CInt(I), 1)
            MulDigit = HexStringValue(Digit)
            MulDigit = MulDigit * Multiply
            ' Following works for Multiply = 1 or 2:
            CarryOver = (MulDigit \ 16) + (MulDigit Mod 16)
            TotalDigits += CarryOver
            ' bump up mult factor.
            Multiply = 3 - Multiply
        Next I
        ' If the sum is 16x, then return True.
        LuhnCheckValue = (TotalDigits Mod 16) = 0
    End Function

    Public Function HexStringValue(ByRef HexString As String) As Long
        Dim Result As Long
        ' On parse failure Result is 0, so any non-hex character counts as digit 0 and is not
        ' rejected.
        Long.TryParse(HexString, System.Globalization.NumberStyles.HexNumber, Nothing, Result)
        Return Result
    End Function

End Module
End Namespace
