Option Strict On
Option Explicit On

Imports System.Text
Imports GALRARIX.Unikeys

Namespace GALRARIX.Registration
Module RegEncrypt

    Private Function FormatWithDashes(ByRef TheString As String, ByVal DashCharCount As Long) As String
        Dim RetVal As String = ""
        Dim lngLen As Long
        Dim lngI As Long

        If DashCharCount < 1 Then Return TheString
        lngLen = Len(TheString)
        For lngI = 1 To lngLen Step DashCharCount
            If lngI > 1 Then RetVal = RetVal & "-"
            RetVal = RetVal + Mid(TheString, CInt(lngI), CInt(DashCharCount))
        Next

        Return RetVal

    End Function


    'Formats Serial into groups of 3 characters separated by dashes
    Public Function FormatSerialNumber(ByRef SerialNumber As String) As String
        Return FormatWithDashes(SerialNumber, 3)
    End Function

    Public Function FormatPassword(ByRef Password As String) As String
        Return FormatWithDashes(Password, 4)
    End Function

    Public Enum SerialSourceEnum
        Computer = &H10
        Solnolor = &H11
    End Enum

#Region "Solnolor"

    '************************************************************************************
    'Solnolor
    '************************************************************************************
    ''' <summary>Format a serial after a solnolor string has been found.</summary>
    Function SolnolorSerial(ByRef TheDongle As Dongle, ByVal ProgramCode As Long) As String
        Return SolnolorSerial(TheDongle.HardwareID, ProgramCode)
    End Function

    Function SolnolorSerial(ByVal DongleHardwareID As Long, ByVal ProgramCode As Long) As String
        Return BuildFullSerialFromBase(SerialSourceEnum.Solnolor, ProgramCode, DongleHardwareID)
    End Function


    Public Function GetPassBaseFromPassword(ByVal Password As String) As String
        Return Mid(Password, 1, 7)
    End Function

    Public Function GetPasswordExpirationDate(ByVal Password As String) As Date
        Dim PassBase As String
        Dim ExpCode As String
        PassBase = GetPassBaseFromPassword(Password)
        ExpCode = Mid(Password, Len(PassBase) + 1, 8)
        Return DecryptDate(ExpCode, PassBase)
    End Function


    ''' <summary>Find the passwords stored in the memory area of a solnolor, if it was not reused 
    ''' Format a serial after a solnolor string has been found.</summary>
    ''' <remarks>A password will be stored as ASCII text, there is a little more
    ''' checking than usual to make sure we don't have garbage just under or over the area used.</remarks>
    Function SolnolorPasswords(ByRef TheDongle As Dongle) As String()
        Dim RetPasswords(-1) As String
        Dim MemStr As String = ""
        Dim Buf(127) As Byte
        Dim ASCIIEnc As New ASCIIEncoding
        Dim pos As Long
        pos = 0
        Do
            TheDongle.ReadMemory(pos, 128, Buf)
            MemStr &= ASCIIEnc.GetString(Buf)
            If MemStr.Contains(vbNullChar & vbNullChar) Then Exit Do
            pos += 128
        Loop Until pos > 3968

        'cut the remainder of buf if it has a null char
        Dim findnull As Long
        findnull = InStr(MemStr, vbNullChar & vbNullChar)
        If findnull > 0 Then
            MemStr = Mid(MemStr, 1, CInt(findnull - 1))
        End If

        For Each Substr As String In MemStr.Split(ControlChars.NullChar)
            'toss empty strings 
            If Substr <> "" Then

                ReDim Preserve RetPasswords(RetPasswords.GetUpperBound(0) + 1) 'increase the size of array by 1
                RetPasswords(RetPasswords.GetUpperBound(0)) = Substr
            End If
        Next

        Return RetPasswords
    End Function


#End Region


    Public Enum CheckPasswordEnum
        Success = 1
        FailLuhn = 2
        FailPassBase = 3
        FailDateDecrypt = 4
    End Enum

    Function BuildFullSerialFromBase(ByVal SerialSource As SerialSourceEnum, ByVal ProgramCode As Long, ByVal SerialBase As Long) As String
        Dim RetVal As String 'this will have the serial as it is built
        Dim hexpart As String = ""

        'Add SerialSource and ProgramCode
        hexpart = Right(Hex(SerialSource), 2)
        RetVal = hexpart.PadLeft(2, "0"c)

        hexpart = Right(Hex(ProgramCode), 4)
        RetVal += hexpart.PadLeft(4, "0"c)

        'Add SerialBase (may be CompNum or Solnolor Hardware ID)
        hexpart = Right(Hex(SerialBase), 8)
        RetVal += hexpart.PadLeft(8, "0"c)

        'add check digit 
        RetVal = RegLuhn.LuhnAddCheckDigit(RetVal)

        Return RetVal
    End Function

    ''' <summary>This takes a serial number with pass base, expiration date and adds a checksum.
    ''' Parameters: Serial Number= 32 numbers, last is check digit</summary>
    Public Function EncryptSerial(ByRef SerialNumber As String, ByRef ExpirationDate As Date) As String
        Dim PassBase As String
        Dim ExpCode As String
        Dim RetVal As String

        'Get the encypted pass base and date code
        PassBase = EncryptSerialToPassBase(SerialNumber)
        ExpCode = EncryptDate(ExpirationDate, PassBase)

        RetVal = PassBase & ExpCode

        'add luhn  to serial
        RetVal = RegLuhn.LuhnAddCheckDigit(RetVal)

        Return RetVal

    End Function

    ''' <summary>Tests input password to see if it matches user serial and return true if it does and is not expired.</summary>
    ''' <remarks>Check for Password Base and Expiration Date </remarks>
    ''' <param name="SerialNumber">The main serial passed in with Luhn check digit Base Serial is 8 hex numbers grouped into 3 groups of dashes</param>
    ''' <param name="UserPassword">Parameters: Password= 15 numbers, last is check digit built from Name serial and expiration date.</param>
    ''' <param name="CurDate">The current date if different than today</param>
    Public Function CheckPasswordAndExpiration(ByRef SerialNumber As String, ByRef UserPassword As String, ByRef CurDate As Date) As Boolean
        Dim ReturnedExpirationDate As Date

        If CheckPassword(SerialNumber, UserPassword, ReturnedExpirationDate) <> CheckPasswordEnum.Success Then Return False
        If Not CheckExpirationDate(ReturnedExpirationDate, CurDate) Then Return False
        Return True

    End Function

    ''' <summary>Tests input password to see if it matches user serial and returns the exp date, if valid.</summary>
    ''' <example><code> 
    '''Dim MyExpirationDate as Date
    '''Dim MyCheckPassword As CheckPasswordEnum
    '''
    '''MyCheckPassword = CheckPassword(MySimulatedSerial, MySimulatedPWInput, MyExpirationDate)
    '''Select Case MyCheckPassword
    '''    Case CheckPasswordEnum.Success
    '''         'allow user to use program
    '''         Exit function()
    '''    Case CheckPasswordEnum.FailPassBase
    '''         'prompt user to check for the correct password, since this version base don current serial number.
    '''    Case CheckPasswordEnum.FailDateDecrypt
    '''         'prompt user to check for the correct password. Bad exp date encryption could mean they mis-typed serial
    '''         'but it could also be a form of piracy, such as brute force expiration date changing. 
    '''         'OR just try to stop expiration tool user from adding an arbitrary expiration Date.
    '''End Select
    ''' </code> 
    ''' </example>
    ''' <param name="SerialNumber">The main serial passed in with Luhn check digit.</param>
    ''' <param name="UserPassword">Made up from name serial and expiration date.</param>
    ''' <param name="RetExpirationDate">Converted ExpirationDate (if successful), otherwise the minimum date.</param>
    Public Function CheckPassword(ByRef SerialNumber As String, ByRef UserPassword As String, ByRef RetExpirationDate As Date) As CheckPasswordEnum
        Dim RealPassBase As String
        Dim RealPassBaseLen As Long
        Dim Return_PassBase As String
        Dim ExpCode As String
        Dim TmpExpirationDate As Date

        RetExpirationDate = Nothing

        'Test luhn on password
        If RegLuhn.LuhnCheckValue(UserPassword) = False Then
            Return CheckPasswordEnum.FailLuhn
        End If

        'Get the encypted pass base from unencrypted Serial
        RealPassBase = EncryptSerialToPassBase(SerialNumber)
        RealPassBaseLen = Len(RealPassBase)

        'get PassBase from UserPassword
        Return_PassBase = Mid(UserPassword, 1, CInt(RealPassBaseLen))
        If Return_PassBase <> RealPassBase Then
            Return CheckPasswordEnum.FailPassBase
        End If

        'Get the encypted date code and decrypt
        ExpCode = Mid(UserPassword, CInt(RealPassBaseLen + 1), 8)
        TmpExpirationDate = DecryptDate(ExpCode, RealPassBase)

        'test for invalid date
        If TmpExpirationDate = Date.MinValue Then
            Return CheckPasswordEnum.FailDateDecrypt
        Else
            'GOOD password and datecode, pass date back in Byref
            RetExpirationDate = TmpExpirationDate
            Return CheckPasswordEnum.Success
        End If

    End Function

    Public Function CheckExpirationDate(ByRef ExpirationDate As Date, ByRef CurDate As Date) As Boolean
        Return CurDate < ExpirationDate.AddDays(1)
    End Function


    ''' <summary>Takes Serial Minus Luhn Check Digit and turns it into a 7 hex digit password base.</summary>
    Public Function EncryptSerialToPassBase(ByRef SerialNumber As String) As String
        'declare variables
        Dim lngASum As Long         'Sum of the digits of the serial
        Dim lngaCount As Long       'Code for the current pass base digit
        Dim strBase As String       'Pass base (to be returned)
        Dim lngi As Long            'variable for which code equation we are currently on

        lngASum = 0
        strBase = ""

        Dim MaxLoop As Long = (Len(SerialNumber) - 1)
        'Sum all the digits

        For lngi = 1 To MaxLoop
            lngASum += HexStringValue(Mid(SerialNumber, CInt(lngi), 1))
        Next

        'Code equations
        For lngi = 1 To 7
            lngaCount = HexStringValue(Mid(SerialNumber, CInt((lngi - 1) Mod (MaxLoop) + 1), 1))
            lngaCount *= HexStringValue(Mid(SerialNumber, CInt((lngi + 3) Mod (MaxLoop) + 1), 1))
            lngaCount += HexStringValue(Mid(SerialNumber, CInt((lngi + 7) Mod (MaxLoop) + 1), 1))
            lngaCount += lngASum
            lngaCount = lngaCount Mod 16

            'Convert to hex value and place in string
            strBase &= Hex(lngaCount)
        Next

        Return strBase

    End Function

    ''' <summary>Encrypt the expiration date. Based on the 7 digit pass base</summary>
    ''' <example><code> Dim ExpCode as string = EncryptDate(CDate("01/21/1999"), "123456a")</code></example>
    ''' <param name="TheDate">Date to be encrypted.</param>
    ''' <param name="PassBase">7 hex letters.</param>
    Private Function EncryptDate(ByVal TheDate As Date, ByVal PassBase As String) As String
        Dim RetVal As String = "" 'the encrypted return string
        Dim dateString As String 'Holds the string of the date timer
        Dim passLength As Long  'Length of the password base
        Dim DateParam As Long 'value of the current digit in dateString
        Dim passParam As Long 'Varies with DateParam
        Dim passPosition As Long 'Position in the passBase
        Dim cParam As Long    'Holds the encrypted digit info
        Dim i As Long 'loop counter

        'Create the encryption variables
        passLength = Len(PassBase)

        'Pack the Date into dateString
        dateString = TheDate.Year.ToString.PadLeft(4, "0"c)
        dateString += (TheDate.Month.ToString.PadLeft(2, "0"c))
        dateString += (TheDate.Day.ToString.PadLeft(2, "0"c))

        'Decimal Encryption

        For i = 1 To 8
            DateParam = CLng(Val(Mid(dateString, CInt(i), 1)))
            passPosition = CLng(((i - 1) Mod passLength) + 1)
            passParam = HexStringValue(Mid(PassBase, CInt(passPosition), 1))

            cParam = DateParam + passParam
            cParam = cParam Mod 16
            RetVal &= Hex(cParam)   'crypto text
        Next  'ready to read next digit

        Return RetVal

    End Function

    'If the password decrypts to this date we assume wrong password, there is nothing actually here.
    Private Function DecryptDate(ByRef DateString As String, ByVal PassBase As String) As Date
        Dim RetVal As String = ""

        Dim DateParam As Long
        Dim PassParam As Long
        Dim DateDigit As Long
        Dim PassLen As Long
        Dim i As Long

        If Len(DateString) <> 8 Then Return Date.MinValue

        PassLen = Len(PassBase)

        For i = 1 To 8
            'get value DateParam and PassParam 
            DateParam = HexStringValue(Mid(DateString, CInt(i), 1))
            PassParam = HexStringValue(Mid(PassBase, CInt(((i - 1) Mod PassLen) + 1), 1))

            'Calculate the Date Digit
            DateDigit = (DateParam - PassParam + 16) Mod 16

            If DateDigit > 9 Then Return Date.MinValue

            'save the date digit
            RetVal &= DateDigit.ToString

        Next

        Dim Yr, Mo, Da As Integer
        Yr = CInt(Val(Mid(RetVal, 1, 4)))
        Mo = CInt(Val(Mid(RetVal, 5, 2)))
        Da = CInt(Val(Mid(RetVal, 7, 2)))

        'Don't use ex handler for just one chck
        On Error GoTo DayErr
        DecryptDate = New Date(Yr, Mo, Da)
        On Error GoTo 0

        Exit Function

DayErr:
        Return Date.MinValue

    End Function

End Module
End Namespace
