' Declares the solnolor32.dll entry points that the Dongle wrappers call. Each function returns a
' Long status, which the callers compare against 0 for success.
Option Strict On
Option Explicit On
Option Infer Off

Namespace Solnolor.Net
    Namespace Apis

Friend Module SolnolorAppApis

    ''' <summary>
    ''' Adds two vendor codes to the pair of values that the user logon takes.
    ''' </summary>
    Public Declare Function SolnoLor_Vender_Logon Lib "solnolor32.dll" (ByVal handle As Long, ByVal p1 As Long, ByVal p2 As Long, ByVal p3VendorCode As Long, ByVal p4VendorCode As Long) As Long

    Public Declare Function SolnoLor_Read_SoftID Lib "solnolor32.dll" (ByVal handle As Long, ByRef psoftID As Long) As Long
    Public Declare Function SolnoLor_Write_SoftID Lib "solnolor32.dll" (ByVal Handle As Long, ByVal New_SoftID As Long) As Long
    Public Declare Function SolnoLor_Read_Memory Lib "solnolor32.dll" (ByVal handle As Long, ByVal Addr As Long, ByVal bytelen As Long, ByVal Buf() As Byte) As Long
    Public Declare Function SolnoLor_Write_Memory Lib "solnolor32.dll" (ByVal handle As Long, ByVal addr As Long, ByVal bytelen As Long, ByVal Buf() As Byte) As Long

    Public Declare Function SolnoLor_Generate_New_Password Lib "solnolor32.dll" (ByVal handle As Long, ByVal seed As Long, ByRef p1 As UShort, ByRef p2 As UShort, ByRef p3 As UShort, ByRef p4 As UShort) As Long

    ''' <summary>
    ''' Writes into caller-supplied arrays and sets the found count, all ByRef.
    ''' </summary>
    Public Declare Function SolnoLor_Find Lib "solnolor32.dll" (ByRef SolnoLorList() As Long, ByRef HardID() As Long, ByRef NumberFound As Long) As Long

    Public Declare Function SolnoLor_User_Logon Lib "solnolor32.dll" (ByVal Handle As Long, ByVal p1 As UShort, ByVal p2 As UShort) As Long

    ''' <summary>
    ''' Unlike the other entry points, which take the handle ByVal, this one takes it ByRef.
    ''' </summary>
    Public Declare Function SolnoLor_Logoff Lib "solnolor32.dll" (ByRef SolnoLorHandle As Long) As Long

End Module
    End Namespace
End Namespace
