' Numeric code tables shared inside the assembly: result codes returned by device operations, the
' access states a key moves through, read or read-write rights, and the command bytes sent to the
' device. Nothing here runs. Other code compares or casts integers against these members, so each
' value must stay exactly as written or those comparisons silently stop matching.
Namespace Solnolor.Net.Definition
''' <summary>
''' Result codes come from several separate ranges: &amp;HC8 through &amp;HEF, a few above &amp;HFF,
''' &amp;H5A and &amp;H61 to &amp;H6F, and the &amp;HA01xx block of the Dongle_ERR_ members. An
''' integer outside all of them still casts to this enum without error; it simply has no name.
''' </summary>
Friend Enum ErrorCodeCommand
    SUCCESS = &H0
    ERROR_NO_SOLNOLOR = &HC8
    ERROR_FOUND_INVALID_PASSWORD = &HC9
    ERROR_INVALID_PASSWORD_OR_ID = &HCA
    ERROR_SET_SOFTID = &HCB
    ERROR_INVALID_ADDR_OR_SIZE = &HCC
    ERROR_UNKNOWN_COMMAND = &HCD
    ERROR_NOTBELEVEL3 = &HCE
    ERROR_READ_MEMORY = &HCF
    ERROR_WRITE_MEMORY = &HD0
    ERROR_RANDOM = &HD1
    ERROR_SEED = &HD2
    ERROR_CALCULATE = &HD3
    ERROR_NO_OPEN = &HD4
    ERROR_OPEN_OVERFLOW = &HD5
    ERROR_NOMORE = &HD6
    ERROR_NEED_FIND = &HD7
    ERROR_MODULE = &HD8
    ERROR_AR_BAD_COMMAND = &HD9
    ERROR_AR_UNKNOWN_OPCODE = &HDA
    ERROR_AR_WRON_GBEGIN = &HDB
    ERROR_AR_WRONG_END = &HDC
    ERROR_AR_VALUE_OVERFLOW = &HDD
    ERROR_INVALID_KEY = &HDE
    ERROR_VERIFY_ADV_PASSWORD = &HDF
    ERROR_INVALID_KEY_STORE = &HE0
    ERROR_GENERATE_NEW_PASSWORD = &HE1
    ERROR_READ_UPDATETAG = &HE2
    ERROR_WRITE_UPDATETAG = &HE3
    ERROR_ENCRYPT_FAILED = &HE4
    ERROR_DECRYPT_FAILED = &HE5
    ERROR_READ_TIME = &HE6
    ERROR_WRITE_TIME = &HE7
    ERROR_WRITE_TIME_MODULE = &HE8
    ERROR_COMPARE_TIME_MODULE = &HE9
    ERROR_TIME_MODULE_NOT_NULL = &HEA
    ERROR_TIME_MODULE_OVERDUR = &HEB
    ERROR_ALREADY_LOCKED = &HEC
    ERROR_GET_TYPE = &HED
    ERROR_WRITE_ARITHMETIC = &HEE
    ERROR_PARAMETER = &HEF
    ERROR_RECEIVE_NULL = &H100
    ERROR_UNKNOWN_SYSTEM = &H102
    ERROR_UNKNOWN_ERROR = &HFFFF
    RIGHT_TOKEN = &H5A
    ERROR_ERASE = &H61
    ERROR_PROGRAM = &H62
    ERROR_INDEX = &H63
    ERROR_PASSWORD = &H64
    ERROR_NOTAUTHORITY = &H65
    ERROR_UNKNOWN = &H6E
    ERROR_CMD = &H6F
    ''' <summary>
    ''' Shares the value 0 with SUCCESS, so both names compare equal and converting 0 back to text
    ''' may yield either name.
    ''' </summary>
    Dongle_ERR_SUCCESS = &H0
    Dongle_ERR_NO_SUCH_DEVICE = &HA0101
    Dongle_ERR_NOT_OPENED_DEVICE = &HA0102
    Dongle_ERR_WRONG_UID = &HA0103
    Dongle_ERR_INDEX = &HA0104
    Dongle_ERR_TOO_LONG_SEED = &HA0105
    Dongle_ERR_WRITE_PROTECT = &HA0106
    Dongle_ERR_OPEN_DEVICE = &HA0107
    Dongle_ERR_READ_REPORT = &HA0108
    Dongle_ERR_WRITE_REPORT = &HA0109
    Dongle_ERR_SETUP_DI_GET_DEVICE_INTERFACE_DETAIL = &HA010A
    Dongle_ERR_GET_ATTRIBUTES = &HA010B
    Dongle_ERR_GET_PREPARSED_DATA = &HA010C
    Dongle_ERR_GETCAPS = &HA010D
    Dongle_ERR_FREE_PREPARSED_DATA = &HA010E
    Dongle_ERR_FLUSH_QUEUE = &HA010F
    Dongle_ERR_SETUP_DI_CLASS_DEVS = &HA0110
    Dongle_ERR_GET_SERIAL = &HA0111
    Dongle_ERR_GET_PRODUCT_STRING = &HA0112
    Dongle_ERR_TOO_LONG_DEVICE_DETAIL = &HA0113
    Dongle_ERR_UNKNOWN_DEVICE = &HA0120
    Dongle_ERR_VERIFY = &HA0121
    Dongle_ERR_ERASE = &HA0122
    Dongle_ERR_PASSWORD = &HA0123
    Dongle_ERR_UNKNOWN_ERROR = &HA01FF
End Enum
''' <summary>
''' Values are implicit, counting up from 0 through 5 in declaration order, so inserting or
''' reordering a member renumbers every member after it.
''' </summary>
Friend Enum enmAccessLevel
    keyStsUnknown = 0
    keyStsOpenDrv
    keyStsGotKey
    keyStsFound
    keyStsPass
    keyStsDead
End Enum
Friend Enum enmAccessRight
    accReadOnly = 0
    accRadWrite
End Enum
Friend Enum enmAppCommand
    Dongle_CHECKPASSWORD = &H71
    Dongle_READDATA = &H72
    Dongle_WRITEDATA = &H73
    Dongle_READRANDOM = &H74
    Dongle_WRITEMODULE = &H75
    Dongle_SEEDCODE = &H76
    Dongle_WRITEARITH = &H77
    Dongle_DECREASE = &H78
    Dongle_COMPUTE = &H79
    Dongle_TURNOFF = &H7A
    Dongle_READ_USERID = &H7B
    Dongle_WRITE_USERID = &H7C
    Dongle_CHECKMOD = &H7D
    Dongle_GETTYPE = &H7E
    EPS_TEA_ENDE = &H7F
    Dongle_SETPASSWORD = &H81
    Dongle_SETUSERPSRD = &H82
    Dongle_READMODULE = &H83
    Dongle_GetTime = &H84
    Dongle_SetTime = &H85
    Dongle_PushPopUser = &H86
    Dongle_READ8PSD = &H88
    Dongle_GETHID = &H8A
    Dongle_AGENTBURN = &H8D
    Dongle_RESTORE = &H8F
    ''' <summary>
    ''' These four are small plain numbers rather than command bytes. SolnoLorTimeModuleAddress
    ''' equals 0, so it matches any zero-valued integer cast to this enum.
    ''' </summary>
    SolnoLorTimeModuleCount = 31
    SolnoLorTimeModuleBlock = 15
    SolnoLorTimeModuleAddress = 0
    SolnoLorTimeModuleSize = 8
End Enum
End Namespace
