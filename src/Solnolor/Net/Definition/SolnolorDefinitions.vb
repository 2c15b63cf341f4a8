Namespace Solnolor.Net.Definition

''' <summary>
''' Command codes passed to Protocol_SecExchange.
''' </summary>
Public Enum enmAppCommand
        Dongle_READ_USERID = &H3      ' 读取用户自定义的ID
        Dongle_WRITE_USERID = &H4      ' 设置用户自定义的ID
        Dongle_READDATA = &H5      ' 读取memory在RAM中
        Dongle_WRITEDATA = &H6      ' 写EPROM
        Dongle_SETUSERPSRD = &H7      ' 设置用户密码
        Dongle_CHECKPASSWORD = &H8      ' 检查用户密码
        Dongle_READRANDOM = &H9      ' 获取随机数
        Dongle_SEEDCODE = &HA      ' 设置对应随机数的种子
        Dongle_READMODULE = &HB      ' 读取模块的值
        Dongle_WRITEMODULE = &HC      ' 写模块的值
        Dongle_CHECKMOD = &HD      ' 检验模块是否存在
        Dongle_DECREASE = &HE      ' 减值

        Dongle_WRITEARITH = &HF      ' 设置算法
        Dongle_COMPUTE = &H10      ' 算法运算
        Dongle_PushPopUser = &H11
        Dongle_AGENTBURN = &H12      ' 写alpha计算的key
        Dongle_UPDPRO = &H14      ' 升级
        Dongle_READPRO = &H15      ' 获取升级标记

        Dongle_SetTime = &H16      ' 设置当前时间
        Dongle_GetTime = &H17      ' 获取当前时间
        Dongle_GETHID = &H40      ' 获取硬件基本信息指令码


        EPS_GETSN = &H2B
        EPS_READDATA = &H2E
        EPS_WRITEDATA = &H32
        EPS_CHECKPIN = &H36
        EPS_READRAND = &H3A
        EPS_SETSEED = &H3E
        EPS_ENCRYPT = &H42
        EPS_DECRYPT = &H46

        ''' <summary>
        ''' EPS_TEA_ENCRYPT and EPS_TEA_ENDE share &amp;H47, so ToString on that value may give
        ''' either name.
        ''' </summary>
        EPS_TEA_ENCRYPT = &H47
        EPS_TEA_ENDE = &H47

        Dongle_SET_SPEED1 = &H60
        Dongle_SET_SPEED2 = &H61
        Dongle_SET_CFG = &H63
        Dongle_SET_BUZZER = &H62

    End Enum
''' <summary>
''' FLAG_LOCK is Shared and cached by logon, lock and unlock. While it is 1, most SolnolorProtocol
''' calls return 236 without contacting the key. The CALC limits match the literal 127 and 1..3
''' checks in SolnolorProtocol.
''' </summary>
Public Class KeyDefinition
    Friend Shared EEPROM_LENGTH As Int64 = 4096
    Friend Shared FLAG_LOCK As Int64 = 0
    Public Const CALC_MAX_KEY_COUNT As Integer = 3
    Public Const CALC_MAX_ADDRESS As Integer = 127
    Public Const CALC_MAX_MODULE As Integer = 127
    Public Const CALC_MAX_ENCRYPT_LEN As Integer = 512
End Class
End Namespace
