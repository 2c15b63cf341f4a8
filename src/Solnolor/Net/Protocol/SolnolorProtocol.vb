' Drives a USB protection key one fixed-size exchange at a time. Each command method fills a
' 25-byte request, usually with its parameters from byte 3, sends it through the Shared
' CommunicationLayer with a code from enmAppCommand, and reads the reply: GetStatusCode turns the
' reply's first byte into 0 for success, and any payload starts at byte 5. Most SolnoLor_ methods
' first check the handle and the Shared KeyDefinition.FLAG_LOCK, then build on the Dongle_
' helpers. Memory access is split into 16-byte blocks; logon, lock and the update tag share the
' config block at DataType 16, address 480; time modules are 16-byte records at DataType 15. In
' this class only the two logons, SolnoLor_Lock and SolnoLor_UnLock set FLAG_LOCK, so it reflects
' the key only after one of them has run. Results are numeric codes: 0 for success and small fixed
' numbers such as 204 or 236 for failures.
Option Explicit On
Imports Solnolor.Net.Definition

Namespace Solnolor.Net.Protocol
    ''' <summary>
    ''' All state is the two Shared fields below plus KeyDefinition.FLAG_LOCK, so every instance
    ''' talks through the same communication layer and device manager and sees the same cached lock
    ''' flag.
    ''' </summary>
    Friend Class SolnolorProtocol
        ''' <summary>
        ''' Every exchange with a key in this class goes through Protocol_SecExchange on this
        ''' object, and SolnoLor_Find uses its Protocol_EnumDevices to get the handles.
        ''' </summary>
        Private Shared commLayer As New Solnolor.Net.Communication.CommunicationLayer
        ''' <summary>
        ''' Used only by SolnoLor_Logoff, to release a handle.
        ''' </summary>
        Private Shared KeyManager As New Solnolor.Net.HID.HIDDeviceManager

        ''' <summary>
        ''' Maps the reply's first byte to a result. Only &amp;H5A gives success (STATUS_HAS_DONE,
        ''' which is 0), &amp;H61 to &amp;H64 get their own codes, and &amp;H6E and every other byte
        ''' give &amp;HA01FF. Callers compare the result with 0, so any byte other than &amp;H5A
        ''' counts as failure. For example, a reply starting with &amp;H63 gives &amp;HA0104. The
        ''' returned values are literals, not members of UK_ERROR_CODE.
        ''' </summary>
        Friend Function GetStatusCode(ByVal scode As Byte) As Int64
            If &H5A = scode Then
                Return UK_ERROR_CODE.STATUS_HAS_DONE
            ElseIf &H62 = scode Then
                Return &HA0121 'HID_CERT_PERMISSION_DENY
            ElseIf &H61 = scode Then
                Return &HA0122 'STATUS_DATA_TRANSFER_CRYPT
            ElseIf &H63 = scode Then
                Return &HA0104 'PERMISSION_DENY
            ElseIf &H64 = scode Then
                Return &HA0123 'CHECK PASSWORD FAILED
            ElseIf &H6E = scode Then
                Return &HA01FF 'COMMAND_IS_NOT_SUPPORTED
            Else
                Return &HA01FF 'COMMAND_IS_NOT_SUPPORTED
            End If
        End Function
        '======================================================================
        'Function: Dongle user logon
        'Parameters: handle               Dongle handle to configure
        'Return value: If successful, returns ERR_SUCCESS
        ' If fails, returns error code
        '======================================================================
        Friend Function Dongle_PPUser(ByVal handle As Int64, ByVal PP As Byte) As Int64
            ' Sends Dongle_PushPopUser with PP copied into request bytes 0 to 2. The time-module
            ' start setters call it with 3 before their write and with 0 after it. Returns 0 when
            ' the key answers &H5A and 202 otherwise; the mapped status code is not passed on.
            Dim InBuff(24) As Byte
            Dim OutBuff(23) As Byte
            Dim RCode As Int64 = UK_ERROR_CODE.ERR_SUCCESS
            ' C-APDU
            InBuff(0) = PP
            InBuff(1) = PP
            InBuff(2) = PP
            ' execute the command
            RCode = commLayer.Protocol_SecExchange(handle, enmAppCommand.Dongle_PushPopUser, 0, InBuff, OutBuff)
            ' Success is judged only from the status byte in OutBuff(0); the value
            ' Protocol_SecExchange returned is replaced here. The other command methods follow the
            ' same pattern.
            RCode = GetStatusCode(OutBuff(0))
            If (UK_ERROR_CODE.STATUS_HAS_DONE = RCode) Then
                Return RCode
            End If

            Return 202
        End Function
        '-------函数--------SolnolorGetHID---------
        '--------功能-------获取硬件标识符函数----
        '--------参数-------1、硬件的语柄; 2、硬件标识符
        '--------返回-------函数操作成功与否标记
        '--------说明-------无
        '-------------------------------------
        Friend Function SolnoLor_GetHID(ByVal handle As Int64, ByVal buffer4() As Byte) As Int64
            ' Reads the 4-byte hardware ID with Dongle_GETHID. The request starts with fixed
            ' bytes, sent as they stand. On success reply bytes 5 to 8 are copied into buffer4 in
            ' order, which must hold at least four bytes, and SolnoLor_Find treats buffer4(0) as
            ' the low byte. On failure buffer4 keeps its old contents and 202 is returned.
            Dim InBuff(24) As Byte
            Dim OutBuff(23) As Byte
            Dim RCode As Int64 = UK_ERROR_CODE.ERR_SUCCESS
            ' C-APDU
            InBuff(0) = &H40
            InBuff(1) = &H4A
            InBuff(2) = &H4B
            ' execute the command
            RCode = commLayer.Protocol_SecExchange(handle, enmAppCommand.Dongle_GETHID, 0, InBuff, OutBuff)
            RCode = GetStatusCode(OutBuff(0))
            If (UK_ERROR_CODE.STATUS_HAS_DONE = RCode) Then
                ' Reply payload starts at OutBuff(5), after the status byte and four bytes that no
                ' method in this class reads.
                buffer4(0) = OutBuff(5)
                buffer4(1) = OutBuff(6)
                buffer4(2) = OutBuff(7)
                buffer4(3) = OutBuff(8)
                Return RCode
            End If

            Return 202
        End Function
        '函数-----------SolnoLor_Find---------
        '功能-----------查找系统中存在的硬件
        '参数-----------1、硬件语柄数组; 2、硬件个数
        '返回-----------函数操作成功与否标记
        '说明-----------无
        '---------------------------------------
        Friend Function SolnoLor_Find(ByRef pHandle() As Int64, ByRef pHID() As Int64, ByRef dognum As Int64) As Int64
            ' Enumerates keys, then reads each key's hardware ID and packs it into a 32-bit number
            ' in pHID. pHID is replaced by a new 32-element array on every call, and dognum comes
            ' from Protocol_EnumDevices. A failed enumeration returns 200. A failed ID read for
            ' one key is not reported; that slot receives whatever buffer4 last held, which is the
            ' previous key's ID, or zeros for the first key.
            Dim ret_code As Int64 = 0
            Dim loop_cnt As Int64 = 0
            Dim buffer4(3) As Byte
            ReDim pHID(31)
            ' &H403 and &HC580 are the vendor and product IDs that decide which USB devices are
            ' treated as keys. The third argument is passed as 0.
            ret_code = commLayer.Protocol_EnumDevices(&H403UI, &HC580UI, 0UI, pHandle, dognum) 'VID, PID
            If (ret_code <> UK_ERROR_CODE.ERR_SUCCESS) Then
                Return 200
            End If
            loop_cnt = 0
            While (loop_cnt < dognum)
                ret_code = SolnoLor_GetHID(pHandle(loop_cnt), buffer4)
                ' Little-endian packing: buffer4 = {&H78, &H56, &H34, &H12} gives &H12, then
                ' &H1234, then &H123456, and finally &H12345678.
                pHID(loop_cnt) = buffer4(3)
                pHID(loop_cnt) <<= 8
                pHID(loop_cnt) += buffer4(2)
                pHID(loop_cnt) <<= 8
                pHID(loop_cnt) += buffer4(1)
                pHID(loop_cnt) <<= 8
                pHID(loop_cnt) += buffer4(0)
                loop_cnt += 1
            End While
            Return UK_ERROR_CODE.ERR_SUCCESS

        End Function

        ''' <summary>
        ''' Stores a 32-bit user ID with Dongle_WRITE_USERID. The ID goes little-endian into request
        ''' bytes 3 to 6, the same order in which SolnoLor_Read_SoftID rebuilds it from reply bytes
        ''' 5 to 8. A refused write returns 203.
        ''' </summary>
        Friend Function SolnoLor_Write_SoftID(ByVal pHandle As Int64, ByVal pSoftID As Int64) As Int64
            Dim InBuff(24) As Byte
            Dim OutBuff(23) As Byte
            Dim RCode As Int64 = UK_ERROR_CODE.ERR_SUCCESS
            ' A zero handle is refused with &HA0102 before any I/O. Most SolnoLor_ methods open
            ' with this same check.
            If (0 = pHandle) Then
                Return &HA0102
            End If

            ' While the cached flag is exactly 1, the key is not contacted and 236 is returned.
            ' Most SolnoLor_ methods repeat this guard. The flag is refreshed only by a logon,
            ' SolnoLor_Lock or SolnoLor_UnLock.
            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If
            ' C-APDU
            InBuff(3) = CByte(pSoftID)
            InBuff(4) = CByte(pSoftID >> 8)
            InBuff(5) = CByte(pSoftID >> 16)
            InBuff(6) = CByte(pSoftID >> 24)

            ' execute the command
            RCode = commLayer.Protocol_SecExchange(pHandle, enmAppCommand.Dongle_WRITE_USERID, 0, InBuff, OutBuff)
            RCode = GetStatusCode(OutBuff(0))

            If (0 = RCode) Then
                Return 0
            End If
            Return 203
        End Function

        ''' <summary>
        ''' Reads one 16-byte block. DataType selects the memory area, and Address goes big-endian
        ''' into request bytes 1 and 2. On success reply bytes 5 to 20 are copied into buffer16(0 to
        ''' 15), so buffer16 needs at least 16 elements; callers that pass a 24-byte reply buffer
        ''' get only its first 16 entries changed. Any failure returns 236, the same number the lock
        ''' guard uses, so a caller cannot tell the two apart by the code alone.
        ''' </summary>
        Friend Function Dongle_ReadData(ByVal handle As Int64, ByVal DataType As Byte, ByVal Address As Int64, ByVal buffer16() As Byte) As Int64
            Dim RCode As Int64 = UK_ERROR_CODE.ERR_SUCCESS
            Dim i As Int64 = 0
            Dim readaddr As Int64 = Address
            Dim InBuff(24) As Byte
            Dim OutBuff(23) As Byte
            ' C-APDU
            InBuff(0) = DataType
            ' Big-endian split: address 480 (&H1E0) is sent as &H01 then &HE0.
            InBuff(1) = CByte(readaddr >> 8)
            InBuff(2) = CByte(readaddr And 255)

            ' execute the command
            RCode = commLayer.Protocol_SecExchange(handle, enmAppCommand.Dongle_READDATA, 0, InBuff, OutBuff)
            RCode = GetStatusCode(OutBuff(0))

            If (UK_ERROR_CODE.STATUS_HAS_DONE = RCode) Then
                i = 0
                While (i < 16)
                    buffer16(i) = OutBuff(i + 5)
                    i += 1
                End While
                Return UK_ERROR_CODE.ERR_SUCCESS
            End If

            Return 236
        End Function
        '=============================================================
        'Function: Dongle Write 16 bytes to given address
        'Parameters: handle  Dongle handle to configure
        '            Address Write address with 16 bytes, the address should be multiple of 16
        '            buffer16 16 bytes will be written to Dongle
        'Return value: If successful, returns ERR_SUCCESS
        '              If fails, returns error code
        '==============================================================
        Friend Function Dongle_WriteData(ByVal handle As Int64, ByVal DataType As Byte, ByVal Address As Int64, ByVal buffer16() As Byte) As Int64
            ' Uses the same request layout as Dongle_ReadData: DataType in byte 0, the address
            ' big-endian in bytes 1 and 2, and the 16 data bytes in bytes 3 to 18. buffer16 must
            ' have at least 16 elements. Success returns 0 and any failure returns 236. There is
            ' no handle or lock check at this level; the callers do those.
            Dim RCode As Int64 = UK_ERROR_CODE.ERR_SUCCESS
            Dim i As Int64 = 0
            Dim writeaddr As Int64 = Address

            Dim InBuff(24) As Byte
            Dim OutBuff(23) As Byte
            ' C-APDU
            InBuff(0) = DataType
            InBuff(1) = CByte(writeaddr >> 8)
            InBuff(2) = CByte(writeaddr And 255)

            i = 0
            While (i < 16)
                InBuff(i + 3) = buffer16(i)
                i += 1
            End While
            ' execute the command
            RCode = commLayer.Protocol_SecExchange(handle, enmAppCommand.Dongle_WRITEDATA, 0, InBuff, OutBuff)
            RCode = GetStatusCode(OutBuff(0))

            If (UK_ERROR_CODE.STATUS_HAS_DONE = RCode) Then
                Return UK_ERROR_CODE.ERR_SUCCESS     '= 0
            End If

            Return 236
        End Function
        '========================Security function =========================
        Friend Function SolnoLor_User_Logon(ByVal pHandle As Int64, ByVal pPassword1 As UShort, ByVal pPassword2 As UShort) As Int64
            ' Checks two 16-bit passwords with Dongle_CHECKPASSWORD, each sent little-endian in
            ' request bytes 3 to 6. When the key accepts them, it reads the config block and
            ' caches its byte 15 as KeyDefinition.FLAG_LOCK, which is how the Shared lock state
            ' gets its value for the session. Returns 202 if the passwords are refused and 208 if
            ' the config read fails; in that second case FLAG_LOCK keeps its previous value.
            Dim mBuffer(24) As Byte
            Dim OutBuff(23) As Byte
            ' DataType 16 at address 480 is the 16-byte config block shared with SolnoLor_Lock,
            ' SolnoLor_UnLock, the update-tag methods and SolnoLor_Get_Type. Bytes 0 to 3 hold the
            ' update tag, byte 15 the lock flag, and bytes 12 to 15 are what SolnoLor_Get_Type
            ' reads as a type value.
            Dim DataType As Byte = 16
            Dim DataAddr As Int64 = 480
            Dim RetCode As Int64 = UK_ERROR_CODE.ERR_SUCCESS
            ' C-APDU
            mBuffer(3) = CByte(pPassword1)
            mBuffer(4) = CByte(pPassword1 >> 8)
            mBuffer(5) = CByte(pPassword2)
            mBuffer(6) = CByte(pPassword2 >> 8)

            ' execute the command
            RetCode = commLayer.Protocol_SecExchange(pHandle, enmAppCommand.Dongle_CHECKPASSWORD, 0, mBuffer, OutBuff)
            RetCode = GetStatusCode(OutBuff(0))

            If (UK_ERROR_CODE.STATUS_HAS_DONE = RetCode) Then
                ' OutBuff is reused as the read target; only its first 16 entries are filled, so
                ' OutBuff(15) is config byte 15.
                RetCode = Dongle_ReadData(pHandle, DataType, DataAddr, OutBuff)

                If (UK_ERROR_CODE.ERR_SUCCESS = RetCode) Then
                    ' Whatever byte is stored there gets cached, but the guards test for exactly
                    ' 1, so a stored value such as 2 does not block the other methods.
                    KeyDefinition.FLAG_LOCK = OutBuff(15)
                    Return UK_ERROR_CODE.ERR_SUCCESS
                End If
                Return 208
            End If

            Return 202
        End Function
        ''' <summary>
        ''' The eight password bytes go into request bytes 3 to 10, the same positions in which
        ''' SolnoLor_Generate_New_Password sent its folded bytes when its four outputs are passed
        ''' back here in order. Results and FLAG_LOCK caching are as in the user logon.
        ''' </summary>
        Friend Function SolnoLor_Vender_Logon(ByVal pHandle As Int64, ByVal pPassword1 As UShort, ByVal pPassword2 As UShort, ByVal pPassword3 As UShort, ByVal pPassword4 As UShort) As Int64
            ' Same as SolnoLor_User_Logon, but with four passwords, little-endian, in bytes 3..10.
            Dim mBuffer(24) As Byte
            Dim OutBuff(23) As Byte
            Dim DataType As Byte = 16
            Dim DataAddr As Int64 = 480
            Dim RetCode As Int64 = UK_ERROR_CODE.ERR_SUCCESS
            ' C-APDU
            mBuffer(3) = CByte(pPassword1)
            mBuffer(4) = CByte(pPassword1 >> 8)
            mBuffer(5) = CByte(pPassword2)
            mBuffer(6) = CByte(pPassword2 >> 8)
            mBuffer(7) = CByte(pPassword3)
            mBuffer(8) = CByte(pPassword3 >> 8)
            mBuffer(9) = CByte(pPassword4)
            mBuffer(10) = CByte(pPassword4 >> 8)

            ' execute the command
            RetCode = commLayer.Protocol_SecExchange(pHandle, enmAppCommand.Dongle_CHECKPASSWORD, 0, mBuffer, OutBuff)
            RetCode = GetStatusCode(OutBuff(0))

            If (UK_ERROR_CODE.STATUS_HAS_DONE = RetCode) Then
                RetCode = Dongle_ReadData(pHandle, DataType, DataAddr, OutBuff)
                If (UK_ERROR_CODE.ERR_SUCCESS = RetCode) Then
                    KeyDefinition.FLAG_LOCK = OutBuff(15)
                    Return UK_ERROR_CODE.ERR_SUCCESS
                End If
                Return 208
            End If

            Return 202
        End Function
        Friend Function SolnoLor_Lock(ByVal pHandle As Int64) As Int64
            ' Read-modify-write of the 16-byte config block (DataType 16, address 480), so only
            ' byte 15 changes and the update tag in bytes 0..3 is kept. There is no lock check
            ' here, so this and SolnoLor_UnLock also work on a locked key. A read failure returns
            ' 236 and a write failure 208.
            Dim DataType As Byte = 16
            Dim DataAddr As Int64 = 480
            Dim OutBuff(23) As Byte
            Dim RetCode As Int64 = UK_ERROR_CODE.ERR_SUCCESS
            RetCode = Dongle_ReadData(pHandle, DataType, DataAddr, OutBuff)

            If (UK_ERROR_CODE.ERR_SUCCESS = RetCode) Then
                ' Byte 15 is also the top byte of the 32-bit value SolnoLor_Get_Type reads from
                ' bytes 12..15.
                OutBuff(15) = CByte(1)
                ' The whole 16-byte block is written back. No write happens if the read failed, so
                ' a failed read cannot overwrite the tag or type bytes with stale data.
                RetCode = Dongle_WriteData(pHandle, DataType, DataAddr, OutBuff)

                If (UK_ERROR_CODE.ERR_SUCCESS <> RetCode) Then
                    Return 208
                End If

                ' The cache is updated only after the write succeeds, so a failed write leaves
                ' FLAG_LOCK as it was and the guarded methods keep their previous behaviour.
                KeyDefinition.FLAG_LOCK = 1
            Else
                Return 236
            End If
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function
        ''' <summary>
        ''' Clears config byte 15 and, once the write succeeds, sets FLAG_LOCK to 0, so the guarded
        ''' methods contact the key again. It returns 236 if the read fails and 208 if the write
        ''' fails, and leaves the flag unchanged in both cases.
        ''' </summary>
        Friend Function SolnoLor_UnLock(ByVal pHandle As Int64) As Int64
            Dim DataType As Byte = 16
            Dim DataAddr As Int64 = 480
            Dim OutBuff(23) As Byte
            Dim RetCode As Int64 = UK_ERROR_CODE.ERR_SUCCESS
            RetCode = Dongle_ReadData(pHandle, DataType, DataAddr, OutBuff)

            If (UK_ERROR_CODE.ERR_SUCCESS = RetCode) Then
                ' This is the same block and byte as SolnoLor_Lock.
                OutBuff(15) = CByte(0)
                RetCode = Dongle_WriteData(pHandle, DataType, DataAddr, OutBuff)
                If (UK_ERROR_CODE.ERR_SUCCESS <> RetCode) Then
                    Return 208
                End If
                KeyDefinition.FLAG_LOCK = 0
            Else
                Return 236
            End If
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function
        '========================Data Operation Function================================================
        '函数-----------SolnoLor_Read_SoftID---------
        '功能-----------读取硬件原来的标识ID
        '参数-----------1、语柄; 2、读取到的原来的SoftID
        '返回-----------函数操作成功与否标记
        '说明-----------无
        '----------------------------------------
        Friend Function SolnoLor_Read_SoftID(ByVal pHandle As Int64, ByRef pSoftID As Int64) As Int64
            ' Reads the 32-bit user ID with Dongle_READ_USERID. The request carries no parameters,
            ' so InBuff stays all zeros. pSoftID is cleared only after the handle and lock checks,
            ' so those early returns leave the caller's value untouched, while a refused exchange
            ' leaves it 0 and returns 212.
            Dim InBuff(24) As Byte
            Dim OutBuff(23) As Byte
            Dim RCode As Int64 = UK_ERROR_CODE.ERR_SUCCESS
            If (0 = pHandle) Then
                Return &HA0102
            End If

            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If
            pSoftID = 0
            ' execute the command
            RCode = commLayer.Protocol_SecExchange(pHandle, enmAppCommand.Dongle_READ_USERID, 0, InBuff, OutBuff)
            RCode = GetStatusCode(OutBuff(0))

            If (0 = RCode) Then
                ' Rebuilt little-endian from reply bytes 5 to 8: bytes {&H01, &H02, &H03, &H04}
                ' give &H04030201.
                pSoftID = OutBuff(8)
                pSoftID <<= 8
                pSoftID = pSoftID + OutBuff(7)
                pSoftID <<= 8
                pSoftID = pSoftID + OutBuff(6)
                pSoftID <<= 8
                pSoftID = pSoftID + OutBuff(5)

                Return 0
            End If

            Return 212
        End Function
        '---------功能-------读硬件数据存储区函数-----------------
        '参数-------1、硬件语柄; 2、起始地址；
        '         3、缓冲区长度; 4、存储缓冲区
        '返回-------函数操作成功与否标记
        '说明-------(1) 最大的缓冲区长度为4096-16；
        '         (2) 起始地址是从0开始到4096
        '----------------------------------
        Friend Function SolnoLor_Read_Memory(ByVal pHandle As Int64, ByVal pStartAddress As Int64, ByVal pBufferLength As Int64, ByVal pBuffer() As Byte) As Int64
            ' Reads pBufferLength bytes starting at pStartAddress from a 4096-byte logical space
            ' held in 16-byte device blocks. The work has three parts: a partial leading block,
            ' the whole blocks in the middle, and a partial trailing block. pBuffer must have room
            ' for pBufferLength bytes. A failed block read returns 207, with the bytes already
            ' read left in pBuffer.
            Dim buffer_count As Int64 = 0
            Dim buffer16(15) As Byte
            If (0 = pHandle) Then
                Return &HA0102
            End If

            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If


            ' Bounds: the start may be 0 to 4096, and start plus length at most 4096; anything
            ' else returns 204. For example, start 4090 with length 10 is refused, and with length
            ' 6 it is accepted. A zero length passes and reads nothing.
            If ((pStartAddress > 4096)) Then    'EEPROM_LENGTH = 4096
                Return 204
            End If
            If ((pStartAddress + pBufferLength > 4096)) Then
                Return 204
            End If

            If ((pStartAddress < 0) Or (pBufferLength < 0)) Then
                Return 204
            End If
            ' Logical addresses are shifted up by 16 before mapping, so logical 0 becomes device
            ' offset 16 in block 1. Device numbers come from regAddress \ 480 + 1 and are sent as
            ' the DataType, with the offset inside that block as the address.
            Dim paddress_mov16 As Int64 = pStartAddress + 16
            Dim valid_len As Int64 = pBufferLength
            Dim regAddress As Int64
            Dim reg_in_dataBlock_number As Int64
            Dim reg_in_dataBlock_Start As Int64
            Dim i As Int64
            Dim RCode As Int64
            ' 完成起始不完整数据段
            If (paddress_mov16 Mod 16 <> 0) Then            ' 有不完整数据段，要先完成
                regAddress = paddress_mov16
                ' The block number comes from the unaligned address. Because 480 is a multiple of
                ' 16, the aligned address always falls in the same block.
                reg_in_dataBlock_number = regAddress \ 480 + 1
                regAddress = ((paddress_mov16) \ 16) * 16
                reg_in_dataBlock_Start = regAddress - (reg_in_dataBlock_number - 1) * 480
                RCode = Dongle_ReadData(pHandle, CByte(reg_in_dataBlock_number), reg_in_dataBlock_Start, buffer16)
                If (RCode <> UK_ERROR_CODE.ERR_SUCCESS) Then
                    Return 207
                End If
                i = paddress_mov16 - regAddress
                While (i < 16) And (buffer_count < valid_len)
                    pBuffer(buffer_count) = buffer16(i)
                    buffer_count += 1
                    i += 1
                End While
                If (RCode <> UK_ERROR_CODE.ERR_SUCCESS) Then
                    Return 207
                End If
                regAddress = regAddress + 16
            Else
                regAddress = paddress_mov16
            End If
            ' 完成中间数据段
            Dim block_Len As Int64 = CInt(paddress_mov16 + valid_len - regAddress) \ 16
            Dim block_data_count As Int32 = 0
            While block_data_count < block_Len
                ' Each device block number covers 480 addresses: 479 maps to block 1 at offset
                ' 479, and 480 to block 2 at offset 0. The highest reachable address, 4112, maps
                ' to block 9.
                reg_in_dataBlock_number = regAddress \ 480 + 1
                reg_in_dataBlock_Start = regAddress - (reg_in_dataBlock_number - 1) * 480
                ' The copy position is recomputed from the address, so it does not depend on how
                ' many bytes the leading part copied.
                buffer_count = regAddress - paddress_mov16
                RCode = Dongle_ReadData(pHandle, CByte(reg_in_dataBlock_number), reg_in_dataBlock_Start, buffer16)
                If (RCode <> UK_ERROR_CODE.ERR_SUCCESS) Then
                    Return 207
                End If
                For i = 0 To 15
                    pBuffer(buffer_count) = buffer16(i)
                    buffer_count += 1
                Next
                block_data_count += 1
                regAddress += 16
            End While
            ' 完成尾不完整数据段
            If (paddress_mov16 + valid_len > regAddress) Then
                reg_in_dataBlock_number = regAddress \ 480 + 1
                reg_in_dataBlock_Start = regAddress - (reg_in_dataBlock_number - 1) * 480
                buffer_count = regAddress - paddress_mov16
                RCode = Dongle_ReadData(pHandle, CByte(reg_in_dataBlock_number), reg_in_dataBlock_Start, buffer16)
                If (RCode <> UK_ERROR_CODE.ERR_SUCCESS) Then
                    Return 207
                End If
                Dim j As Int64
                j = 0
                While (j < paddress_mov16 + valid_len - regAddress) And (buffer_count < valid_len)
                    pBuffer(buffer_count) = buffer16(j)
                    buffer_count += 1
                    j += 1
                End While
                If (RCode <> UK_ERROR_CODE.ERR_SUCCESS) Then
                    Return 207
                End If
            End If
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function
        Friend Function SolnoLor_Write_Memory(ByVal pHandle As Int64, ByVal pStartAddress As Int64, ByVal pBufferLength As Int64, ByVal pBuffer() As Byte) As Int64
            ' Writes pBufferLength bytes from pBuffer, using the same bounds and address mapping
            ' as SolnoLor_Read_Memory. Chunks are written one at a time, so a failure returns 208
            ' with the earlier chunks already stored.
            Dim buffer_count As Int64 = 0
            Dim buffer16(15) As Byte
            If (0 = pHandle) Then
                Return &HA0102
            End If

            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If

            If ((pStartAddress > 4096)) Then    'EEPROM_LENGTH = 4096
                Return 204
            End If
            If ((pStartAddress + pBufferLength > 4096)) Then
                Return 204
            End If

            If ((pStartAddress < 0) Or (pBufferLength < 0)) Then
                Return 204
            End If
            ' 计算出完整的数据位置
            Dim paddress_mov16 As Int64 = pStartAddress + 16
            Dim valid_len As Int64 = pBufferLength
            Dim regAddress As Int64
            Dim reg_in_dataBlock_number As Int64
            Dim reg_in_dataBlock_Start As Int64
            Dim i As Int64
            Dim RCode As Int64
            ' 完成起始不完整数据段
            If (paddress_mov16 Mod 16 <> 0) Then            ' 有不完整数据段，要先完成
                regAddress = paddress_mov16
                reg_in_dataBlock_number = regAddress \ 480 + 1
                regAddress = ((paddress_mov16) \ 16) * 16
                reg_in_dataBlock_Start = regAddress - (reg_in_dataBlock_number - 1) * 480
                RCode = Dongle_ReadData(pHandle, CByte(reg_in_dataBlock_number), reg_in_dataBlock_Start, buffer16)
                If (RCode <> UK_ERROR_CODE.ERR_SUCCESS) Then
                    Return 208
                End If
                i = paddress_mov16 - regAddress
                While (i < 16) And (buffer_count < valid_len)
                    buffer16(i) = pBuffer(buffer_count)
                    buffer_count += 1
                    i += 1
                End While
                RCode = Dongle_WriteData(pHandle, CByte(reg_in_dataBlock_number), reg_in_dataBlock_Start, buffer16)
                If (RCode <> UK_ERROR_CODE.ERR_SUCCESS) Then
                    Return 208
                End If
                regAddress = regAddress + 16
            Else
                regAddress = paddress_mov16
            End If
            ' 完成中间数据段
            Dim block_Len As Int64 = CInt(paddress_mov16 + valid_len - regAddress) \ 16
            Dim block_data_count As Int32 = 0
            While block_data_count < block_Len
                reg_in_dataBlock_number = regAddress \ 480 + 1
                reg_in_dataBlock_Start = regAddress - (reg_in_dataBlock_number - 1) * 480
                ' A middle block takes 16 bytes straight from pBuffer, starting at regAddress -
                ' paddress_mov16.
                buffer_count = regAddress - paddress_mov16
                For i = 0 To 15
                    buffer16(i) = pBuffer(buffer_count)
                    buffer_count += 1
                Next
                RCode = Dongle_WriteData(pHandle, CByte(reg_in_dataBlock_number), reg_in_dataBlock_Start, buffer16)
                If (RCode <> UK_ERROR_CODE.ERR_SUCCESS) Then
                    Return 208
                End If
                block_data_count += 1
                regAddress += 16
            End While
            ' 完成尾不完整数据段
            If (paddress_mov16 + valid_len > regAddress) Then
                ' Trailing block: it is read, its first (end - regAddress) bytes are replaced, and
                ' it is written back. Example with start 0 and length 20: the middle pass writes
                ' pBuffer(0 to 15) at block 1, offset 16, and this block at offset 32 gets
                ' pBuffer(16 to 19) in its first four bytes.
                reg_in_dataBlock_number = regAddress \ 480 + 1
                reg_in_dataBlock_Start = regAddress - (reg_in_dataBlock_number - 1) * 480
                buffer_count = regAddress - paddress_mov16
                RCode = Dongle_ReadData(pHandle, CByte(reg_in_dataBlock_number), reg_in_dataBlock_Start, buffer16)
                If (RCode <> UK_ERROR_CODE.ERR_SUCCESS) Then
                    Return 208
                End If
                For i = 0 To (paddress_mov16 + valid_len) - regAddress - 1
                    If (i >= paddress_mov16 + valid_len - regAddress) Then Exit For
                    If (i >= (paddress_mov16 + valid_len - regAddress)) Then Exit For

                    If (buffer_count >= valid_len) Then Exit For

                    buffer16(i) = pBuffer(buffer_count)
                    buffer_count += 1
                Next
                Dongle_WriteData(pHandle, CByte(reg_in_dataBlock_number), reg_in_dataBlock_Start, buffer16)
                If (RCode <> UK_ERROR_CODE.ERR_SUCCESS) Then
                    Return 208
                End If
            End If
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function
        '函数-----------SolnoLor_Random---------
        '功能-----------产生随机数
        '参数-----------1、硬件的语柄; 2～5、4个随机数
        '返回-----------函数操作成功与否标记
        '说明-----------每个硬件内有128位的随机数，每取一次，进行移动
        '---------------------------------
        Friend Function SolnoLor_Random(ByVal pHandle As Int64, ByRef pReturn1 As UShort, ByRef pReturn2 As UShort, ByRef pReturn3 As UShort, ByRef pReturn4 As UShort) As Int64
            ' Fetches four 16-bit random values with Dongle_READRANDOM. The outputs are zeroed
            ' before the exchange, so a refused exchange returns 209 with all four set to 0. Each
            ' value is big-endian from a pair of reply bytes, from OutBuff(5 and 6) for pReturn1
            ' through OutBuff(11 and 12) for pReturn4; for example, &H12 and &H34 give &H1234.
            Dim InBuff(24) As Byte
            Dim OutBuff(23) As Byte
            Dim RCode As Int64 = UK_ERROR_CODE.ERR_SUCCESS
            If (0 = pHandle) Then
                Return &HA0102
            End If

            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If

            pReturn1 = 0
            pReturn2 = 0
            pReturn3 = 0
            pReturn4 = 0
            ' execute the command
            RCode = commLayer.Protocol_SecExchange(pHandle, enmAppCommand.Dongle_READRANDOM, 0, InBuff, OutBuff)
            RCode = GetStatusCode(OutBuff(0))

            If (0 = RCode) Then
                pReturn1 = OutBuff(5)
                pReturn1 <<= 8
                pReturn1 = CUShort(pReturn1 + OutBuff(6))
                pReturn2 = OutBuff(7)
                pReturn2 <<= 8
                pReturn2 = CUShort(pReturn2 + OutBuff(8))
                pReturn3 = OutBuff(9)
                pReturn3 <<= 8
                pReturn3 = CUShort(pReturn3 + OutBuff(10))
                pReturn4 = OutBuff(11)
                pReturn4 <<= 8
                pReturn4 = CUShort(pReturn4 + OutBuff(12))
                Return 0
            End If

            Return 209
        End Function
        '函数-----------SolnoLor_Seed---------
        '功能-----------给出产生随机数的种子
        '参数-----------1、硬件的语柄; 2、16位的种子;
        '             3～6、4个随机数
        '返回-----------函数操作成功与否标记
        '说明-----------每一个硬件都对应一个种子表，从中查找到
        '             16位的种子所对应的4个随机数
        '---------------------------------
        Friend Function SolnoLor_Seed(ByVal pHandle As Int64, ByVal pSeed As Int64, ByRef pReturn1 As UShort, ByRef pReturn2 As UShort, ByRef pReturn3 As UShort, ByRef pReturn4 As UShort) As Int64
            ' Sends a seed with Dongle_SEEDCODE and receives four 16-bit values from the key. The
            ' masks keep the seed's low 32 bits, sent big-endian in request bytes 3 to 6, so
            ' &H00012345 is sent as 00 01 23 45. SolnoLor_Calculate2 calls this before its compute
            ' command and stops if it fails. A refused exchange returns 209.
            Dim InBuff(24) As Byte
            Dim OutBuff(23) As Byte
            Dim RCode As Int64 = 0
            If (0 = pHandle) Then
                Return &HA0102
            End If

            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If

            InBuff(3) = CByte((pSeed >> 24) And 255)
            InBuff(4) = CByte((pSeed >> 16) And 255)
            InBuff(5) = CByte((pSeed >> 8) And 255)
            InBuff(6) = CByte(pSeed And 255)

            ' execute the command
            RCode = commLayer.Protocol_SecExchange(pHandle, enmAppCommand.Dongle_SEEDCODE, 0, InBuff, OutBuff)
            RCode = GetStatusCode(OutBuff(0))

            If (0 = RCode) Then
                ' Unlike SolnoLor_Random, these results are little-endian: OutBuff(6) high,
                ' OutBuff(5) low. Outputs are not cleared first, so a failure leaves the caller's
                ' values.
                pReturn1 = OutBuff(6)
                pReturn1 <<= 8
                pReturn1 = CUShort(pReturn1 + OutBuff(5))
                pReturn2 = OutBuff(8)
                pReturn2 <<= 8
                pReturn2 = CUShort(pReturn2 + OutBuff(7))
                pReturn3 = OutBuff(10)
                pReturn3 <<= 8
                pReturn3 = CUShort(pReturn3 + OutBuff(9))
                pReturn4 = OutBuff(12)
                pReturn4 <<= 8
                pReturn4 = CUShort(pReturn4 + OutBuff(11))
                Return 0
            End If

            Return 209
        End Function
        '函数-----------SolnoLor_Logoff---------
        '功能-----------用户注销函数
        '参数-----------1、硬件的语柄
        '返回-----------函数操作成功与否标记
        '说明-----------无
        '---------------------------------
        Friend Function SolnoLor_Logoff(ByRef pHandle As Int64) As Int64
            ' Releases the handle through the device manager and sets the caller's variable to 0,
            ' since pHandle is ByRef. A zero handle skips the release and still returns 0. While
            ' FLAG_LOCK is 1 it returns 236 and the handle stays open; FLAG_LOCK itself is not
            ' reset here.
            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If

            If (0 <> pHandle) Then
                KeyManager.ReleaseOneDevice(pHandle)
                pHandle = 0
            End If
            Return 0
        End Function

        '函数-----------SolnoLor_Set_Module---------
        '功能-----------设置算法特征值或标记
        '参数-----------1、硬件的语柄; 2、算法选项; 3、算法选项的值;
        '            4、算法特征值是否可减
        '返回-----------函数操作成功与否标记
        '说明-----------无
        '--------------------------------------
        Friend Function SolnoLor_Set_Module(ByVal pHandle As Int64, ByVal pModule As UShort, ByVal pValue As UShort, ByVal pDecrease As Byte) As Int64
            ' Writes a 16-bit value to module pModule with Dongle_WRITEMODULE. The module number
            ' goes in byte 0, pDecrease in byte 1, and the value big-endian in bytes 3 and 4.
            ' Module numbers 0 to 64 pass the range check; larger ones return 204. A refused write
            ' returns 212.
            Dim InBuff(24) As Byte
            Dim OutBuff(23) As Byte
            Dim RCode As Int64 = UK_ERROR_CODE.ERR_SUCCESS

            If (0 = pHandle) Then
                Return &HA0102
            End If
            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If
            If (64 < pModule) Then
                Return 204
            End If

            InBuff(0) = CByte(pModule)
            InBuff(1) = pDecrease
            ' Big-endian split: value 1000 (&H03E8) is sent as &H03 then &HE8.
            InBuff(3) = CByte(pValue >> 8)
            InBuff(4) = CByte(pValue And 255)

            ' execute the command
            RCode = commLayer.Protocol_SecExchange(pHandle, enmAppCommand.Dongle_WRITEMODULE, 0, InBuff, OutBuff)
            RCode = GetStatusCode(OutBuff(0))

            If (RCode = UK_ERROR_CODE.STATUS_HAS_DONE) Then
                Return UK_ERROR_CODE.ERR_SUCCESS  '= 0
            End If

            Return 212
        End Function
        '函数-----------SolnoLor_Get_Module---------
        '功能-----------查询算法特征值或标记
        '参数-----------1、硬件的语柄; 2、算法选项;
        '             3、算法选项的值
        '返回-----------函数操作成功与否标记
        '说明-----------无
        '--------------------------------------
        Friend Function SolnoLor_Get_Module(ByVal pHandle As Int64, ByVal pModule As UShort, ByRef pValue As UShort) As Int64

            ' Reads a module's 16-bit value with Dongle_READMODULE, using the same 0 to 64 range
            ' check as SolnoLor_Set_Module. A refused read returns 212 and leaves pValue
            ' unchanged.
            Dim InBuff(24) As Byte
            Dim OutBuff(23) As Byte
            Dim RCode As Int64 = UK_ERROR_CODE.ERR_SUCCESS

            If (0 = pHandle) Then
                Return &HA0102
            End If
            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If
            If (64 < pModule) Then
                Return 204
            End If

            ' The read command takes twice the module number, while SolnoLor_Set_Module sends it
            ' unchanged. E.g. module 5 is sent as 10, and module 64 as 128, which still fits a
            ' byte.
            InBuff(0) = CByte(pModule * 2)

            ' execute the command
            RCode = commLayer.Protocol_SecExchange(pHandle, enmAppCommand.Dongle_READMODULE, 0, InBuff, OutBuff)
            RCode = GetStatusCode(OutBuff(0))

            If (RCode = UK_ERROR_CODE.STATUS_HAS_DONE) Then
                ' The value is big-endian (OutBuff(5) high, OutBuff(6) low), the same order
                ' SolnoLor_Set_Module writes.
                pValue = OutBuff(5)
                pValue = pValue << 8
                pValue = CUShort(pValue + OutBuff(6))

                Return UK_ERROR_CODE.ERR_SUCCESS
            End If
            Return 212
        End Function
        '函数-----------SolnoLor_Check_Module---------
        '功能-----------检验算法是否存在
        '参数-----------1、硬件的语柄; 2、算法选项;
        '             3、算法特征值是否存在
        '             4、算法特征值是否可减
        '返回-----------函数操作成功与否标记
        '说明-----------无
        '--------------------------------------
        Friend Function SolnoLor_Check_Module(ByVal pHandle As Int64, ByVal pModule As UShort, ByRef pValue As UShort, ByRef pDecrease As Byte) As Int64
            ' Sends Dongle_CHECKMOD with an empty request and receives two bitmaps covering all
            ' modules at once: reply bytes from 5 mark which modules exist, and bytes from 13 mark
            ' which can be decremented, one bit per module with the lowest bit first. pModule only
            ' selects which bit is returned, as 0 or 1.
            Dim InBuff(24) As Byte
            Dim OutBuff(23) As Byte
            Dim RCode As Int64 = UK_ERROR_CODE.ERR_SUCCESS

            If (0 = pHandle) Then
                Return &HA0102
            End If

            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If

            If (64 < pModule) Then
                Return 204 '算法项的值大于64
            End If

            ' execute the command
            RCode = commLayer.Protocol_SecExchange(pHandle, enmAppCommand.Dongle_CHECKMOD, 0, InBuff, OutBuff)
            RCode = GetStatusCode(OutBuff(0))

            If (RCode = UK_ERROR_CODE.STATUS_HAS_DONE) Then
                ' Worked example for module 10: bit 10 Mod 8 = 2 of OutBuff(10 \ 8 + 5) =
                ' OutBuff(6) gives pValue, and bit 2 of OutBuff(14) gives pDecrease.
                pValue = CUShort((OutBuff(pModule \ 8 + 5) >> (pModule Mod 8)) And 1)
                pDecrease = CByte((OutBuff(pModule \ 8 + 13) >> (pModule Mod 8)) And 1)
                Return UK_ERROR_CODE.ERR_SUCCESS
            End If
            Return 212
        End Function

        ''' <summary>
        ''' Asks the key to decrement module pModule with Dongle_DECREASE, sending the module number
        ''' in byte 0 and 1 in byte 1, after the same handle, lock and 0 to 64 checks as the other
        ''' module methods. Any reply other than &amp;H5A returns 216, including a refusal for a
        ''' module that cannot be decremented.
        ''' </summary>
        Friend Function SolnoLor_Module_Decrase(ByVal pHandle As Int64, ByVal pModule As UShort) As Int64

            Dim InBuff(24) As Byte
            Dim OutBuff(23) As Byte
            Dim RCode As Int64 = UK_ERROR_CODE.ERR_SUCCESS

            If (0 = pHandle) Then
                Return &HA0102
            End If

            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If

            If (64 < pModule) Then
                Return 204 '算法项的值大于64
            End If
            InBuff(0) = CByte(pModule)
            InBuff(1) = 1

            ' execute the command
            RCode = commLayer.Protocol_SecExchange(pHandle, enmAppCommand.Dongle_DECREASE, 0, InBuff, OutBuff)
            RCode = GetStatusCode(OutBuff(0))

            If (RCode = UK_ERROR_CODE.STATUS_HAS_DONE) Then
                Return UK_ERROR_CODE.ERR_SUCCESS
            End If

            Return 216
        End Function
        '函数-----------SolnoLor_Write_Arithmetic---------
        '功能-----------写表达式
        '参数-----------1、硬件的语柄; 2、存放表达式的起始地址;
        '             3、表达式存放的空间首地址
        '返回-----------函数操作成功与否标记
        '说明-----------G=A+B<<4|C>>1,H=(G^C)|(C*E)...算法用16bit表示
        '              hi-lo格式为最高位1bit:0 - +result
        '              1 - -result
        '              4bit:01100-----G
        '              01011-----H
        '              10101-----I
        '             10110-----J
        '              11001-----K
        '              11010-----L
        '              11111-----M
        '              00000-----N
        '              3bit:000-----+
        '             001-----减
        '              010-----<<
        '              011----->>
        '              100-----*
        '              101-----^
        '            110-----|
        '             111-----&
        '            最后2bit: 10-A的值
        '             11-B的值
        '              01-C的值
        '             00-D的值
        '例如             表达式-----G=A+B<<4|C>>1的编码
        'hi(01100100)lo(11101101)
        '              256个Byte可以放置128个表达式
        '--------------------------------------
        Private Function CheckAlgValidate(ByVal mAlg() As Char) As Int64
            ' Validates a comma-separated list of expressions before any of them is written.
            ' Spaces are removed into tempAlg, which holds at most 250 characters, and lower-case
            ' a to h are raised to upper case. Each expression is then checked as five fields:
            ' result register A to H, '=', first operand A to H, an operator from ProcArith, and a
            ' second operand that is either a register or a decimal constant 0 to 63. Returns 0 if
            ' every expression passes, 217 for a bad register or input that is too short, 218 for
            ' a missing '=' or operator, 219 or 220 for a misplaced constant, and 221 for a
            ' constant above 63.
            Dim tempAlg(249) As Char
            Dim j As Int64 = 0
            Dim i As Int64 = 0
            Dim AlgLen As Int64 = mAlg.Length
            For i = 0 To AlgLen - 1
                If ((mAlg(i) <> " "c)) Then
                    tempAlg(j) = mAlg(i)
                    j += 1
                End If
            Next
            Dim RegName() As Char = {"A"c, "B"c, "C"c, "D"c, "E"c, "F"c, "G"c, "H"c, "a"c, "b"c, "c"c, "d"c, "e"c, "f"c, "g"c, "h"c, "+"c, "-"c, "<"c, "*"c, "^"c, "|"c, "?"c, "="c, "&"c, "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c, "8"c, "9"c, "0"c, ","c}
            Dim validateflag As Boolean = False
            i = 0
            While i < j
                Dim k As Long = 0
                While k < (RegName.LongLength)
                    If (tempAlg(i) = RegName(k)) Then
                        validateflag = True
                        Exit While
                    End If
                    k += 1
                End While
                If (validateflag = False) Then
                    j = k + 1
                Else
                    validateflag = False
                End If
                If ((tempAlg(i) >= "a"c) And (tempAlg(i) <= "h"c)) Then
                    tempAlg(i) = Char.ToUpper(tempAlg(i))
                End If
                i += 1
            End While
            Dim isResultStartesult As Boolean = True
            Dim ProcSection As Boolean = False
            Dim ProcArith() As Char = {"&"c, "+"c, "-"c, "<"c, "*"c, "^"c, "|"c, "?"c}
            ' Length rules on the space-free length j: fewer than 5 characters returns 217,
            ' exactly 5 (a single expression such as G=A+B) makes the whole input the last
            ' section, and exactly 6 returns 219.
            If (j < 5) Then Return 217
            If (j = 5) Then ProcSection = True
            If (j = 6) Then Return 219
            ' docode_sec is the field number inside the current expression, 1 to 5. A comma resets
            ' it to 1, and finishing field 5 also resets it and clears isResultStartesult, so only
            ' the first expression counts as the start.
            Dim docode_sec As Int64 = 1
            i = 0
            While i < j
                ' ProcSection turns on once i is within five characters of the end and then stays
                ' on. Example: in "G=A+B,H=G*3" (11 characters) it is on from i = 6, so the
                ' constant 3 at i = 10 returns 220. "G=A+3" returns 219 instead, because its
                ' constant is in the first expression.
                If ((i + 5) >= j) Then ProcSection = True

                If (tempAlg(i) = ","c) Then
                    docode_sec = 1
                Else
                    If ((docode_sec = 1)) Then
                        If ((tempAlg(i) < "A"c) Or (tempAlg(i) > "H"c)) Then

                            Return 217
                        End If
                    End If

                    If ((docode_sec = 2)) Then
                        If (tempAlg(i) <> "="c) Then
                            Return 218
                        End If
                    End If

                    If ((docode_sec = 3)) Then
                        If (tempAlg(i) < "A"c) Or (tempAlg(i) > "H"c) Then
                            Return 217
                        End If
                    End If

                    If (docode_sec = 4) Then
                        Dim is_valid_ProcArith_item As Boolean = False
                        Dim k As Long = 0
                        While k < ProcArith.Length
                            If (tempAlg(i) = ProcArith(k)) Then
                                is_valid_ProcArith_item = True
                                Exit While
                            End If
                            k += 1
                        End While
                        If is_valid_ProcArith_item = False Then
                            Return 218
                        End If
                    End If

                    ' 检查右边的操作寄存器和操作符
                    If (docode_sec = 5) Then
                        Dim CalValue As Int32 = 0
                        Dim is_valid_ProcArith_item As Boolean = False
                        Dim k As Int64 = 0
                        While k < ProcArith.Length
                            If (tempAlg(i) = ProcArith(k)) Then
                                is_valid_ProcArith_item = True
                            End If
                            If (tempAlg(i + 1) = ProcArith(k)) Then
                                is_valid_ProcArith_item = True
                            End If
                            k += 1
                        End While
                        ' A second operand that is not a register must be a constant. It is
                        ' refused if it is '=' or if it or the next character is an operator.
                        ' Constants are allowed only in expressions that are neither first nor
                        ' inside the last section; for example "G=A+B,H=G*12,A=H+B" passes.
                        If ((tempAlg(i) < "A"c) Or (tempAlg(i) > "H"c)) Then
                            If (tempAlg(i) = "="c) Then
                                Return 217
                            End If
                            If (is_valid_ProcArith_item = True) Then
                                Return 217
                            End If
                            If (ProcSection = True Or isResultStartesult = True) Then
                                If (isResultStartesult = True) Then
                                    ' "A" Is first section of Expression
                                    Return 219
                                Else
                                    Return 220
                                End If
                            End If
                            ' A comma after the digit means a one-digit constant. Otherwise two
                            ' characters are read as tens and units, and i steps past the second
                            ' one. Example: "12" gives (49 - 48) * 10 + (50 - 48) = 12, while "64"
                            ' gives 64 and returns 221.
                            If (tempAlg(i + 1) = ","c) Then
                                If ((tempAlg(i) < "0"c) Or (tempAlg(i) > "9"c)) Then Return 217
                                CalValue = AscW(tempAlg(i)) - 48
                            Else
                                CalValue = 0
                                CalValue = (AscW(tempAlg(i)) - 48) * 10 + (AscW(tempAlg(i + 1)) - 48)
                                If (CalValue > 63) Then Return 221
                                i += 1
                            End If
                        End If
                    End If
                    If (docode_sec = 5) Then
                        docode_sec = 1
                        isResultStartesult = False
                    Else
                        docode_sec += 1
                    End If
                End If
                i += 1
            End While
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function

        ''' <summary>
        ''' Stores one encoded 16-bit expression at slot item with Dongle_WRITEARITH: the slot goes
        ''' in request byte 0 and Data in bytes 3 and 4, low byte first. Returns 0 or 212.
        ''' </summary>
        Private Function Dongle_WriteArith(ByVal handle As Int64, ByVal item As Int64, ByVal Data As Int32) As Int32
            Dim RetCode As Int64 = UK_ERROR_CODE.ERR_SUCCESS
            Dim InBuff(24) As Byte
            Dim OutBuff(23) As Byte
            ' C-APDU
            InBuff(0) = CByte(item)
            InBuff(3) = CByte(Data)
            InBuff(4) = CByte(Data >> 8)

            ' execute the command
            RetCode = commLayer.Protocol_SecExchange(handle, enmAppCommand.Dongle_WRITEARITH, 0, InBuff, OutBuff)
            RetCode = GetStatusCode(OutBuff(0))

            If (RetCode = UK_ERROR_CODE.STATUS_HAS_DONE) Then
                Return 0
            End If

            Return 212 ' 写模块数据失败
        End Function
        'mStartAddr:起始称链寄存器的位置
        'mAlg:称链表达式
        Private Function WriteAlg(ByVal handle As Int64, ByVal mStartAddr As UShort, ByVal mAlg() As Char) As Boolean
            ' Encodes each expression of a comma-separated list as a 16-bit word and writes the
            ' words to consecutive slots from mStartAddr, one Dongle_WriteArith call per
            ' expression. It repeats CheckAlgValidate's normalising and field checks and returns
            ' False at the first rejected field or failed write, so expressions before that point
            ' are already stored. The word is a sum of fields: result register shifted left 13,
            ' first operand shifted left 10, operator index shifted left 7, then either a second
            ' register shifted left 3 or a constant plus 64, and finally low flag bits for the
            ' first and last expression.
            Dim AlgLen As Int64 = mAlg.Length
            Dim mBuff(249) As Char
            Dim uiValue As Int32 = 0
            Dim byNumOfExpression As Int64 = 0
            Dim mItemIndex As Int64 = 0
            Dim i As Int64 = 0
            For i = 0 To AlgLen - 1
                If (mAlg(i) <> " "c) Then
                    mBuff(mItemIndex) = mAlg(i)
                    mItemIndex += 1
                End If
            Next
            byNumOfExpression = 1
            i = 0
            While mBuff(i) <> ChrW(0)
                If (mBuff(i) = ","c) Then byNumOfExpression += 1
                i += 1
            End While
            Dim RegName() As Char = {"A"c, "B"c, "C"c, "D"c, "E"c, "F"c, "G"c, "H"c, "a"c, "b"c, "c"c, "d"c, "e"c, "f"c, "g"c, "h"c, "+"c, "-"c, "<"c, "*"c, "^"c, "|"c, "?"c, "="c, "&"c, "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c, "8"c, "9"c, "0"c, ","c}
            Dim validateflag As Boolean = False
            i = 0
            Dim k As Int64 = 0
            While i < mItemIndex
                k = 0
                While k < RegName.Length
                    If (mBuff(i) = RegName(k)) Then
                        validateflag = True
                    End If
                    k += 1
                End While
                If (validateflag = False) Then
                    mItemIndex = k + 1
                Else
                    validateflag = False
                End If
                If ((mBuff(i) >= "a"c) And (mBuff(i) <= "h"c)) Then
                    mBuff(i) = Char.ToUpper(mBuff(i))
                End If
                i += 1
            End While

            Dim isResultStartesult As Boolean = True
            Dim ProcSection As Boolean = False
            Dim ProcArith() As Char = {"+"c, "-"c, "<"c, "*"c, "^"c, "&"c, "|"c, "?"c}
            ' Same 5- and 6-character rules as CheckAlgValidate. SolnoLor_Write_Arithmetic runs
            ' that check first, so input shorter than 5 characters does not reach this method.
            If (mItemIndex = 5) Then ProcSection = True
            If (mItemIndex = 6) Then Return False

            Dim offset As Int64 = 0
            uiValue = 0
            ' Expression n (counting from 0) is written to slot mStartAddr + n; offset counts the
            ' expressions written so far.
            Dim regaddress As Int64 = offset + mStartAddr
            i = 0
            k = 1
            While i < mItemIndex
                If (i + 5) >= mItemIndex Then ProcSection = True
                If (mBuff(i) = ","c) Then
                    k = 1
                Else
                    Dim wReg As Int32
                    If (k = 1) Then
                        If (mBuff(i) < "A"c) Or (mBuff(i) > "H"c) Then
                            Return False
                        End If
                        wReg = 0
                        ' Register letters map to 0 to 7 by subtracting 65, the code of 'A'. For
                        ' example, G gives 6, which shifted left 13 adds 49152.
                        wReg = AscW(mBuff(i)) - 65
                        wReg = wReg << 13
                        uiValue += wReg
                        wReg = 0
                    End If
                    If (k = 2) Then
                        If (mBuff(i) <> "="c) Then
                            Return False
                        End If
                    End If
                    ' A=B+C 的格式 赋值的寄存器AnyReg can'tbe used in operation
                    If (k = 3) Then
                        If (mBuff(i) < "A"c) Or (mBuff(i) > "H"c) Then
                            Return False
                        End If
                        wReg = 0
                        wReg = AscW(mBuff(i)) - 65
                        wReg = wReg << 10
                        uiValue += wReg
                        wReg = 0
                    End If
                    If (k = 4) Then
                        Dim is_valid_ProcArith_item As Boolean = False
                        Dim j As Int64 = 0
                        While j < ProcArith.Length
                            If (mBuff(i) = ProcArith(j)) Then
                                is_valid_ProcArith_item = True
                            End If
                            j += 1
                        End While
                        If is_valid_ProcArith_item = False Then
                            Return False
                        End If
                        ' The operator's position in this method's ProcArith list becomes bits 7
                        ' to 9, for example '*' at index 3 adds 384. The search stops at 7, which
                        ' is where '?' sits. CheckAlgValidate's list has a different order, but it
                        ' only tests membership, so the encoding depends only on this list.
                        j = 0
                        While j < 7
                            If (mBuff(i) = ProcArith(j)) Then Exit While
                            j += 1
                        End While
                        wReg = 0
                        wReg = CInt(j)
                        wReg = wReg << 7
                        uiValue += wReg
                        wReg = 0
                    End If
                    If (k = 5) Then
                        Dim CalValue As Int32 = 0
                        Dim is_valid_ProcArith_item As Boolean = False
                        Dim j As Int64 = 0
                        While j < ProcArith.Length
                            If (mBuff(i) = ProcArith(j)) Then
                                is_valid_ProcArith_item = True
                            End If
                            If (mBuff(i + 1) = ProcArith(j)) Then
                                is_valid_ProcArith_item = True
                            End If
                            j += 1
                        End While
                        ' A=A+B 的格式
                        If (mBuff(i) >= "A"c) And (mBuff(i) <= "H"c) Then
                            wReg = 0
                            wReg = AscW(mBuff(i)) - 65
                            wReg = wReg << 3
                            uiValue += wReg
                            wReg = 0
                        Else
                            If (mBuff(i) = "="c) Then
                                Return False
                            End If
                            If (is_valid_ProcArith_item = True) Then
                                Return False
                            End If
                            If (ProcSection = True) Or (isResultStartesult = True) Then
                                ' "A" is first section of Expression
                                Return False
                            End If
                            If (mBuff(i + 1) = ","c) Then
                                If (mBuff(i) < "0"c) Or (mBuff(i) > "9"c) Then Return False
                                CalValue = AscW(mBuff(i)) - 48
                                wReg = 0
                                wReg = CalValue
                                ' Adding 64 sets bit 6, which marks a constant; a register operand
                                ' adds only a multiple of 8 up to 56 and leaves bit 6 clear. For
                                ' example, constant 12 adds 76.
                                wReg = wReg + 64
                                uiValue += wReg
                                wReg = 0
                            Else
                                CalValue = 0
                                CalValue = (AscW(mBuff(i)) - 48) * 10 + (AscW(mBuff(i + 1)) - 48)
                                If (CalValue > 63) Then Return False '算法项的数值 *>63时，为错误
                                i += 1
                                wReg = 0
                                wReg = CalValue
                                wReg = wReg + 64
                                uiValue += wReg
                                wReg = 0
                            End If
                        End If
                    End If
                    ' Flag bits: an expression that is both first and in the last section adds 5,
                    ' a first expression otherwise adds 1, and a later expression in the last
                    ' section adds 4. Worked example: "G=A+B" alone is 49152 + 0 + 0 + 8 + 5 =
                    ' 49165 (&HC00D). The middle expression "H=G*12" is 57344 + 6144 + 384 + 76 =
                    ' 63948 (&HF9CC), with no flag.
                    If (k = 5) Then
                        If isResultStartesult = True Then
                            If ProcSection = True Then
                                wReg = 5
                                uiValue += wReg
                                wReg = 0
                            End If
                        End If
                        If ((isResultStartesult = True) And (ProcSection = False)) Then
                            wReg = 1
                            uiValue += wReg
                            wReg = 0
                        End If
                        If ((ProcSection = True) And (isResultStartesult = False)) Then
                            wReg = 4
                            uiValue += wReg
                            wReg = 0
                        End If
                        ' SwapBuff(2) is a temporary for exchanging SwapBuff(0) and SwapBuff(1);
                        ' uiValue is then rebuilt with SwapBuff(1) as the high byte and
                        ' SwapBuff(0) as the low byte before the write.
                        Dim SwapBuff(2) As Byte
                        SwapBuff(0) = CByte(uiValue)
                        SwapBuff(1) = CByte(uiValue >> 8)
                        SwapBuff(2) = SwapBuff(0)
                        SwapBuff(0) = SwapBuff(1)
                        SwapBuff(1) = SwapBuff(2)
                        uiValue = SwapBuff(1)
                        uiValue <<= 8
                        uiValue += SwapBuff(0)
                        Dim retcode As Int32 = Dongle_WriteArith(handle, regaddress, uiValue)
                        If (retcode <> 0) Then
                            Return False
                        End If
                        offset += 1
                        uiValue = 0
                        regaddress = offset + mStartAddr
                        k = 1
                        isResultStartesult = False
                    Else
                        k += 1
                    End If
                End If
                i += 1
            End While
            Return True
        End Function

        ''' <summary>
        ''' Runs a stored calculation on eight bytes with Dongle_COMPUTE. Type in byte 0 selects the
        ''' calculation (the SolnoLor_Calculate methods pass 1, 2 or 3), ModNumber and Start follow
        ''' in bytes 1 and 2, and buffer8 fills bytes 3 to 10. On success reply bytes 5 to 12
        ''' overwrite buffer8 in place; on failure buffer8 is unchanged and 216 is returned.
        ''' </summary>
        Friend Function Dongle_Compute(ByVal handle As Int64, ByVal Type As Byte, ByVal ModNumber As Byte, ByVal Start As Byte, ByVal buffer8() As Byte) As Int64
            Dim RCode As Int64 = UK_ERROR_CODE.ERR_SUCCESS
            Dim InBuff(24) As Byte
            Dim OutBuff(23) As Byte
            ' C-APDU
            InBuff(0) = Type
            InBuff(1) = ModNumber
            InBuff(2) = Start
            InBuff(3) = buffer8(0)
            InBuff(4) = buffer8(1)
            InBuff(5) = buffer8(2)
            InBuff(6) = buffer8(3)
            InBuff(7) = buffer8(4)
            InBuff(8) = buffer8(5)
            InBuff(9) = buffer8(6)
            InBuff(10) = buffer8(7)

            ' execute the command
            RCode = commLayer.Protocol_SecExchange(handle, enmAppCommand.Dongle_COMPUTE, 0, InBuff, OutBuff)
            RCode = GetStatusCode(OutBuff(0))

            If (RCode = 0) Then
                buffer8(0) = OutBuff(5)
                buffer8(1) = OutBuff(6)
                buffer8(2) = OutBuff(7)
                buffer8(3) = OutBuff(8)
                buffer8(4) = OutBuff(9)
                buffer8(5) = OutBuff(10)
                buffer8(6) = OutBuff(11)
                buffer8(7) = OutBuff(12)
                Return UK_ERROR_CODE.ERR_SUCCESS
            End If

            Return 216 '数据加密/解密失败
        End Function

        ''' <summary>
        ''' The whole list is checked with CheckAlgValidate before WriteAlg writes anything, so an
        ''' invalid list fails with CheckAlgValidate's code (217 to 221) and nothing is stored.
        ''' Start slots 0 to 127 are accepted, matching CALC_MAX_ADDRESS. A failure inside WriteAlg
        ''' returns 65535 without saying which expression failed.
        ''' </summary>
        Friend Function SolnoLor_Write_Arithmetic(ByVal pHandle As Int64, ByVal pStartAddress As UShort, ByVal pBuffer() As Char) As Int64
            If (0 = pHandle) Then
                Return &HA0102
            End If
            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If
            If ((pStartAddress < 0) Or (pStartAddress > 127)) Then
                Return 204
            End If
            Dim algnum_check As Int64
            algnum_check = CheckAlgValidate(pBuffer)
            If (algnum_check <> UK_ERROR_CODE.ERR_SUCCESS) Then
                Return algnum_check
            End If
            If (WriteAlg(pHandle, pStartAddress, pBuffer) = False) Then Return 65535
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function
        '        其中A和B是16位的寄存器值，C和D是一个0～511的算法的模块号，E和F是0～32的两个寄存器的地址号。算法的返回值仍然放置到A和B寄存器中。
        '算法1、2和3的A和B寄存器的初始化操作完全一样。
        '
        '二、函数说明
        '(1) Calculate1
        '函数功能：完成明文到密文的转换
        '函数原型：SolnoLor_Calculate1(
        'long	    pHandle,			//Uniey的语柄
        'long	    pStartAddress,	    //算法所在的起始地址
        'long	    pModule,			//算法的模块号
        'int		pRegisterA,	 		//算法1、2、3的寄存器A
        'int		pRegisterB,			//算法1、2、3的寄存器B
        'int		pRegisterC,			//算法1、2、3的寄存器C
        'int		pRegisterD);		//算法1、2、3的寄存器D
        Friend Function SolnoLor_Calculate1(ByVal pHandle As Int64, ByVal pStartAddress As Int64, ByVal pModule As Int64, _
                                          ByRef pRegisterA As Int32, ByRef pRegisterB As Int32, ByRef pRegisterC As Int32, _
                                          ByRef pRegisterD As Int32) As Int64
            ' Packs registers A to D as big-endian 16-bit pairs into eight bytes, runs compute
            ' type 1 with the module number and start address, and unpacks the eight result bytes
            ' into A to D the same way. Start address and module must both be 0 to 127, or 204 is
            ' returned. Each register comes back in the range 0 to 65535, because it is rebuilt
            ' from two bytes.
            Dim mDataBuff(7) As Byte
            If (0 = pHandle) Then
                Return &HA0102
            End If
            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236 '锁定时标记
            End If
            Dim cmdItem As Byte = 1
            ' Parameter 1
            Dim address_Cal As Byte = CByte(pModule)
            Dim flowAddress As Byte = CByte(pStartAddress)
            If (flowAddress > 127) Then   'CALC_MAX_ADDRESS = 0x7F
                Return 204 '算法起始地址大于0x7F
            End If
            If (address_Cal > 127) Then
                Return 204 '算法的模块号大于0x7F, 算法的模块号是0x00-0x7f
            End If
            mDataBuff(0) = CByte(pRegisterA >> 8)
            mDataBuff(1) = CByte(pRegisterA)
            mDataBuff(2) = CByte(pRegisterB >> 8)
            mDataBuff(3) = CByte(pRegisterB)
            mDataBuff(4) = CByte(pRegisterC >> 8)
            mDataBuff(5) = CByte(pRegisterC)
            mDataBuff(6) = CByte(pRegisterD >> 8)
            mDataBuff(7) = CByte(pRegisterD)
            Dim cmdCal As Int64
            ' A compute failure returns Dongle_Compute's 216 and leaves A to D as the caller
            ' passed them, since they are assigned only after success.
            cmdCal = Dongle_Compute(pHandle, cmdItem, address_Cal, flowAddress, mDataBuff)

            If (0 <> cmdCal) Then Return cmdCal

            ' Example: result bytes &H12 and &H34 give pRegisterA = &H1234.
            pRegisterA = mDataBuff(0)
            pRegisterA <<= 8
            pRegisterA = pRegisterA + mDataBuff(1)
            pRegisterB = mDataBuff(2)
            pRegisterB <<= 8
            pRegisterB = pRegisterB + mDataBuff(3)
            pRegisterC = mDataBuff(4)
            pRegisterC <<= 8
            pRegisterC = pRegisterC + mDataBuff(5)
            pRegisterD = mDataBuff(6)
            pRegisterD <<= 8
            pRegisterD = pRegisterD + mDataBuff(7)

            Return UK_ERROR_CODE.ERR_SUCCESS '= 0
        End Function


        '(2) Calculate2
        '函数功能：完成明文到密文的转换
        '函数原型：SolnoLor_Calculate2(
        'long 		pHandle,		//Uniey的语柄
        'long 		pStartAddress,	//算法2所在的起始地址
        'long 		pSeed,			// 16位的种子
        'int		pRegisterA,		//算法2的寄存器A
        'int		pRegisterB,		//算法2的寄存器B
        'int		pRegisterC,		//算法2的寄存器C
        'int		pRegisterD);	//算法2的寄存器D
        Friend Function SolnoLor_Calculate2(ByVal pHandle As Int64, ByVal pStartAddress As Int64, ByVal pSeed As Int64, _
                                          ByRef pRegisterA As Int32, ByRef pRegisterB As Int32, ByRef pRegisterC As Int32, ByRef pRegisterD As Int32) As Int64
            ' Works like SolnoLor_Calculate1 with compute type 2 and module 0, except that pSeed
            ' is first sent through SolnoLor_Seed. The compute runs only if that exchange
            ' succeeds; otherwise its code (209, or 236 while locked) is returned and the
            ' registers are unchanged.
            Dim mDataBuff(7) As Byte
            Dim cmdItem As Byte = 2
            Dim address_Cal As Byte = 0
            If (0 = pHandle) Then
                Return &HA0102
            End If
            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If
            ' Parameter 1
            Dim flowAddress As Byte = CByte(pStartAddress)
            If (flowAddress > 127) Then  'CALC_MAX_ADDRESS = 0x7F
                Return 204 '算法起始地址大于0x7F
            End If

            If (address_Cal > 127) Then
                Return 204 '算法的模块号大于0x7F
            End If
            mDataBuff(0) = CByte(pRegisterA >> 8)
            mDataBuff(1) = CByte(pRegisterA)
            mDataBuff(2) = CByte(pRegisterB >> 8)
            mDataBuff(3) = CByte(pRegisterB)
            mDataBuff(4) = CByte(pRegisterC >> 8)
            mDataBuff(5) = CByte(pRegisterC)
            mDataBuff(6) = CByte(pRegisterD >> 8)
            mDataBuff(7) = CByte(pRegisterD)
            Dim cmdCal As Int64
            If (cmdItem = 2) Then
                Dim ret As Int64
                Dim regParam1, regParam2, regParam3, regParam4 As UShort
                regParam1 = 0
                regParam2 = 0
                regParam3 = 0
                regParam4 = 0
                ret = SolnoLor_Seed(pHandle, pSeed, regParam1, regParam2, regParam3, regParam4)
                If (ret <> UK_ERROR_CODE.ERR_SUCCESS) Then
                    Return ret
                End If
            End If
            cmdCal = Dongle_Compute(pHandle, cmdItem, address_Cal, flowAddress, mDataBuff)

            If (0 <> cmdCal) Then
                Return cmdCal
            End If
            pRegisterA = mDataBuff(0)
            pRegisterA <<= 8
            pRegisterA = pRegisterA + mDataBuff(1)
            pRegisterB = mDataBuff(2)
            pRegisterB <<= 8
            pRegisterB = pRegisterB + mDataBuff(3)
            pRegisterC = mDataBuff(4)
            pRegisterC <<= 8
            pRegisterC = pRegisterC + mDataBuff(5)
            pRegisterD = mDataBuff(6)
            pRegisterD <<= 8
            pRegisterD = pRegisterD + mDataBuff(7)
            Return UK_ERROR_CODE.ERR_SUCCESS '= 0
        End Function

        Friend Function SolnoLor_Calculate3(ByVal pHandle As Int64, ByVal pStartAddress As Int64, ByVal pModule As Int64, _
                                          ByRef pRegisterA As Int32, ByRef pRegisterB As Int32, ByRef pRegisterC As Int32, _
                                          ByRef pRegisterD As Int32) As Int64
            ' Same as SolnoLor_Calculate1, but with compute type 3.
            Dim mDataBuff(7) As Byte
            If (0 = pHandle) Then
                Return &HA0102
            End If
            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If
            Dim cmdItem As Byte = 3
            ' Parameter 1
            Dim address_Cal As Byte = CByte(pModule)
            Dim flowAddress As Byte = CByte(pStartAddress)
            If (flowAddress > 127) Then
                Return 204 '算法起始地址大于0x7F
            End If
            If (address_Cal > 127) Then
                Return 204 '算法的模块号大于0x7F
            End If
            mDataBuff(0) = CByte(pRegisterA >> 8)
            mDataBuff(1) = CByte(pRegisterA)
            mDataBuff(2) = CByte(pRegisterB >> 8)
            mDataBuff(3) = CByte(pRegisterB)
            mDataBuff(4) = CByte(pRegisterC >> 8)
            mDataBuff(5) = CByte(pRegisterC)
            mDataBuff(6) = CByte(pRegisterD >> 8)
            mDataBuff(7) = CByte(pRegisterD)
            Dim cmdCal As Int64
            cmdCal = Dongle_Compute(pHandle, cmdItem, address_Cal, flowAddress, mDataBuff)
            If (0 <> cmdCal) Then
                Return cmdCal
            End If

            pRegisterA = mDataBuff(0)
            pRegisterA <<= 8
            pRegisterA = pRegisterA + mDataBuff(1)
            pRegisterB = mDataBuff(2)
            pRegisterB <<= 8
            pRegisterB = pRegisterB + mDataBuff(3)
            pRegisterC = mDataBuff(4)
            pRegisterC <<= 8
            pRegisterC = pRegisterC + mDataBuff(5)
            pRegisterD = mDataBuff(6)
            pRegisterD <<= 8
            pRegisterD = pRegisterD + mDataBuff(7)
            Return UK_ERROR_CODE.ERR_SUCCESS '= 0
        End Function
        ''' <summary>
        ''' Derives four 16-bit passwords from pSeed1 and installs them with Dongle_SETUSERPSRD. The
        ''' seed's four bytes, little-endian, are hashed with MD5; the hash's hex text is turned
        ''' back into 16 bytes, and these are folded into 8 with XOR. The eight folded bytes are
        ''' sent in request bytes 3 to 10 and, on success, returned as four little-endian passwords,
        ''' so the same seed always gives the same passwords.
        ''' </summary>
        Friend Function SolnoLor_Generate_New_Password(ByVal pHandle As Int64, ByVal pSeed1 As Int64, ByRef pPassword1 As UShort, ByRef pPassword2 As UShort, ByRef pPassword3 As UShort, ByRef pPassword4 As UShort) As Int64
            Dim mOutBuff(24) As Byte
            Dim OutBuff(23) As Byte
            Dim mKeyBuff(15) As Byte
            Dim CrckBuff(7) As Byte
            Dim password16(31) As Byte
            Dim mSeed(3) As Byte
            Dim i As Int64 = 0
            Dim j As Int64 = 0

            If (0 = pHandle) Then
                Return &HA0102
            End If
            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If
            mSeed(0) = CByte(pSeed1)
            mSeed(1) = CByte(pSeed1 >> 8)
            mSeed(2) = CByte(pSeed1 >> 16)
            mSeed(3) = CByte(pSeed1 >> 24)

            Dim mMD5 As New System.Security.Cryptography.MD5CryptoServiceProvider()
            Dim RetString As String
            ' BitConverter.ToString gives upper-case hex pairs separated by dashes, so once the
            ' dashes are removed 32 ASCII characters remain, one per hex digit.
            RetString = System.BitConverter.ToString(mMD5.ComputeHash(mSeed))
            mMD5.Clear()
            RetString = RetString.Replace("-", "")
            password16 = System.Text.Encoding.Default.GetBytes(RetString)

            i = 0
            While i < 32
                ' Turns each ASCII hex digit into its value: '0' to '9' minus &H30 give 0 to 9,
                ' and 'A' to 'F' lose a further 7. For example, 'C' (&H43) becomes &H13 and then
                ' 12.
                password16(i) -= &H30
                If password16(i) >= &HA Then password16(i) -= 7
                i += 1
            End While

            i = 0
            While i < 16
                ' Pairs of digit values are joined with the first digit as the high nibble, so
                ' "C4" becomes 12 * 16 + 4 = 196.
                mKeyBuff(i) = CByte(password16(2 * i) * 16 + password16(2 * i + 1))
                i += 1
            End While

            Dim datapswbuff(35) As Byte

            j = 0
            While j < 16
                datapswbuff(j * 2) = mKeyBuff(j)
                j += 1
            End While
            j = 0
            While j < 16
                ' XOR fold of 16 bytes into 8: CrckBuff(0) ends as mKeyBuff(0) Xor mKeyBuff(8),
                ' and CrckBuff(7) as mKeyBuff(7) Xor mKeyBuff(15).
                CrckBuff(j Mod 8) = CrckBuff(j Mod 8) Xor mKeyBuff(j)
                j += 1
            End While

            ' C-APDU
            mOutBuff(0) = 68
            mOutBuff(1) = 138
            mOutBuff(2) = 107
            i = 0
            While i < 8
                mOutBuff(i + 3) = CrckBuff(i)
                i += 1
            End While

            ' execute the command
            Dim RetCode As Int64
            RetCode = commLayer.Protocol_SecExchange(pHandle, Solnolor.Net.Definition.enmAppCommand.Dongle_SETUSERPSRD, 0, mOutBuff, OutBuff)
            RetCode = GetStatusCode(OutBuff(0))

            If (0 = RetCode) Then
                ' Each password is the odd byte times 256 plus the even byte. For example,
                ' CrckBuff(0) = &H34 and CrckBuff(1) = &H12 give pPassword1 = &H1234.
                pPassword1 = CrckBuff(1)
                pPassword1 <<= 8
                pPassword1 = CUShort(pPassword1 + CrckBuff(0))
                pPassword2 = CrckBuff(3)
                pPassword2 <<= 8
                pPassword2 = CUShort(pPassword2 + CrckBuff(2))
                pPassword3 = CrckBuff(5)
                pPassword3 <<= 8
                pPassword3 = CUShort(pPassword3 + CrckBuff(4))
                pPassword4 = CrckBuff(7)
                pPassword4 <<= 8
                pPassword4 = CUShort(pPassword4 + CrckBuff(6))
                Return UK_ERROR_CODE.ERR_SUCCESS
            End If
            ' On failure the mapped status code, such as &HA0104, is returned, and the password
            ' outputs keep the caller's values.
            Return RetCode '产生新的Password失败
        End Function
        '函数-----------SolnoLor_Generate_Key---------
        '功能-----------密钥生成函数
        '参数-----------1、硬件的语柄; 2、密钥代号
        '返回-----------函数操作成功与否标记
        '说明-----------3种密钥
        '---------------------------------------
        Friend Function SolnoLor_Generate_Key(ByVal pHandle As Int64, ByVal pKeyNumber As Int64) As Int64
            ' Burns a fresh random 16-byte key into slot 1..3. The key bytes are never returned to
            ' the caller, so the same key cannot be produced again. SolnoLor_Generate_Key_Via_Seed
            ' gives a reproducible key.
            Dim mOutBuff(24) As Byte
            Dim OutBuff(23) As Byte
            Dim mAgentKey(15) As Byte
            Dim i As Int64
            If (0 = pHandle) Then
                Return &HA0102
            End If
            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If
            ' Key slots 1 to 3 match CALC_MAX_KEY_COUNT; any other number returns 224 before a key
            ' is generated.
            If ((pKeyNumber < 1) OrElse (pKeyNumber > 3)) Then
                Return 224 'AgentKey个数大于3
            End If
            Dim tmpRandom As New System.Security.Cryptography.RNGCryptoServiceProvider
            Dim RetCode As Int64
            tmpRandom.GetBytes(mAgentKey)
            tmpRandom.Dispose()

            mOutBuff(0) = CByte(pKeyNumber)
            mOutBuff(1) = 43      ' +
            mOutBuff(2) = 61      ' =
            i = 0
            While i < 16
                mOutBuff(i + 3) = mAgentKey(i)
                i += 1
            End While
            ' execute the command

            RetCode = commLayer.Protocol_SecExchange(pHandle, enmAppCommand.Dongle_AGENTBURN, 0, mOutBuff, OutBuff)
            ' Clear mAgentKey;
            i = 0
            ' The local copy of the key is zeroed straight after the exchange, whether or not the
            ' key accepted it.
            While i < 16
                mAgentKey(i) = 0
                i += 1
            End While
            RetCode = GetStatusCode(OutBuff(0))
            If (0 = RetCode) Then
                Return 0
            End If
            ' A non-&H5A reply returns the mapped status code, not a fixed number.
            Return RetCode
        End Function
        Friend Function SolnoLor_Generate_Key_Via_Seed(ByVal handle As Int64, ByVal pKeyNumber As Int64, ByVal pSeed1 As Int64, ByVal pSeed2 As Int64, ByVal pSeed3 As Int64, ByVal pSeed4 As Int64) As Int64
            ' Uses the same command as SolnoLor_Generate_Key, but the 16 key bytes are the four
            ' seeds, each little-endian, so equal seeds always send equal bytes. And 255 keeps
            ' each byte in range, so only the low 32 bits of each seed are used.
            Dim mOutBuff(24) As Byte
            Dim OutBuff(23) As Byte
            If (0 = handle) Then
                Return &HA0102
            End If
            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If
            If ((pKeyNumber < 1) OrElse (pKeyNumber > 3)) Then
                Return 224 'AgentKey个数大于3
            End If
            mOutBuff(0) = CByte(pKeyNumber)
            mOutBuff(1) = 43      ' +
            mOutBuff(2) = 61      ' =
            ' Little-endian per seed: pSeed1 = &H11223344 puts &H44, &H33, &H22 and &H11 into
            ' bytes 3 to 6.
            mOutBuff(3) = CByte(pSeed1 And 255)
            mOutBuff(4) = CByte((pSeed1 >> 8) And 255)
            mOutBuff(5) = CByte((pSeed1 >> 16) And 255)
            mOutBuff(6) = CByte((pSeed1 >> 24) And 255)
            mOutBuff(7) = CByte(pSeed2 And 255)
            mOutBuff(8) = CByte((pSeed2 >> 8) And 255)
            mOutBuff(9) = CByte((pSeed2 >> 16) And 255)
            mOutBuff(10) = CByte((pSeed2 >> 24) And 255)
            mOutBuff(11) = CByte(pSeed3 And 255)
            mOutBuff(12) = CByte((pSeed3 >> 8) And 255)
            mOutBuff(13) = CByte((pSeed3 >> 16) And 255)
            mOutBuff(14) = CByte((pSeed3 >> 24) And 255)
            mOutBuff(15) = CByte(pSeed4 And 255)
            mOutBuff(16) = CByte((pSeed4 >> 8) And 255)
            mOutBuff(17) = CByte((pSeed4 >> 16) And 255)
            mOutBuff(18) = CByte((pSeed4 >> 24) And 255)
            ' execute the command
            Dim RetCode As Int64

            RetCode = commLayer.Protocol_SecExchange(handle, enmAppCommand.Dongle_AGENTBURN, 0, mOutBuff, OutBuff)

            RetCode = GetStatusCode(OutBuff(0))
            If (0 = RetCode) Then
                Return 0
            End If

            Return RetCode
        End Function

        ''' <summary>
        ''' Encrypts or decrypts one 8-byte block on the key with the EPS_TEA_ENDE command. The
        ''' request holds the mode in byte 0 (SolnoLor_Encrypt passes 1, SolnoLor_Decrypt passes 2),
        ''' the key slot in byte 1 and the data in bytes 3 to 10. On success the block is replaced
        ''' in place by reply bytes 5 to 12; on failure buffer8 keeps the input and the mapped
        ''' status is returned. Handle and lock checks are left to the callers.
        ''' </summary>
        Friend Function EPS_TEA_EnDe(ByVal handle As Int64, ByVal mode As Byte, ByVal type As Byte, ByVal buffer8() As Byte) As Int64
            Dim mOutBuff(24) As Byte
            Dim OutBuff(23) As Byte
            Dim i As Int32 = 0
            mOutBuff(0) = mode
            mOutBuff(1) = type
            i = 0
            While i < 8
                mOutBuff(i + 3) = buffer8(i)
                i += 1
            End While
            ' execute the command
            Dim RetCode As Int64
            RetCode = commLayer.Protocol_SecExchange(handle, enmAppCommand.EPS_TEA_ENDE, 0, mOutBuff, OutBuff)
            RetCode = GetStatusCode(OutBuff(0))
            If (RetCode = 0) Then
                i = 0
                While i < 8
                    buffer8(i) = OutBuff(i + 5)
                    i += 1
                End While
                Return 0
            End If
            Return RetCode
        End Function
        '            如果AgentKey的类型为0x02、0x03或0x07，则可以使用同一个硬件加密和不同型号的其它硬件解密。
        '        
        '        (1) 其中pHandle：硬件的语柄；
        '        pBufferLength：加密数据缓冲区的长度；
        '        pKeyNumber：使用第几个密钥；
        '        pBuffer：加密数据缓冲区首地址；
        '        算法说明
        '        Unikey使用TEA算法，要加密的明文是64bits，如果pBufferLength超过8，则进行8字节对齐操作，也就是说，不足8字节，按8字节处理。
        '        密钥是128bits，用户产生密钥的时候，只需要自己放置16Bytes的密钥在硬件中即可。
        Friend Function SolnoLor_Encrypt(ByVal pHandle As Int64, ByVal pBufferLength As Int64, ByVal pKeyNumber As Int64, ByVal pBuffer() As Byte) As Int64
            ' Encrypts pBuffer in place, eight bytes per exchange, with key slot 1 to 3.
            ' pBufferLength must be a multiple of 8, so len_of_Crypt is simply the block count: 24
            ' bytes take three exchanges, and 0 bytes take none and return 0. A failed block
            ' returns 228, with earlier blocks already encrypted and later ones untouched.
            Dim len_of_Crypt As Int64 = (pBufferLength + 8 - 1) \ 8
            Dim numofKey As Byte = CByte(pKeyNumber)
            Dim ModeofCode As Byte = 1
            Dim mCryptBuff(7) As Byte
            Dim loop_i As Int64
            If (0 = pHandle) Then
                Return &HA0102
            End If
            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If
            ' The length is checked before the slot, so a bad length returns 204 even when the
            ' slot is also out of range.
            If ((pBufferLength Mod 8) <> 0) Then
                Return 204 'must be multible of 8
            End If
            If ((numofKey < 1) OrElse (numofKey > 3)) Then
                Return 224 'AgentKey个数大于3
            End If

            Dim RetCode As Int64
            loop_i = 0
            While (loop_i < len_of_Crypt)
                Dim j As Int64 = 0
                While (j < 8)
                    mCryptBuff(j) = pBuffer(loop_i * 8 + j)
                    j += 1
                End While

                RetCode = EPS_TEA_EnDe(pHandle, ModeofCode, numofKey, mCryptBuff)

                If (RetCode <> 0) Then
                    Return 228
                End If
                j = 0
                While (j < 8)
                    pBuffer(loop_i * 8 + j) = mCryptBuff(j)
                    j += 1
                End While
                loop_i += 1
            End While
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function
        '        (2) 其中pHandle：硬件的语柄；
        'pBufferLength：加密数据缓冲区的长度；
        'pKeyNumber：使用第几个密钥；
        'pBuffer：加密数据缓冲区首地址
        Friend Function SolnoLor_Decrypt(ByVal pHandle As Int64, ByVal pBufferLength As Int64, ByVal pKeyNumber As Int64, ByVal pBuffer() As Byte) As Int64
            ' Mirror of SolnoLor_Encrypt with mode 2; the same length and key-slot rules apply.
            Dim len_of_Crypt As Int64 = (pBufferLength + 8 - 1) \ 8
            Dim numofKey As Byte = CByte(pKeyNumber)
            Dim ModeofCode As Byte = &H2
            Dim mCryptBuff(7) As Byte
            Dim loop_i As Int64
            If (0 = pHandle) Then
                Return &HA0102
            End If
            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If
            If ((pBufferLength Mod 8) <> 0) Then
                Return 204 'must be multible of 8
            End If
            If ((numofKey < 1) OrElse (numofKey > 3)) Then
                Return 224 'AgentKey个数大于3
            End If
            Dim RetCode As Int64
            loop_i = 0
            While (loop_i < len_of_Crypt)
                For j As Int64 = 0 To 7
                    mCryptBuff(j) = pBuffer(loop_i * 8 + j)
                Next
                RetCode = EPS_TEA_EnDe(pHandle, ModeofCode, numofKey, mCryptBuff)

                If (RetCode <> 0) Then
                    Return 228

                End If
                For j As Int64 = 0 To 7
                    pBuffer(loop_i * 8 + j) = mCryptBuff(j)
                Next
                loop_i += 1
            End While
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function
        ''' <summary>
        ''' Hashes the characters of the whole pBuffer array, encoded as ASCII, with MD5, and writes
        ''' the 16 digest bytes back into pBuffer(0 to 15) as characters with codes 0 to 255.
        ''' pBuffer therefore needs at least 16 elements. The key is not contacted, but the handle
        ''' and lock checks still apply.
        ''' </summary>
        Friend Function SolnoLor_MD5(ByVal pHandle As Int64, ByVal pBufferLength As Int64, ByVal pBuffer() As Char) As Int64
            Dim RealArray(31) As Byte
            Dim uLoop As Int64 = 0
            If (0 = pHandle) Then
                Return &HA0102
            End If
            If (1 = KeyDefinition.FLAG_LOCK) Then
                Return 236
            End If
            Dim mMD5 As New System.Security.Cryptography.MD5CryptoServiceProvider()
            Dim RetString As String
            RetString = System.BitConverter.ToString(mMD5.ComputeHash(System.Text.Encoding.ASCII.GetBytes(pBuffer)))
            mMD5.Clear()
            RetString = RetString.Replace("-", "")
            RealArray = System.Text.Encoding.Default.GetBytes(RetString)

            uLoop = 0
            While uLoop < 32
                ' This is the same hex-digit-to-value step as in SolnoLor_Generate_New_Password.
                RealArray(uLoop) -= &H30
                If RealArray(uLoop) >= &HA Then
                    RealArray(uLoop) -= &H7
                End If
                uLoop += 1
            End While
            uLoop = 0
            While uLoop < 16
                ' Each character is built from two digit values: a digest starting "C4" puts
                ' ChrW(196) into pBuffer(0).
                pBuffer(uLoop) = ChrW(RealArray(2 * uLoop) * 16 + RealArray(2 * uLoop + 1))
                uLoop += 1
            End While
            Return UK_ERROR_CODE.ERR_SUCCESS

        End Function
        '=========================================================================
        'Function: SolnoLor_Write_UpdateTag
        'Parameters: handle (in) handle for Dongle
        '            pUpdateTag (in) 32 bit unsigned integer Update tag number;
        'Return value: If successful, returns ERR_SUCCESS
        '              If fails, returns ERR_UKEY_WRITE_EEPROM
        'Description:  (1) 写时间变量，用来更新设备
        '==========================================================================
        Friend Function SolnoLor_Write_UpdateTag(ByVal pHandle As Int64, ByVal pUpdateTag As Int64) As Int64
            ' Read-modify-write of the config block: the current 16 bytes are read, bytes 0 to 3
            ' are replaced with the tag, and all 16 are written back, so the lock byte and the
            ' type bytes are kept. A failed read and a failed write both return 227.
            Dim OperationData(15) As Byte
            Dim DataType As Byte = &H10 '16
            Dim DataAddress As Int32 = 480
            If ((0 = pHandle)) Then
                Return &HA0102
            End If
            If ((1 = KeyDefinition.FLAG_LOCK)) Then
                Return 236
            End If
            Dim RetCode As Int64

            RetCode = Dongle_ReadData(pHandle, DataType, DataAddress, OperationData)

            If (RetCode <> UK_ERROR_CODE.ERR_SUCCESS) Then
                Return 227
            End If
            ' Little-endian: pUpdateTag = &H01020304 goes into bytes 0 to 3 as 04 03 02 01.
            OperationData(0) = CByte(pUpdateTag)
            OperationData(1) = CByte(pUpdateTag >> 8)
            OperationData(2) = CByte(pUpdateTag >> 16)
            OperationData(3) = CByte(pUpdateTag >> 24)
            RetCode = Dongle_WriteData(pHandle, DataType, DataAddress, OperationData)
            If (RetCode <> UK_ERROR_CODE.ERR_SUCCESS) Then
                Return 227 '写UpdateTag失败
            End If

            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function
        '==================================================
        'Function: SolnoLorReadUpdateTag
        'Parameters: handle (in) handle for Dongle
        '            pUpdateTag (out) 32 bit unsigned integer 4 Byte Update tag number
        'Return value: If successful, returns ERR_SUCCESS
        '              If fails, returns ERR_UKEY_READ_EEPROM
        'Description: (1) 可以写入时间变量，设备内部已经有一个可以支持设备更新
        '             的接口，只要使用此函数获取设备对应的变量，就可以进行。
        '             如果是从服务器上，将这个变量更新到设备中，就可以使设备
        '             升级
        '==================================================
        Friend Function SolnoLor_Read_UpdateTag(ByVal pHandle As Int64, ByRef pUpdateTag As Int64) As Int64
            ' pUpdateTag is cleared first, so it is 0 even after the handle or lock checks fail.
            ' The tag is rebuilt little-endian from bytes 0 to 3, the layout
            ' SolnoLor_Write_UpdateTag stores. A failed read returns 226.
            Dim OperationData(15) As Byte
            Dim DataType As Byte = &H10
            Dim DataAddress As Int64 = 480
            pUpdateTag = 0
            If ((0 = pHandle)) Then
                Return &HA0102
            End If
            If ((1 = KeyDefinition.FLAG_LOCK)) Then
                Return 236
            End If
            Dim RetCode As Int64
            RetCode = Dongle_ReadData(pHandle, DataType, DataAddress, OperationData)
            If (RetCode = UK_ERROR_CODE.ERR_SUCCESS) Then
                pUpdateTag = OperationData(3)
                pUpdateTag <<= 8
                pUpdateTag = pUpdateTag + OperationData(2)
                pUpdateTag <<= 8
                pUpdateTag = pUpdateTag + OperationData(1)
                pUpdateTag <<= 8
                pUpdateTag = pUpdateTag + OperationData(0)
                Return UK_ERROR_CODE.ERR_SUCCESS
            End If

            Return 226 '读UpdateTag失败
        End Function
        '--------函数------Dongle_Set_Time---------------
        '-家火设置 Dongle_Set_Time新加火家火
        '--------参数-----硬件依柄handle, buffer8 8位
        '--------返回-----ERR_SUCCESS 成功, error: 失败
        '--------说明-----无

        Friend Function Dongle_Set_Time(ByVal handle As Int64, ByVal buffer7() As Byte) As Int64
            ' Sends seven time bytes in request bytes 3 to 9 with Dongle_SetTime. Both callers use
            ' the layout year offset, month, day, zero weekday byte, hour, minute, second. No
            ' handle or lock check is made here; on failure the mapped status is returned.
            Dim RetCode As Int64 = UK_ERROR_CODE.ERR_SUCCESS
            Dim InBuff(24) As Byte
            Dim OutBuff(23) As Byte
            ' C-APDU
            Dim i As Int64 = 0
            i = 0
            While i < 7
                InBuff(i + 3) = buffer7(i)
                i += 1
            End While
            ' execute the command
            RetCode = commLayer.Protocol_SecExchange(handle, enmAppCommand.Dongle_SetTime, 0, InBuff, OutBuff)
            RetCode = GetStatusCode(OutBuff(0))
            If (0 = RetCode) Then
                Return UK_ERROR_CODE.ERR_SUCCESS
            End If

            Return RetCode
        End Function
        ''' <summary>
        ''' Reads the key's clock from reply bytes 5 to 11 into buffer7(0 to 6), in the seven-byte
        ''' layout that Dongle_Set_Time sends, so index 3 is the weekday slot and the hour is at
        ''' index 4. Callers that pass 16-byte buffers get only the first seven entries changed.
        ''' </summary>
        Friend Function Dongle_Get_Time(ByVal handle As Int64, ByVal buffer7() As Byte) As Int64
            Dim InBuff(24) As Byte
            Dim OutBuff(23) As Byte
            ' C-APDU
            Dim i As Int64 = 0
            Dim RetCode As Int64
            ' execute the command
            RetCode = commLayer.Protocol_SecExchange(handle, enmAppCommand.Dongle_GetTime, 0, InBuff, OutBuff)
            RetCode = GetStatusCode(OutBuff(0))
            If (RetCode = UK_ERROR_CODE.STATUS_HAS_DONE) Then
                i = 0
                While i < 7
                    buffer7(i) = OutBuff(i + 5)
                    i += 1
                End While
                Return UK_ERROR_CODE.ERR_SUCCESS
            End If
            Return RetCode
        End Function
        '        (2) 其中pHandle：Dongle的语柄；
        'pYear：2位的年，可取的值为：00-99，
        '        00-50为2000～2050年，50-99为1950-1999年；
        'pMonth：月，取值范围为01-12的整数；
        'pDay：日，取值范围为0～31的整数；
        'pHour：小时，取值范围为00-24的整数；
        'pMinute：分钟，取值范围为00-59的整数；
        'pSecond：秒，取值范围为00-59的整数
        Friend Function SolnoLor_Set_Time(ByVal pHandle As Int64, ByVal pYear As Int64, ByVal pMonth As Int64, ByVal pDay As UShort, ByVal pHour As UShort, ByVal pMinute As UShort, ByVal pSecond As UShort) As Int64
            ' Every field must be non-zero, so year 0, hour 0, minute 0 and second 0 all return
            ' 65535; no upper bounds are checked here. A failed write returns 231. The clock is
            ' then read back into Return_buffer, and 230 is returned if that read fails.
            Dim RetCode As Int64
            Dim mBuff(6) As Byte
            Dim Return_buffer(6) As Byte
            If ((0 = pHandle)) Then
                Return &HA0102
            End If
            If ((1 = KeyDefinition.FLAG_LOCK)) Then
                Return 236
            End If
            If (pYear = 0) Then
                Return 65535 '时间的值不在有效的区间之间
            End If
            If (pMonth = 0) Then
                Return 65535 '时间的值不在有效的区间之间
            End If
            If (pDay = 0) Then
                Return 65535 '时间的值不在有效的区间之间
            End If
            If (pHour = 0) Then
                Return 65535 '时间的值不在有效的区间之间
            End If
            If (pMinute = 0) Then
                Return 65535 '时间的值不在有效的区间之间
            End If
            If (pSecond = 0) Then
                Return 65535 '时间的值不在有效的区间之间
            End If
            ' Byte 0 takes the same two-digit year offset that SolnoLor_Set_Time_Now stores as
            ' Year - 2000. Byte 3, the weekday slot, is always sent as 0.
            mBuff(0) = CByte(pYear)
            mBuff(1) = CByte(pMonth)
            mBuff(2) = CByte(pDay)
            mBuff(3) = &H0 'ml.wdays
            mBuff(4) = CByte(pHour)
            mBuff(5) = CByte(pMinute)
            mBuff(6) = CByte(pSecond)
            RetCode = Dongle_Set_Time(pHandle, mBuff)
            If (0 <> RetCode) Then
                Return 231 '写EEPROM失败
            End If
            ''PC时间写入软件狗中，写完之后马上读出进行比对
            RetCode = Dongle_Get_Time(pHandle, Return_buffer)
            If RetCode <> UK_ERROR_CODE.ERR_SUCCESS Then
                Return 230 '写时间的参数回读比较失败
            End If
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function
        ''' <summary>
        ''' Takes the PC's local time from DateTime.Now, stores Year - 2000 in byte 0 and writes it
        ''' like SolnoLor_Set_Time. CByte can convert Year - 2000 only for years 2000 to 2255. The
        ''' read-back reuses mBuff, and only its result code affects the return value.
        ''' </summary>
        Friend Function SolnoLor_Set_Time_Now(ByVal pHandle As Int64) As Int64
            Dim RetCode As Int64
            Dim mBuff(6) As Byte

            If ((0 = pHandle)) Then
                Return &HA0102
            End If
            If ((1 = KeyDefinition.FLAG_LOCK)) Then
                Return 236
            End If
            Dim m_now As DateTime
            m_now = DateTime.Now
            mBuff(0) = CByte(m_now.Year - 2000)
            mBuff(1) = CByte(m_now.Month)
            mBuff(2) = CByte(m_now.Day)
            mBuff(3) = &H0 'ml.wdays
            mBuff(4) = CByte(m_now.Hour)
            mBuff(5) = CByte(m_now.Minute)
            mBuff(6) = CByte(m_now.Second)
            RetCode = Dongle_Set_Time(pHandle, mBuff)
            If (0 <> RetCode) Then
                Return 231 '写EEPROM失败
            End If
            ''PC时间写入软件狗中，写完之后马上读出进行比对
            RetCode = Dongle_Get_Time(pHandle, mBuff)
            If RetCode <> UK_ERROR_CODE.ERR_SUCCESS Then
                Return 230 '写时间的参数回读比较失败
            End If
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function
        ''' <summary>
        ''' Copies clock bytes 0, 1, 2, 4, 5 and 6 to the outputs and skips byte 3, the weekday
        ''' slot. A failed read returns 230 and leaves the outputs unchanged.
        ''' </summary>
        Friend Function SolnoLor_Get_Time(ByVal pHandle As Int64, ByRef pYear As Int64, ByRef pMonth As Int64, ByRef pDay As UShort, ByRef pHour As UShort, ByRef pMinute As UShort, ByRef pSecond As UShort) As Int64
            Dim RetCode As Int64
            Dim mBuffer(6) As Byte
            If ((0 = pHandle)) Then
                Return &HA0102
            End If
            If ((1 = KeyDefinition.FLAG_LOCK)) Then
                Return 236
            End If
            RetCode = Dongle_Get_Time(pHandle, mBuffer)
            If (0 <> RetCode) Then
                Return 230 '读时间值失败
            End If
            pYear = mBuffer(0)
            pMonth = mBuffer(1)
            pDay = mBuffer(2)
            pHour = mBuffer(4)
            pMinute = mBuffer(5)
            pSecond = mBuffer(6)
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function
        ''' <summary>
        ''' Clears a time-module record by writing 16 zero bytes to DataType 15 at address 16 *
        ''' module. Modules 0 to 31 are accepted, &amp;HA0104 is returned otherwise, so addresses
        ''' run from 0 to 496. Clearing byte 0 lets a start time be set again, since the start
        ''' setters refuse a record whose byte 0 is non-zero.
        ''' </summary>
        Friend Function SolnoLor_Erase_Time_Module(ByVal pHandle As Int64, ByVal pModule As Int64) As Int64
            Dim OperationData(15) As Byte
            Dim DataType As Byte = &HF 'EEPROM_APP_READ_WRITE '15
            Dim DataAddress As UShort
            Dim usModule As Byte = CByte(pModule)
            If ((0 = pHandle)) Then
                Return &HA0102
            End If
            If ((1 = KeyDefinition.FLAG_LOCK)) Then
                Return 236
            End If
            If ((usModule >= &H20)) Then
                Return &HA0104
            End If
            DataAddress = CUShort(16 * usModule) '0x10是读时间的项目地址

            Dim RetCode As Int64
            RetCode = Dongle_WriteData(pHandle, DataType, DataAddress, OperationData)

            If (RetCode <> UK_ERROR_CODE.ERR_SUCCESS) Then
                Return 232 '擦出时间项的时候失败
            End If
            Return UK_ERROR_CODE.ERR_SUCCESS     ' = 0;
        End Function
        ''' <summary>
        ''' Read-modify-write of one 16-byte time record at DataType 15, address 16 * index. Bytes 0
        ''' to 3 hold the start (year offset, month, day, hour). Byte 4 is &amp;HAA when bytes 8 to
        ''' 11 hold a duration in hours; otherwise bytes 8 to 11 hold an end time in the start's
        ''' order. Type 0 writes the PC time as the start, 1 the start from buf4, 2 the end from
        ''' buf4, 3 the duration, and &amp;HFF the key's clock as the start. Any other Type writes
        ''' the record back unchanged. Returns the read or write code.
        ''' </summary>
        Friend Function Macro_Set_Time_Module(ByVal handle As Int64, ByVal index As Int32, ByVal Type As Int32, ByVal days As Int32, ByVal hours As Int32, ByVal buf4() As Byte) As Int64
            Dim DataAddress As UShort    ' EEPROM_APP_READ_WRITE;
            Dim RetCode As Int64
            Dim buffer(15) As Byte
            DataAddress = CUShort(16 * index)    '0x10是读时间的项目地址
            RetCode = Dongle_ReadData(handle, 15, DataAddress, buffer)  'DataType:15
            If (RetCode <> 0) Then
                Return RetCode
            End If

            Select Case Type
                Case 0 ' 写电脑时间到硬件模块
                    Dim m_now As DateTime
                    m_now = DateTime.Now
                    ' The PC hour goes into both byte 3 and byte 4, so this also replaces any &HAA
                    ' duration mark in byte 4.
                    buffer(0) = CByte(m_now.Year - 2000)
                    buffer(1) = CByte(m_now.Month)
                    buffer(2) = CByte(m_now.Day)
                    buffer(3) = CByte(m_now.Hour)
                    buffer(4) = CByte(m_now.Hour)
                Case 1 ' 写Buf中的时间到模块起始时间
                    buffer(0) = buf4(0)
                    buffer(1) = buf4(1)
                    buffer(2) = buf4(2)
                    buffer(3) = buf4(3)
                Case 2 ' 写Buf中的时间到模块终止时间
                    ' Clearing byte 4 removes the &HAA mark, so readers take bytes 8 to 11 as an
                    ' end time and no longer as a duration.
                    buffer(4) = 0
                    buffer(8) = buf4(0)
                    buffer(9) = buf4(1)
                    buffer(10) = buf4(2)
                    buffer(11) = buf4(3)
                Case 3 ' 写days提前量到时间模块
                    Dim usHours As Long

                    buffer(4) = &HAA '0xaa是给时间的标志
                    ' usHours = days * 24 + hours, for example 30 days and 5 hours give 725.
                    ' Macro_Compare_Time_Module and SolnoLor_Get_Module_End_Time read bytes 8 to
                    ' 11 back as a little-endian hour count.
                    usHours = days * 24 + hours
                    buffer(8) = CByte(usHours)
                    buffer(9) = CByte(usHours >> 8)
                    buffer(10) = CByte(usHours >> 16)
                    buffer(11) = CByte(usHours >> 24)

                Case &HFF ' 把硬件时间写到模块时间
                    Dim ktime(6) As Byte

                    ' The key clock keeps the weekday at index 3, so its hour at index 4 goes into
                    ' record byte 3, giving the same year, month, day, hour layout as the other
                    ' types.
                    Dongle_Get_Time(handle, ktime)
                    buffer(0) = ktime(0)
                    buffer(1) = ktime(1)
                    buffer(2) = ktime(2)
                    buffer(3) = ktime(4)
            End Select
            RetCode = Dongle_WriteData(handle, 15, DataAddress, buffer)

            Return RetCode
        End Function
        ''' <summary>
        ''' Adds hours + day * 24 to the start in buf_s and writes the resulting end into buf_e. It
        ''' uses 24-hour days, 30-day months and 12-month years, and each unit wraps to 0, so day 30
        ''' and month 12 never appear. Example: start {24, 12, 29, 20} plus 10 hours gives hour 30
        ''' Mod 24 = 6, day (1 + 29) Mod 30 = 0, month (1 + 12) Mod 12 = 1 and year 24 + 1, so the
        ''' end is {25, 1, 0, 6}.
        ''' </summary>
        Friend Sub IncTime(ByVal buf_s() As Byte, ByVal buf_e() As Byte, ByVal hours As Int64, ByVal day As Int64)
            buf_e(3) = CByte((((buf_s(3)) + hours + day * 24) Mod 24))
            buf_e(2) = CByte((((buf_s(3)) + hours + day * 24) \ 24 + (buf_s(2))) Mod 30)
            buf_e(1) = CByte(((((buf_s(3)) + hours + day * 24) \ 24 + (buf_s(2))) \ 30 + (buf_s(1))) Mod 12)
            Dim d As Byte
            d = CByte(((((buf_s(3)) + hours + day * 24) \ 24 + (buf_s(2))) \ 30 + (buf_s(1))) \ 12)
            buf_e(0) = CByte(buf_s(0) + d)
        End Sub
        ''' <summary>
        ''' Converts both times to hours using 365-day years and 30-day months, then splits left
        ''' minus right into whole days dd and leftover hours hh. Example: left {24, 3, 10, 12} and
        ''' right {24, 3, 8, 6} differ by 2 * 24 + 6 = 54 hours, giving dd = 2 and hh = 6.
        ''' </summary>
        Private Sub SubTime(ByVal left() As Byte, ByVal right() As Byte, ByRef dd As Int64, ByRef hh As UShort)
            Dim D, H As Int64
            dd = 0
            hh = 0
            Dim buff_b As Int64
            Dim buff_e As Int64
            buff_b = left(0) * 365 * 24 + left(1) * 30 * 24 + left(2) * 24 + left(3)
            buff_e = right(0) * 365 * 24 + right(1) * 30 * 24 + right(2) * 24 + right(3)
            D = buff_b - buff_e
            H = D
            dd = H \ 24
            hh = CUShort(H Mod 24)
        End Sub

        ''' <summary>
        ''' Checks a time t against the start and end of record index and reports the time
        ''' remaining. Type selects t: 0 from buf4, 1 from the key's clock (with its hour taken from
        ''' index 4), and 2 from the PC clock. t before the start returns 233 and t after the end
        ''' returns 235, both with dd and hh set to 0. Otherwise SolnoLor's SubTime gives end minus
        ''' t in dd and hh, and 0 is returned. ret is changed only if the caller passed a non-zero
        ''' value; the callers in this class pass 0.
        ''' </summary>
        Friend Function Macro_Compare_Time_Module(ByVal handle As Int64, ByVal index As Int32, ByVal Type As Int32, ByVal buf4() As Byte, ByRef ret As Int64, ByRef dd As Int64, ByRef hh As UShort) As Int64
            Dim start_t(3) As Byte
            Dim end_t(3) As Byte
            Dim t(4) As Byte
            Dim buffer(15) As Byte
            Select Case Type
                Case 0
                    t(0) = buf4(0)
                    t(1) = buf4(1)
                    t(2) = buf4(2)
                    t(3) = buf4(3)
                Case 1
                    Dim RetCode As Int64
                    RetCode = Dongle_Get_Time(handle, buffer)
                    If (RetCode <> 0) Then
                        Return RetCode
                    End If
                    t(0) = buffer(0)
                    t(1) = buffer(1)
                    t(2) = buffer(2)
                    t(3) = buffer(4)
                Case 2
                    Dim m_now As DateTime
                    m_now = DateTime.Now
                    t(0) = CByte(m_now.Year - 2000)
                    t(1) = CByte(m_now.Month)
                    t(2) = CByte(m_now.Day)
                    t(3) = CByte(m_now.Hour)
                    t(4) = CByte(m_now.Hour)
            End Select
            Dim RetCode2 As Int64
            Dim DataAddress As Int32 = 16 * index
            RetCode2 = Dongle_ReadData(handle, 15, DataAddress, buffer)
            If RetCode2 <> 0 Then Return RetCode2
            start_t(0) = buffer(0)
            start_t(1) = buffer(1)
            start_t(2) = buffer(2)
            start_t(3) = buffer(3)

            end_t(0) = buffer(8)
            end_t(1) = buffer(9)
            end_t(2) = buffer(10)
            end_t(3) = buffer(11)

            ' Duration record: bytes 8 to 11 are read as a little-endian hour count, so D5 02 00
            ' 00 gives 725, and end_t is replaced by the start plus 725 hours through IncTime.
            If (buffer(4) = &HAA) Then
                Dim Time2 As Int64
                Time2 = end_t(3)
                Time2 <<= 8
                Time2 = Time2 + (end_t(2))
                Time2 <<= 8
                Time2 = Time2 + (end_t(1))
                Time2 <<= 8
                Time2 = Time2 + (end_t(0))
                IncTime(start_t, end_t, Time2, 0)
            End If

            ' Field-by-field comparison from the year down, where the first differing field
            ' decides. Example: t = {24, 5, 1, 0} against start {24, 4, 30, 23} stops at the
            ' month, since 5 > 4, so t is not before the start even though its day is smaller. The
            ' end check below works the same way with the comparison reversed.
            For i As Byte = 0 To 3
                If (t(i) < start_t(i)) Then
                    If (ret <> 0) Then
                        ret = 233
                    End If
                    dd = 0
                    hh = 0
                    Return 233 '不在算法允许的开始时间之间
                End If
                If (t(i) > start_t(i)) Then Exit For
            Next

            For i As Byte = 0 To 3
                If (t(i) > end_t(i)) Then
                    If (ret <> 0) Then
                        ret = 235 '算法已经超时
                    End If
                    dd = 0
                    hh = 0
                    Return 235 '算法已经超时
                End If
                If (t(i) < end_t(i)) Then
                    Exit For
                End If
            Next
            If (ret <> 0) Then
                ret = UK_ERROR_CODE.ERR_SUCCESS
            End If
            SubTime(end_t, t, dd, hh)
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function

        Friend Function SolnoLor_Set_Time_Module_Start_Time(ByVal pHandle As Int64, ByVal pModule As Int64, ByVal pYear As UShort, ByVal pMonth As UShort, ByVal pDay As UShort, ByVal pHour As UShort) As Int64
            ' The start can be set only once: a record with a non-zero start year returns 205
            ' until SolnoLor_Erase_Time_Module clears it.
            Dim mBuffer(15) As Byte
            Dim mTempBuffer(3) As Byte
            Dim usModule As Byte = CByte(pModule)
            Dim need_protect As Int64 = 1
            Dim RetCode As Int64

            ' The fields are packed before the checks; Macro_Set_Time_Module type 1 copies them
            ' into record bytes 0 to 3.
            mTempBuffer(0) = CByte(pYear)
            mTempBuffer(1) = CByte(pMonth)
            mTempBuffer(2) = CByte(pDay)
            mTempBuffer(3) = CByte(pHour)
            If ((0 = pHandle)) Then
                Return &HA0102
            End If
            If ((1 = KeyDefinition.FLAG_LOCK)) Then
                Return 236
            End If
            If ((usModule >= &H20)) Then
                Return &HA0104
            End If
            ' Reads the same record that Macro_Set_Time_Module rewrites, at DataType 15, address
            ' 16 * module, to find out whether a start is already set.
            RetCode = Dongle_ReadData(pHandle, 15, CUShort(16 * usModule), mBuffer)
            If (RetCode <> 0) Then
                Return 232 '读模块超时
            End If
            ' need_protect is fixed at 1, so the one-time check and the Dongle_PPUser calls always
            ' run: 3 before the write and 0 after it. The 0 call runs even when the write failed.
            If (need_protect) Then
                If (mBuffer(0)) Then Return 205 '重复设置超时时间的操作
                Dongle_PPUser(pHandle, &H3)
            End If

            RetCode = Macro_Set_Time_Module(pHandle, usModule, 1, 0, 0, mTempBuffer)

            If (need_protect) Then Dongle_PPUser(pHandle, &H0)
            If (RetCode <> 0) Then
                Return 232 '写起始时间失败
            End If
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function

        ''' <summary>
        ''' Same sequence as SolnoLor_Set_Time_Module_Start_Time, but Macro_Set_Time_Module type
        ''' &amp;HFF copies the key's own clock into the start, and mTempBuffer's contents are not
        ''' read for that type.
        ''' </summary>
        Friend Function SolnoLor_Set_Time_Module_Start_Time_Now(ByVal pHandle As Int64, ByVal pModule As Int64) As Int64
            Dim mBuffer(15) As Byte
            Dim mTempBuffer(3) As Byte
            Dim usModule As Byte = CByte(pModule)
            Dim need_protect As Int64 = 1
            Dim RetCode As Int64
            If ((0 = pHandle)) Then
                Return &HA0102
            End If
            If ((1 = KeyDefinition.FLAG_LOCK)) Then
                Return 236
            End If
            If ((usModule >= &H20)) Then
                Return &HA0104
            End If
            RetCode = Dongle_ReadData(pHandle, 15, CUShort(16 * usModule), mBuffer)
            If (RetCode <> 0) Then
                Return 232 '读模块超时
            End If
            If (need_protect) Then
                If (mBuffer(0)) Then Return 205 '重复设置超时时间的操作
                Dongle_PPUser(pHandle, &H3)
            End If
            RetCode = Macro_Set_Time_Module(pHandle, usModule, &HFF, 0, 0, mTempBuffer)
            If (need_protect) Then Dongle_PPUser(pHandle, &H0)
            If (RetCode <> 0) Then
                Return 232 '写起始时间失败
            End If
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function
        '函数-----------SolnoLor_Set_Time_Module_Start_Time_Now_PC---------
        '功能------------设置时间模块开始时间使用电脑当前时间
        '参数-----------1、句柄;2、模块号
        '返回-----------函数操作成功与否标记
        '------------------------------------------
        Friend Function SolnoLor_Set_Time_Module_Start_Time_Now_PC(ByVal pHandle As Int64, ByVal pModule As Int64) As Int64
            ' Same sequence again with type 0, so the start comes from the PC's DateTime.Now, and
            ' the hour is also written into record byte 4.
            Dim mBuffer(15) As Byte
            Dim mTempBuffer(3) As Byte
            Dim usModule As Byte = CByte(pModule)
            Dim need_protect As Int64 = 1
            Dim RetCode As Int64
            If ((0 = pHandle)) Then
                Return &HA0102
            End If
            If ((1 = KeyDefinition.FLAG_LOCK)) Then
                Return 236
            End If
            If ((usModule >= &H20)) Then
                Return &HA0104
            End If

            RetCode = Dongle_ReadData(pHandle, 15, CUShort(16 * usModule), mBuffer)
            If (RetCode <> 0) Then
                Return 232 '读模块超时
            End If
            If (need_protect) Then
                If (mBuffer(0)) Then Return 205 '重复设置超时时间的操作
                Dongle_PPUser(pHandle, &H3)
            End If
            RetCode = Macro_Set_Time_Module(pHandle, usModule, &H0, 0, 0, mTempBuffer)
            If (need_protect) Then Dongle_PPUser(pHandle, &H0)
            If (RetCode <> 0) Then
                Return 232 '写起始时间失败
            End If
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function
        '函数-----------SolnoLor_Set_Time_Module_End_Time---------
        '功能-----------配置时间模块结束时间
        '参数-----------1、句柄; 2、模块号; 3～6年月日时
        '返回-----------函数操作成功与否标记
        '说明-----------无
        '---------------------------------
        Friend Function SolnoLor_Set_Time_Module_End_Time(ByVal pHandle As Int64, ByVal pModule As Int64, ByVal pYear As UShort, ByVal pMonth As UShort, ByVal pDay As UShort, ByVal pHour As UShort) As Int64
            ' Writes the end time through Macro_Set_Time_Module type 2, which also clears byte 4
            ' so the record no longer counts as a duration. There is no one-time check and no
            ' Dongle_PPUser bracket, so the end can be rewritten any number of times. Any failure
            ' returns 232.
            Dim mTempBuffer(3) As Byte
            Dim usModule As Byte = CByte(pModule)
            mTempBuffer(0) = CByte(pYear)
            mTempBuffer(1) = CByte(pMonth)
            mTempBuffer(2) = CByte(pDay)
            mTempBuffer(3) = CByte(pHour)
            If ((0 = pHandle)) Then
                Return &HA0102
            End If
            If ((1 = KeyDefinition.FLAG_LOCK)) Then
                Return 236
            End If
            Dim RetCode As Int64
            RetCode = Macro_Set_Time_Module(pHandle, usModule, &H2, 0, 0, mTempBuffer) ' 写终止时间
            If (RetCode <> 0) Then
                Return 232 '写终止时间失败
            End If
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function
        '函数-----------SolnoLor_Set_Time_Module_Duration---------
        '功能-----------使用时间日期段设置时间模块
        '参数-----------1、句柄; 2、模块号;
        '            3、天数; 4、小时数
        '返回-----------函数操作成功与否标记
        '说明-----------无
        '---------------------------------
        Friend Function SolnoLor_Set_Time_Module_Duration(ByVal pHandle As Int64, ByVal pModule As Int64, ByVal pDays As Int64, ByVal pHours As UShort) As Int64
            ' Stores pDays * 24 + pHours as the record's hour count with the &HAA mark
            ' (Macro_Set_Time_Module type 3); readers then compute the end from the start. For
            ' example, 30 days and 5 hours store 725. mBuffer's contents are not read for this
            ' type, and any failure returns 232.
            Dim mBuffer(15) As Byte
            Dim usModule As Byte = CByte(pModule)

            If ((0 = pHandle)) Then
                Return &HA0102
            End If
            If ((1 = KeyDefinition.FLAG_LOCK)) Then
                Return 236
            End If

            Dim RetCode As Int64
            RetCode = Macro_Set_Time_Module(pHandle, usModule, &H3, CInt(pDays), pHours, mBuffer)
            If (RetCode <> 0) Then
                Return 232
            End If

            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function
        '函数-----------SolnoLor_Check_Time_Module---------
        '功能-----------使用指定时间检查时间模块
        '参数-----------1、句柄; 2、模块号; 3～6年月日时
        '返回-----------函数操作成功与否标记
        '------------------------------------------
        Friend Function SolnoLor_Check_Time_Module(ByVal pHandle As Int64, ByVal pModule As Int64, ByRef pRemainDays As Int64, ByRef pYear As UShort, ByVal pMonth As UShort, ByVal pDay As UShort, ByVal pHour As UShort) As Int64
            ' Checks a caller-given time against the module's window with
            ' Macro_Compare_Time_Module type 0, and returns 233, 235 or the read failure code
            ' unchanged. The remaining days go to pRemainDays and the remaining hours are written
            ' into pYear, which is the only other ByRef parameter; pMonth, pDay and pHour are
            ' inputs only.
            Dim RetCode As Int64
            Dim mTempBuffer(3) As Byte
            Dim ret As Int64 = UK_ERROR_CODE.ERR_SUCCESS
            Dim usModule As Byte = CByte(pModule)
            If ((0 = pHandle)) Then
                Return &HA0102
            End If
            If ((1 = KeyDefinition.FLAG_LOCK)) Then
                Return 236
            End If
            mTempBuffer(0) = CByte(pYear)
            mTempBuffer(1) = CByte(pMonth)
            mTempBuffer(2) = CByte(pDay)
            mTempBuffer(3) = CByte(pHour)
            RetCode = Macro_Compare_Time_Module(pHandle, usModule, &H0, mTempBuffer, ret, pRemainDays, pYear)
            If (RetCode <> 0) Then
                Return RetCode '读模块时间失败
            End If
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function
        '函数-----------SolnoLor_Check_Time_Module_Now---------
        '功能-----------检查时间模块当前时间
        '参数-----------1、句柄; 2、模块号; 3、剩余天数; 4、剩余小时数
        '返回-----------函数操作成功与否标记
        '------------------------------------------
        Friend Function SolnoLor_Check_Time_Module_Now(ByVal pHandle As Int64, ByVal pModule As Int64, ByRef pRemainDays As Int64, ByRef pRemainHours As UShort) As Int64
            ' Uses the key's clock (type 1) as the time to check and returns
            ' Macro_Compare_Time_Module's code directly: 233 before the start, 235 after the end,
            ' otherwise 0 with the remaining days and hours.
            Dim usModule As Byte = CByte(pModule)
            Dim ret As Int64 = UK_ERROR_CODE.ERR_SUCCESS
            Dim mBuffer(3) As Byte
            Dim RetCode As Int64
            If ((0 = pHandle)) Then
                Return &HA0102
            End If
            If ((1 = KeyDefinition.FLAG_LOCK)) Then
                Return 236
            End If
            RetCode = Macro_Compare_Time_Module(pHandle, usModule, &H1, mBuffer, ret, pRemainDays, pRemainHours)

            Return RetCode
        End Function
        '---------函数--------SolnoLor_Check_Time_Module_Now_PC-----
        '---------功能-------检查时间模块当前时间
        '---------参数-------1、句柄; 2、模块号; 3、剩余天数; 4、剩余小时数
        '---------返回-------函数操作成功与否标记
        '说明-------无
        '--------------------------------------
        Friend Function SolnoLor_Check_Time_Module_Now_PC(ByVal pHandle As Int64, ByVal pModule As Int64, ByRef pRemainDays As Int64, ByRef pRemainHours As UShort) As Int64
            ' Same check with the PC clock (type 2), so the result follows the host's clock, not
            ' the key's.
            Dim usModule As Byte = CByte(pModule)
            Dim ret As Int64 = UK_ERROR_CODE.ERR_SUCCESS
            Dim mBuffer(3) As Byte
            Dim RetCode As Int64
            If ((0 = pHandle)) Then
                Return &HA0102
            End If
            If ((1 = KeyDefinition.FLAG_LOCK)) Then
                Return 236
            End If
            RetCode = Macro_Compare_Time_Module(pHandle, usModule, &H2, mBuffer, ret, pRemainDays, pRemainHours)

            Return RetCode
        End Function
        '模块起始时间
        Friend Function SolnoLor_Get_Module_Start_Time(ByVal pHandle As Int64, ByVal pModule As Int64, ByRef pYear As UShort, ByRef pMonth As UShort, ByRef pDay As UShort, ByRef pHour As UShort) As Int64
            ' Returns record bytes 0 to 3 exactly as stored, so a record that was never set or has
            ' been erased reads as all zeros. A failed read returns 230.
            Dim mBuffer(15) As Byte
            Dim usModule As Byte = CByte(pModule)
            If ((0 = pHandle)) Then
                Return &HA0102
            End If
            If ((1 = KeyDefinition.FLAG_LOCK)) Then
                Return 236
            End If

            Dim RetCode As Int64
            RetCode = Dongle_ReadData(pHandle, 15, CUShort(16 * usModule), mBuffer)
            If (RetCode <> 0) Then
                Return 230 '读模块开始时间失败
            End If
            pYear = mBuffer(0)
            pMonth = mBuffer(1)
            pDay = mBuffer(2)
            pHour = mBuffer(3)
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function
        '函数-----------SolnoLor_Get_Module_EndTime---------
        '功能-----------获取时间模块的结束时间
        '参数-----------1、句柄; 2、模块号; 3～6年月日时
        '返回-----------函数操作成功与否标记
        '---------------------------------------
        Friend Function SolnoLor_Get_Module_End_Time(ByVal pHandle As Int64, ByVal pModule As Int64, ByRef pYear As UShort, ByRef pMonth As UShort, ByRef pDay As UShort, ByRef pHour As UShort) As Int64
            ' For an &HAA record the end is computed with IncTime, as Macro_Compare_Time_Module
            ' does, so both report the same end; otherwise bytes 8 to 11 are returned as stored. A
            ' failed read returns Dongle_ReadData's 236, not a time-specific code.
            If ((0 = pHandle)) Then
                Return &HA0102
            End If
            If ((1 = KeyDefinition.FLAG_LOCK)) Then
                Return 236
            End If
            Dim mBuffer(15) As Byte
            Dim usModule As Byte = CByte(pModule)
            Dim start_t(3) As Byte
            Dim end_t(3) As Byte
            Dim RetCode As Int64
            RetCode = Dongle_ReadData(pHandle, 15, CUShort(16 * usModule), mBuffer)
            If (RetCode <> 0) Then
                Return RetCode
            End If
            start_t(0) = mBuffer(0)
            start_t(1) = mBuffer(1)
            start_t(2) = mBuffer(2)
            start_t(3) = mBuffer(3)

            end_t(0) = mBuffer(8)
            end_t(1) = mBuffer(9)
            end_t(2) = mBuffer(10)
            end_t(3) = mBuffer(11)

            If (mBuffer(4) = &HAA) Then
                Dim Time2 As Int64
                Time2 = end_t(3)
                Time2 <<= 8
                Time2 = Time2 + end_t(2)
                Time2 <<= 8
                Time2 = Time2 + end_t(1)
                Time2 <<= 8
                Time2 = Time2 + end_t(0)
                IncTime(start_t, end_t, Time2, 0)
                pYear = end_t(0)
                pMonth = end_t(1)
                pDay = end_t(2)
                pHour = end_t(3)
                Return UK_ERROR_CODE.ERR_SUCCESS
            End If
            pYear = mBuffer(8)
            pMonth = mBuffer(9)
            pDay = mBuffer(10)
            pHour = mBuffer(11)
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function
        ''' <summary>
        ''' Returns the constant &amp;H848 without contacting the key or checking pHandle.
        ''' </summary>
        Friend Function SolnoLor_Get_Version(ByVal pHandle As Int64, ByRef lp1 As Int64) As Int64
            lp1 = &H848
            Return UK_ERROR_CODE.ERR_SUCCESS
        End Function
        ''' <summary>
        ''' Classifies the key by probing it. If the clock read succeeds the type is 101. Otherwise
        ''' the config block is read, and the little-endian value in bytes 12 to 15 gives 102 when
        ''' it equals 6 and 103 for any other value. Since byte 15 is the lock byte, a block that
        ''' SolnoLor_Lock has written reads above &amp;HFFFFFF and so gives 103. If both reads fail,
        ''' 237 is returned.
        ''' </summary>
        Friend Function SolnoLor_Get_Type(ByVal pHandle As Int64, ByRef type As Int64) As Int64
            Dim mBuffer(15) As Byte
            Dim RTC(6) As Byte
            Dim DataType As Byte = &H10 '16
            Dim DataAddress As Int32 = 480
            If ((0 = pHandle)) Then
                Return &HA0102
            End If
            If ((1 = KeyDefinition.FLAG_LOCK)) Then
                Return 236
            End If
            Dim RetCode As Int64
            RetCode = Dongle_Get_Time(pHandle, RTC)
            If (0 = RetCode) Then
                type = &H65 '101
                Return UK_ERROR_CODE.ERR_SUCCESS
            End If
            RetCode = Dongle_ReadData(pHandle, DataType, DataAddress, mBuffer)

            If (RetCode = UK_ERROR_CODE.ERR_SUCCESS) Then
                Dim mtype As Int64
                mtype = mBuffer(15)
                mtype <<= 8
                mtype = mtype + mBuffer(14)
                mtype <<= 8
                mtype = mtype + mBuffer(13)
                mtype <<= 8
                mtype = mtype + mBuffer(12)
                If (mtype = 6) Then
                    type = &H66 '102
                    Return UK_ERROR_CODE.ERR_SUCCESS
                End If
                type = &H67 '103
                Return UK_ERROR_CODE.ERR_SUCCESS
            End If
            Return 237
        End Function

    End Class
End Namespace
