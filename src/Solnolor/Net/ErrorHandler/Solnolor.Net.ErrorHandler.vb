' Declares two error enumerations. ChipErrorCode holds fixed status values. ErrorCode numbers its
' failures implicitly, grouped by blank lines under the layer named in each prefix: HID access,
' protocol steps, chip replies and application. Because ErrorCode depends on declaration order,
' its numbers are positional and shift whenever a member is added or moved.
Namespace Solnolor.Net.ErrorHandler

''' <summary>
''' ERRORINFOLINK and ERRORINFO are both 0, so a zero status maps to two names; the other values are
''' distinct.
''' </summary>
Friend Enum ChipErrorCode
    ERRORINFOLINK = 0
    ERRORINFOBCC = &H80
    ERRORINFOCH = &H84
    ERRORINFOPARA = &H85
    ERRORINFO = &H0
    ERRORINFOPASS1 = &H2
    ERRORINFOPASS2 = &H3
    ERRORINFOPASS3 = &H4
    ERRORINFOCMD = &H6
    ERRORINFOPERMISSION = &H8
    ERRORINFOTIMEERR = &HB
    ERRORINFOTIMEOVER = &HC
    ERRORINFODOGDEAD = &HD
End Enum

Friend Enum ErrorCode
    E_Successfully = 0

    E_HID_InitExtFunc_LoadLibHid
    E_HID_InitExtFunc_LoadLibSetupApi
    E_HID_InitExtFunc_GetProcHID
    E_HID_InitExtFunc_GetProcSetupApi

    E_HID_OpenHidDrv_InvalidIndex
    E_HID_OpenHidDrv_DevNonexist
    E_HID_OpenHidDrv_InvalidHandle

    E_HID_CloseHidDrv_NotOpen

    E_HID_GetFeature_InvalidIndex
    E_HID_GetFeature_NotOpen
    E_HID_GetFeature_SysGetFeature

    E_HID_SetFeature_InvalidIndex
    E_HID_SetFeature_NotOpen
    E_HID_SetFeature_SysSetFeature

    E_HID_SendCommand_SetFeature
    E_HID_SendCommand_GetFeature

    ''' <summary>
    ''' Protocol failures begin here at 17, directly after the last HID entry,
    ''' E_HID_SendCommand_GetFeature at 16.
    ''' </summary>
    E_Protocol_Init_Timer
    E_Protocol_Init_Mutex
    E_Protocol_EnumDevices_NotFound
    E_Protocol_HandleNotFound
    E_Protocol_Exchange_Encrypt
    E_Protocol_Exchange_Lock
    E_Protocol_Exchange_SendCommand
    E_Protocol_Exchange_Decrypt
    E_Protocol_Exchange_Unlock
    E_Protocol_Exchange_BCCError

    E_Protocol_HandShake_OpenHIDDriver
    E_Protocol_HandShake_Exchange
    E_Protocol_GetDevCaps_HandShake
    E_Protocol_GetDevCaps_Exchange

    E_Protocol_KeyOpen_InvalidUPin
    E_Protocol_KeyOpen_Exchange
    E_Protocol_KeyOpen_HandShake
    E_Protocol_KeyRead_Exchange
    E_Protocol_KeyWrite_Exchange
    E_Protocol_KeyReadRAM_Exchange
    E_Protocol_KeyWriteRAM_Exchange

    E_Protocol_CheckSuperPin_HandShake
    E_Protocol_CheckSuperPin_InvalidSPin
    E_Protocol_CheckSuperPin_Exchange
    E_Protocol_SetSuperPin_CheckSuperPin
    E_Protocol_SetSuperPin_InvalidSPin
    E_Protocol_SetSuperPin_Exchange
    E_Protocol_SetUserPin_CheckSuperPin
    E_Protocol_SetUserPin_InvalidUPin
    E_Protocol_SetUserPin_Exchange

    E_Protocol_KeyNotOpen
    E_Protocol_HeartBeat_Exchange
    E_Protocol_SetAppID_Exchange
    E_Protocol_Reset_HandShake
    E_Protocol_Reset_Exchange

    E_Protocol_GetAppID_Exchange
    E_Protocol_GetAppID_HandShake

    E_Protocol_Close_Exchange

    ''' <summary>
    ''' The chip group runs from 55 here to E_Chip_UnknownErr at 63.
    ''' </summary>
    E_Chip_BCC
    E_Chip_Invalid_Spin
    E_Chip_Invalid_UPin
    E_Chip_Invalid_Command
    E_Chip_Low_AccessRight
    E_Chip_Invalid_Time
    E_Chip_Time_Expired
    E_Chip_KeyIsDead
    E_Chip_UnknownErr

    E_Protocol_Exchange_InvalidCHN
    E_Protocol_Exchange_RndErr

    ''' <summary>
    ''' Counting from E_Successfully = 0, this last member comes out as 66; a new member placed
    ''' anywhere above it raises it to 67.
    ''' </summary>
    E_App_InvalidParam
End Enum

End Namespace
