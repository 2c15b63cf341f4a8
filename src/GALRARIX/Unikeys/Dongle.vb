' Wraps the native dongle calls. FindKeys enumerates attached dongles into Dongle objects, and
' LogonKeys logs on to each of them, returning those that accept. Each Dongle keeps its native
' handle and hardware ID, plus a flag set only by a successful Logon and cleared only by a
' successful LogOff. Its methods pass the handle to the native functions and return their status
' codes, with 0 meaning success.
Option Explicit On
Option Infer Off

Imports System.Runtime.InteropServices
Imports Solnolor
Imports GALRARIX.Unikeys
Namespace GALRARIX.Unikeys
Module Dongles

    ''' <summary>
    ''' Status codes returned by the native functions. The wrappers compare results against SUCCESS
    ''' or 0.
    ''' </summary>
    Friend Const SUCCESS As Integer = 0
    Friend Const ERROR_NO_SOLNOLOR As Integer = 3
    Friend Const ERROR_INVALID_PASSWORD As Integer = 4
    Friend Const ERROR_INVALID_PASSWORD_OR_ID As Integer = 5
    Friend Const ERROR_SET_ID As Integer = 6
    Friend Const ERROR_INVALID_ADDR_OR_SIZE As Integer = 7
    Friend Const ERROR_UNKNOWN_COMMAND As Integer = 8
    Friend Const ERROR_NOTBELEVEL3 As Integer = 9
    Friend Const ERROR_READ As Integer = 10
    Friend Const ERROR_WRITE As Integer = 11
    Friend Const ERROR_RANDOM As Integer = 12
    Friend Const ERROR_SEED As Integer = 13
    Friend Const ERROR_CALCULATE As Integer = 14
    Friend Const ERROR_NO_OPEN As Integer = 15
    Friend Const ERROR_OPEN_OVERFLOW As Integer = 16
    Friend Const ERROR_NOMORE As Integer = 17
    Friend Const ERROR_NEED_FIND As Integer = 18
    Friend Const ERROR_MODULE_DECRASE As Integer = 19
    Friend Const ERROR_AR_BAD_COMMAND As Integer = 20
    Friend Const ERROR_AR_UNKNOWN_OPCODE As Integer = 21
    Friend Const ERROR_AR_WRON_GBEGIN As Integer = 22
    Friend Const ERROR_AR_WRONG_END As Integer = 23
    Friend Const ERROR_AR_VALUE_OVERFLOW As Integer = 24
    Friend Const ERROR_TOO_MUCH_THREAD As Integer = 25
    Friend Const ERROR_INVALID_KEY As Integer = 26
    Friend Const ERROR_VERIFY_ADV_PASSWORD As Integer = 27
    Friend Const ERROR_INVALID_KEY_STORE As Integer = 28
    Friend Const EER_GENERATE_NEW_PASSWORD As Integer = 29
    Friend Const ERROR_READ_UPDATETAG As Integer = 30
    Friend Const ERROR_WRITE_UPDATETAG As Integer = 31

    '
    'The following error codes do not come from Solnolor dll but
    'are available for customer use in their programs.
    Friend Const ERROR_RECEIVE_NULL As Integer = &H100
    ''' <summary>
    ''' Codes above the native range, so they cannot clash with the values listed above.
    ''' </summary>
    Friend Const ERROR_UNKNOWN_SYSTEM As Integer = &H102
    Friend Const ERROR_UNKNOWN As Integer = &HFFFF


    Function FindKeys() As Dongle()
        ' A VB upper bound of 32 gives 33 elements, indices 0 to 32, for the native call to fill.
        Dim PortNumberList(32) As Long
        Dim HardwareIDList(32) As Long
        Dim NumFound As Long

        ' Fills both lists in parallel and sets NumFound. Entry n of each list describes the same
        ' dongle.
        Dim iRet As Long = Net.Apis.SolnoLor_Find(PortNumberList, HardwareIDList, NumFound)
        If iRet = SUCCESS Then
            ' The upper bound is NumFound - 1, so a count of 3 gives indices 0 to 2, and a count
            ' of 0 gives an empty array.
            Dim oDongles(NumFound - 1) As Dongle
            Dim n As Long
            For n = 0 To NumFound - 1
                ' The port number becomes the handle. CInt throws OverflowException if the value
                ' exceeds the Integer range.
                oDongles(n) = New Dongle( _
                    Handle:=CInt(PortNumberList(n)), _
                    HardwareID:=HardwareIDList(n))
            Next
            FindKeys = oDongles
        Else
            ' Failure yields an empty array rather than Nothing, so callers can loop over it
            ' without a null check.
            Dim oDongles(-1) As Dongle
            FindKeys = oDongles
        End If
    End Function

    ''' <summary>
    ''' Passing 0 for both p3 and p4 makes Dongle.Logon use a user logon; otherwise it uses a vendor
    ''' logon.
    ''' </summary>
    Function LogonKeys(ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As Integer, ByVal p4 As Integer) As Dongle()
        Dim oFoundUnikeys() As Dongle = FindKeys()

        Dim aDoingles(-1) As Dongle

        ' Dongles that reject the logon are simply left out of the result, and no LogOff is
        ' attempted for them.
        For Each oD As Dongle In oFoundUnikeys
            Dim iLogOnRet As Integer = oD.Logon(p1, p2, p3, p4)
            If iLogOnRet = 0 Then
                '' Success
                ReDim Preserve aDoingles(aDoingles.GetUpperBound(0) + 1)
                aDoingles(aDoingles.GetUpperBound(0)) = oD
            End If
        Next

        Return aDoingles
        End Function
End Module

Friend Class Dongle

    Private mHandle As Integer
    Private mHardwareID As Long
    Private mLoggedOn As Boolean

    Friend Sub New(ByVal Handle As Integer, ByVal HardwareID As Long)
        mHandle = Handle
        mHardwareID = HardwareID
        mLoggedOn = False
    End Sub

    Public ReadOnly Property Handle() As Integer
        Get
            Handle = mHandle
        End Get
    End Property

    Public ReadOnly Property HardwareID() As Long
        Get
            HardwareID = mHardwareID
        End Get
    End Property

    ''' <summary>
    ''' Each get and set goes to the device through the handle; nothing is cached in the object.
    ''' </summary>
    Public Property SoftwareID() As Long
        Get
            Dim SoftID As Long
            Dim iRet As Integer = CInt(Net.Apis.SolnoLor_Read_SoftID(mHandle, SoftID))
            SoftwareID = SoftID
        End Get
        Set(ByVal Value As Long)
            Dim iRet As Integer = CInt(Net.Apis.SolnoLor_Write_SoftID(mHandle, Value))
        End Set
    End Property

    Public ReadOnly Property LoggedOn() As Boolean
        Get
            LoggedOn = mLoggedOn
        End Get
    End Property

    Public Function Logon(ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As Integer, ByVal p4 As Integer) As Integer
        Dim LogonStatus As Integer

        ' CType to UShort throws OverflowException for values outside 0 to 65535, before any
        ' native call is made.
        If p3 = 0 And p4 = 0 Then
            LogonStatus = CInt(Net.Apis.SolnoLor_User_Logon(mHandle, CType(p1, UShort), CType(p2, UShort)))
        Else
            LogonStatus = CInt(Net.Apis.SolnoLor_Vender_Logon(mHandle, CType(p1, UShort), CType(p2, UShort), CType(p3, UShort), CType(p4, UShort)))
        End If

        ' Only status 0 sets the flag. A failed logon leaves the previous state unchanged.
        If LogonStatus = 0 Then
            mLoggedOn = True
        End If
        Logon = LogonStatus
    End Function

    Public Function LogOff() As Integer
        Dim Status As Integer

        ' When not logged on, LogOff returns SUCCESS without calling the native function.
        If mLoggedOn = True Then
            Status = CInt(Net.Apis.SolnoLor_Logoff(mHandle))
            If Status = GALRARIX.Unikeys.SUCCESS Then
                mLoggedOn = False
            End If
            LogOff = Status
        Else
            LogOff = SUCCESS
        End If
    End Function

    Public Function ReadMemory(ByVal StartAddressInd As Long, ByVal ByteLen As Long, ByRef Buffer() As Byte) As Integer
        ReadMemory = CInt(Net.Apis.SolnoLor_Read_Memory(mHandle, StartAddressInd, ByteLen, Buffer))
    End Function

    Public Function WriteMemory(ByVal StartAddressInd As Long, ByVal ByteLen As Long, ByRef Buffer() As Byte) As Integer
        WriteMemory = CInt(Net.Apis.SolnoLor_Write_Memory(mHandle, StartAddressInd, ByteLen, Buffer))
    End Function

    ''' <summary>
    ''' The inputs are converted to UShort and passed ByRef, so the native function can overwrite
    ''' all four values.
    ''' </summary>
    Public Function GenerateKeyPasswordsFromSeed(ByVal Seed As Long, ByRef p1 As Integer, ByRef p2 As Integer, ByRef p3 As Integer, ByRef p4 As Integer) As Integer
        Dim sp1 As UShort = CType(p1, UShort), sp2 As UShort = CType(p2, UShort), sp3 As UShort = CType(p3, UShort), sp4 As UShort = CType(p4, UShort)
        Dim ret As Long = Net.Apis.SolnoLor_Generate_New_Password(mHandle, Seed, sp1, sp2, sp3, sp4)
        ' Copies the possibly updated values back into the caller's Integer arguments.
        p4 = sp4 : p3 = sp3 : p2 = sp2 : p1 = sp1
        Return CInt(ret)
    End Function

End Class

End Namespace
