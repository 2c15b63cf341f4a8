Namespace Solnolor.Net.Definition

   ''' <summary>
   ''' Several names share one value. For example, ERR_SUCCESS and STATUS_HAS_DONE are both 0,
   ''' PERMISSION_DENY and PIN_LOCK are both &amp;HA074, and ERR_QUERY_BEYOND_LIMIT and
   ''' ERR_ARITH_SHORT are both &amp;HA080. A returned number cannot be turned back into a single
   ''' name, and ToString on such a value may give any of them.
   ''' </summary>
   Public Enum UK_ERROR_CODE As Long 'Define Interface Status Code (replace to commLayer.h_enumStatusCode)
        ERR_SUCCESS = &H0         ' 成功
        ERR_NO_FOUND_DEVICE = &HA000         ' 没有找到设备
        ERR_NO_MORE = &HA001         ' 设备已经被枚举完了
        ERR_NO_MORE_SESSIONS = &HA002         ' Session数已经是8
        ERR_INVALID_DEVICE_INDEX = &HA003         ' 搜索索引超过设备数
        ERR_OLD_PIN_IS_FALSE = &HA005         ' 输入用户口令错误
        ERR_INVALID_PIN_LEN = &HA006         ' 口令长度错误
        ERR_PERMISSION_DENIED = &HA007         ' 权限不够
        ERR_MODULE_ALREADY_EXISTS = &HA00A ' 新建模块时，已经存在
        ERR_WRITE_MODULE_FAIL = &HA00B         ' 写模块数据失败
        ERR_SEED_DONE = &HA00F         ' 种子重复注册
        ERR_LOCK_MEMORY_FAIL = &HA010 ' 增加用户锁失败
        ERR_MODULE_ALREADY_LOCKED = &HA011 ' 该模块已加锁
        ERR_MODULE_NOT_YET_LOCKED = &HA012 ' 该模块没有加锁
        ERR_INVALID_DATA_ADDRESS = &HA014 ' 写数据到eeprom时地址越界
        ERR_INVALID_DATA_LENGTH = &HA015 ' 写数据到eeprom时长度越界
        ERR_READ_BACK_CFM_FAIL = &HA016 ' eeprom操作回读确认失败
        ERR_FIND_SESSION_FAIL = &HA018 ' 验证用户口令时，查询内部Session失败
        ERR_INVALID_DATA_TYPE = &HA019 ' 读写eeprom时，数据类型不正确
        ERR_INVALID_ARITH_INDEX = &HA01A ' 无效的算法号
        ERR_VERIFY_PIN_NOT_FINISH = &HA01B ' 新口令验证未完成
        ERR_INVALID_ASPRN = &HA01D ' 无效的APN参数
        ERR_VENDOR_PIN_LOCKED = &HA03A ' 开发商口令被锁住
        ERR_VENDOR_PIN_FAIL = &HA037 ' 开发商口令验证失败
        ERR_QUERY_BEYOND_LIMIT = &HA080 ' 查询越界
        ERR_NOT_ENOUGH_COMMON_MEMORY = &HA088 ' 公共空间不足
        ERR_NEW_PIN_LOCKED = &HA093 ' 新口令被锁住
        ERR_NEW_PIN_FAIL = &HA094 ' 新口令验证失败
        ERR_FIND_MODULE_FAIL = &HA102         ' 查找模块失败，算法不存在
        ERR_DECREASE_FAIL = &HA105         ' 减值失败
        ERR_SET_MODULE_FAIL = &HA106         ' 设置模块失败
        ERR_INVALID_SEED = &HA10D         ' 无效的种子序号
        ERR_INVALID_PARA = &HA10E         ' 参数范围错误
        ERR_DECRYPT_FAIL = &HA116         ' 加密功能失败
        ERR_READ_UPDATE_TAG_FAIL = &HA119 ' 读升级标记失败
        ERR_WRITE_UPDATE_TAG_FAIL = &HA120 ' 写升级标记失败(升级会失败)
        ERR_READ_MEMORY_FAIL = &HA125 ' 读数据失败，参数错误/通讯失败
        ERR_READ_SOFTID_FAIL = &HA126 ' 读随机标识符失败
        ERR_WRITE_SOFTID_FAIL = &HA127 ' 写随机标识符失败
        ERR_READ_RANDOM_FAIL = &HA133 ' 读随机数失败
        ERR_INVALID_KEY_CODE = &HA134 ' AgentKey个数非法
        ERR_INVALID_CRYPT_TYPE = &HA135 ' 无效的加密方式
        ERR_INVALID_ARITH_OPERATION = &HA13E ' 检测到非法运算符() 
        ' 时间模块区
        ERR_EEPROM_WRITE = &HA107         ' 写EEPROM失败  
        ERR_READ_TIMING_MODULE = &HA10A ' 读定时模块失败
        ERR_READ_START_TIME = &HA10C ' 读模块开始时间失败
        ERR_READ_TIME = &HA103         ' 读时间值失败
        ERR_TIME_MODULE_NO_STARTED = &HA109 ' 不在算法允许的开始时间之间
        ERR_TIME_MODULE_HAS_EXPIRED = &HA10B ' 算法已经超时
        '================================================================
        ERR_INVALID_LOCK_STATUS = &HA108     ' 不能更改锁定状态 
        ''' <summary>
        ''' Same value as ERR_TIME_MODULE_NO_STARTED, so the two cannot be told apart.
        ''' </summary>
        ERR_ERASE_MODULE = &HA109     ' 擦出模块失败 
        ERR_ERASE_SEED = &HA110 ' 擦出种子失败 
        ERR_EEPROM_SET_CLR = &HA108 ' 设置或清除eeprom标记失败 
        ' 算法设置错误码区 
        ERR_ARITH_SHORT = &HA080 ' 算法长度不足(1~6个Byte) 
        ERR_ARITH_SECTION = &HA081 ' 非法算法段(仅可为A,B,C,D,E,F,G,H) 
        ERR_ARITH_EQUAL = &HA082 ' 检测到非等号(=) 
        ERR_ARITH_DESTINATION = &HA083 ' 检测到第二个非等号 
        ERR_ARITH_OPERATION = &HA084 ' 检测到非法运算符(+-<*^|?&) 
        ERR_ARITH_CONTINUE = &HA085 ' 检测到连续重复运算符 
        ERR_ARITH_VALUE = &HA086 ' 检测到不可用的值(在规定运算符后为0~63) 
        ERR_ARITH_NO_USE = &HA087 ' 检测到不可用的运算符组合规则 
        ERR_ARITH_NO_USE_IN_SET = &HA088 ' 不可用于set方式的运算符组合规则
        ' 服务器时间同步错误码： 
        ERR_PARA_CHANGE = &HA13E ' 更改时间出现的参数回读不一样的问题
        ERR_INVALID_PARAMETER = &HA13F ' 不支持的参数
        ' 其他
        ERR_DLL_NO_INIT = &HA200 ' 没有调用Unikey_Init
        ERR_USB_DEVICE = &HA20A ' 操作USB设备失败 
        ERR_TIME_DELAY = &HA210    ' 长时间没有完成操作

        PERMISSION_DENY = &HA074
        COMMAND_IS_NOT_SUPPORTED = &HA13F
        ''' <summary>
        ''' SolnolorProtocol tests success against both this and ERR_SUCCESS; they are equal, so
        ''' either comparison gives the same answer.
        ''' </summary>
        STATUS_HAS_DONE = &H0
        ' 设备没有满足条件
        DEVICE_CAN_NOT_SATISFIED = &HA11D
        STATUS_HAS_DONE_EX = &HA11E
        HID_CERT_PERMISSION_DENY = &HA091
        STATUS_DATA_TRANSFER_CRYPT = &HA092
        ' 读取返回参数出现问题
        PARAMETER_READ_FAILED = &HA041

        ' 读取参数失败
        PARAMETER_READ_WRITE_ERROR = &HA108

        ' 写入参数失败
        PARAMETER_WRITE_FAILED = &HA107

        ' 写入后的echo出错
        PARAMETER_ECHO_ERROR = &HA101

        ' 读取参数
        PARAMETER_READ_ERROR = &HA103

        ' 用户口令错误
        USER_PIN_FAULT = &HA005

        ' 厂商口令错误
        VENDOR_PIN_FAULT = &HA037

        ' 密码已经锁住不能操作
        PIN_LOCK = &HA074
        UNKNOWN_CODE_HID = &HA095

    End Enum

    '# Define Protect and Temporary segment values. 
    Enum enmMemType
        Dongle_PROTECTMEM = &H80 '128
        Dongle_TEMPMEM = &H81 '129 

        ' define address type of Ez-ESP serial protocol memory space. 
        EPS_PUBLIC_FLASH = &H0 '0
        EPS_PROTECT_FLASH = &H1 '1

        ''' <summary>
        ''' Same value as EPS_PROTECT_FLASH, so the two cannot be told apart at run time.
        ''' </summary>
        EPS_TEMP_MEMORY = &H1 '1

    End Enum

End Namespace
