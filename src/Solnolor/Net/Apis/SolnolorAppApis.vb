' Wraps a device-facing API. The functions cover finding and locking devices, logging on, memory
' and SoftID access, program and time modules, on-device arithmetic, key generation, encryption
' and update tags. Every function except SolnolorGetLastError passes its arguments unchanged to
' one shared SolnolorProtocol object and returns that call's Long status, with zero treated as
' success, as vendor logon's checks show. Vendor logon is the only function with logic of its own:
' it chains a logon, a SoftID read and a SoftID write, and it clears the shared
' KeyDefinition.FLAG_LOCK value for the two SoftID calls. Error details are read from
' ErrorCodeHandler, not from the protocol object.
Imports Solnolor.Net.Protocol

Namespace Solnolor.Net.Apis
    ''' <summary>
    ''' Declared Friend, so these wrappers can be called only from code in the same assembly.
    ''' </summary>
    Friend Module SolnolorAppApis

        ''' <summary>
        ''' One protocol object is created on the module's first use and kept from then on. Every
        ''' wrapper below goes through it, so any state it holds is shared by all callers.
        ''' </summary>
        Private SolnolorProtocol As New SolnolorProtocol

        ''' <summary>
        ''' Fetches the last error code from ErrorCodeHandler rather than from the protocol object,
        ''' so it is the place to look after a wrapper returns a nonzero status.
        ''' </summary>
        Public Function SolnolorGetLastError() As Long
            Return Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_GetLastError()
        End Function

        '==============================================================================
        '--------------------------------- control function ---------------------------
        '==============================================================================
        Public Function SolnoLor_Find(ByRef pHandle() As Long, ByRef pHID() As Long, ByRef dognum As Long) As Long
            ' All three parameters are ByRef, so when the protocol call reassigns the handle and
            ' ID arrays or sets dognum, the caller's variables see it.
            Return SolnolorProtocol.SolnoLor_Find(pHandle, pHID, dognum)
        End Function

        Public Function SolnoLor_Lock(ByVal pHandle As Long) As Long
            ' Lock and UnLock are independent calls and nothing in this module pairs them, so the
            ' caller is responsible for matching each Lock with an UnLock on the same handle.
            Return SolnolorProtocol.SolnoLor_Lock(pHandle)
        End Function

        Public Function SolnoLor_UnLock(ByVal pHandle As Long) As Long
            Return SolnolorProtocol.SolnoLor_UnLock(pHandle)
        End Function

        Public Function SolnoLor_User_Logon(ByVal pHandle As Long, ByVal pPassword1 As UInt16, ByVal pPassword2 As UInt16) As Long
            ' User logon takes two 16-bit passwords, vendor logon four; both hand them on
            ' unchanged.
            Return SolnolorProtocol.SolnoLor_User_Logon(pHandle, pPassword1, pPassword2)
        End Function

        ''' <summary>
        ''' Runs three steps: log on, read the SoftID, then write that same value back. The final
        ''' status is 0 only if both the logon and the write succeed.
        ''' </summary>
        Public Function SolnoLor_Vender_Logon(ByVal pHandle As Long, ByVal pPassword1 As UInt16, ByVal pPassword2 As UInt16, ByVal pPassword3 As UInt16, ByVal pPassword4 As UInt16) As Long
            'first login software dog
            Dim oRetVal As Long = 0
            Dim iSoftID As Long = 0

            ' A nonzero logon status is returned at once, so the SoftID steps run only after a
            ' successful logon.
            oRetVal = SolnolorProtocol.SolnoLor_Vender_Logon(pHandle, pPassword1, pPassword2, pPassword3, pPassword4)
            If (0 <> oRetVal) Then
                Return oRetVal
            End If

            'Read the SoftID, write the SoftID back
            Dim iLockFlagCache As Byte = Solnolor.Net.Definition.KeyDefinition.FLAG_LOCK
            ' FLAG_LOCK is shared state in KeyDefinition. It is saved, set to zero for the SoftID
            ' read and write, and then put back. Any other code that reads it while these two
            ' calls run sees zero.
            Solnolor.Net.Definition.KeyDefinition.FLAG_LOCK = 0

            ' The read's status is not kept; only the write's result decides what this function
            ' returns.
            SolnolorProtocol.SolnoLor_Read_SoftID(pHandle, iSoftID)
            oRetVal = SolnolorProtocol.SolnoLor_Write_SoftID(pHandle, iSoftID)
            ' The flag is restored before the result is checked, so it returns to the saved value
            ' whether the write succeeded or failed.
            Solnolor.Net.Definition.KeyDefinition.FLAG_LOCK = iLockFlagCache

            If (0 <> oRetVal) Then
                ' Any nonzero write status is replaced by the fixed code 202, so the caller cannot
                ' tell different write failures apart from this return value. Falling through to
                ' the last Return means oRetVal is 0.
                Return 202
            End If

            Return oRetVal
        End Function

        Public Function SolnoLor_Write_SoftID(ByVal pHandle As Long, ByVal pSoftID As Long) As Long
            ' A direct SoftID write; unlike vendor logon, it leaves FLAG_LOCK as the caller has
            ' it.
            Return SolnolorProtocol.SolnoLor_Write_SoftID(pHandle, pSoftID)
        End Function

        Public Function SolnoLor_Read_SoftID(ByVal pHandle As Long, ByRef pSoftID As Long) As Long
            ' pSoftID is ByRef so the value read comes back to the caller.
            Return SolnolorProtocol.SolnoLor_Read_SoftID(pHandle, pSoftID)
        End Function

        Public Function SolnoLor_Logoff(ByRef pHandle As Long) As Long
            ' Unlike the other handle parameters, pHandle is ByRef here, so the protocol call can
            ' change the caller's handle variable.
            Return SolnolorProtocol.SolnoLor_Logoff(pHandle)
        End Function

        Public Function SolnoLor_Write_Memory(ByVal pHandle As Long, ByVal pStartAddress As Long, ByVal pBufferLength As Long, ByVal pBuffer As Byte()) As Long
            ' pBufferLength is passed separately from pBuffer. Nothing here checks it against
            ' pBuffer.Length or pStartAddress, so the caller must keep them consistent.
            Return SolnolorProtocol.SolnoLor_Write_Memory(pHandle, pStartAddress, pBufferLength, pBuffer)
        End Function

        Public Function SolnoLor_Read_Memory(ByVal pHandle As Long, ByVal pStartAddress As Long, ByVal pBufferLength As Long, ByVal pBuffer As Byte()) As Long
            ' pBuffer is ByVal, but an array is a reference, so bytes filled in by the read land
            ' in the caller's array; only a reassignment of the array itself would not reach the
            ' caller.
            Return SolnolorProtocol.SolnoLor_Read_Memory(pHandle, pStartAddress, pBufferLength, pBuffer)
        End Function

        Public Function SolnoLor_Random(ByVal pHandle As Long, ByRef pReturn1 As UInt16, ByRef pReturn2 As UInt16, ByRef pReturn3 As UInt16, ByRef pReturn4 As UInt16) As Long
            ' Four 16-bit values come back through the ByRef outputs.
            Return SolnolorProtocol.SolnoLor_Random(pHandle, pReturn1, pReturn2, pReturn3, pReturn4)
        End Function

        Public Function SolnoLor_Seed(ByVal pHandle As Long, ByVal pSeed As Long, ByRef pReturn1 As UInt16, ByRef pReturn2 As UInt16, ByRef pReturn3 As UInt16, ByRef pReturn4 As UInt16) As Long

            ' Takes a Long seed in front of the same four ByRef 16-bit outputs as
            ' SoltnoLor_Random.
            Return SolnolorProtocol.SolnoLor_Seed(pHandle, pSeed, pReturn1, pReturn2, pReturn3, pReturn4)
        End Function

        '==============================================================================
        '----------------------- function about program module ------------------------
        '==============================================================================
        Public Function SolnoLor_Set_Module(ByVal pHandle As Long, ByVal pModule As UInt16, ByVal pValue As UInt16, ByVal pDecrease As Byte) As Long
            ' The decrease flag is a single Byte, passed alongside the 16-bit module number and
            ' value.
            Return SolnolorProtocol.SolnoLor_Set_Module(pHandle, pModule, pValue, pDecrease)
        End Function

        Public Function SolnoLor_Get_Module(ByVal pHandle As Long, ByVal pModule As UInt16, ByRef pValue As UInt16) As Long
            ' The module's 16-bit value comes back through ByRef pValue.
            Return SolnolorProtocol.SolnoLor_Get_Module(pHandle, pModule, pValue)
        End Function

        Public Function SolnoLor_Check_Module(ByVal pHandle As Long, ByVal pModule As UInt16, ByRef pValue As UInt16, ByRef pDecrease As Byte) As Long
            ' Both the value and the decrease flag come back ByRef, matching the two inputs of
            ' SolnoLor_Set_Module.
            Return SolnolorProtocol.SolnoLor_Check_Module(pHandle, pModule, pValue, pDecrease)
        End Function

        Public Function SolnoLor_Module_Decrase(ByVal pHandle As Long, ByVal pModule As UInt16) As Long
            ' Needs only the handle and module number; the status is the sole result.
            Return SolnolorProtocol.SolnoLor_Module_Decrase(pHandle, pModule)
        End Function

        '==============================================================================
        '--------------------------------- arithmetic ---------------------------------
        '==============================================================================
        Public Function SolnoLor_Write_Arithmetic(ByVal pHandle As Long, ByVal pStartAddress As UInt16, ByVal pBuffer As Char()) As Long
            ' The buffer here is Char(), not Byte(), as it is for SolnoLor_MD5.
            Return SolnolorProtocol.SolnoLor_Write_Arithmetic(pHandle, pStartAddress, pBuffer)
        End Function

        Public Function SolnoLor_Calculate1(ByVal pHandle As Long, ByVal pStartAddress As Long, ByVal pModule As Long, ByRef pRegisterA As Integer, ByRef pRegisterB As Integer, ByRef pRegisterC As Integer, ByRef pRegisterD As Integer) As Long
            ' Calculate1 and Calculate3 take a module number in the third position, and Calculate2
            ' takes a seed there. All three return four Integer registers through ByRef
            ' parameters.
            Return SolnolorProtocol.SolnoLor_Calculate1(pHandle, pStartAddress, pModule, pRegisterA, pRegisterB, pRegisterC, pRegisterD)
        End Function

        Public Function SolnoLor_Calculate2(ByVal pHandle As Long, ByVal pStartAddress As Long, ByVal pSeed As Long, ByRef pRegisterA As Integer, ByRef pRegisterB As Integer, ByRef pRegisterC As Integer, ByRef pRegisterD As Integer) As Long
            ' The same register outputs as Calculate1, with a seed in place of the module number.
            Return SolnolorProtocol.SolnoLor_Calculate2(pHandle, pStartAddress, pSeed, pRegisterA, pRegisterB, pRegisterC, pRegisterD)
        End Function

        Public Function SolnoLor_Calculate3(ByVal pHandle As Long, ByVal pStartAddress As Long, ByVal pModule As Long, ByRef pRegisterA As Integer, ByRef pRegisterB As Integer, ByRef pRegisterC As Integer, ByRef pRegisterD As Integer) As Long
            ' Same signature as Calculate1, forwarded to a different protocol method.
            Return SolnolorProtocol.SolnoLor_Calculate3(pHandle, pStartAddress, pModule, pRegisterA, pRegisterB, pRegisterC, pRegisterD)
        End Function

        '==============================================================================
        '--------------------------------- key generater ------------------------------
        '==============================================================================
        Public Function SolnoLor_Generate_New_Password(ByVal pHandle As Long, ByVal pSeed1 As Long, ByRef pPassword1 As UInt16, ByRef pPassword2 As UInt16, ByRef pPassword3 As UInt16, ByRef pPassword4 As UInt16) As Long
            ' One Long seed goes in and four 16-bit passwords come out ByRef. That is the same
            ' shape as the four password inputs of SolnoLor_Vender_Logon.
            Return SolnolorProtocol.SolnoLor_Generate_New_Password(pHandle, pSeed1, pPassword1, pPassword2, pPassword3, pPassword4)
        End Function

        Public Function SolnoLor_Generate_Key(ByVal pHandle As Long, ByVal pKeyNumber As Long) As Long
            ' Selects the key only by number; the variant below adds four Long seeds.
            Return SolnolorProtocol.SolnoLor_Generate_Key(pHandle, pKeyNumber)
        End Function

        Public Function SolnoLor_Generate_Key_Via_Seed(ByVal pHandle As Long, ByVal pKeyNumber As Long, ByVal pSeed1 As Long, ByVal pSeed2 As Long, ByVal pSeed3 As Long, ByVal pSeed4 As Long) As Long
            ' The four seeds are passed in order after the key number.
            Return SolnolorProtocol.SolnoLor_Generate_Key_Via_Seed(pHandle, pKeyNumber, pSeed1, pSeed2, pSeed3, pSeed4)
        End Function

        Public Function SolnoLor_Encrypt(ByVal pHandle As Long, ByVal pBufferLength As Long, ByVal pKeyNumber As Long, ByVal pBuffer As Byte()) As Long
            ' The length is passed on as given, not taken from pBuffer.Length. Because pBuffer is
            ' an array, any in-place change the protocol makes to it is visible to the caller.
            Return SolnolorProtocol.SolnoLor_Encrypt(pHandle, pBufferLength, pKeyNumber, pBuffer)
        End Function

        ''' <summary>
        ''' The same length and buffer rules apply as for SolnoLor_Encrypt.
        ''' </summary>
        Public Function SolnoLor_Decrypt(ByVal pHandle As Long, ByVal pBufferLength As Long, ByVal pKeyNumber As Long, ByVal pBuffer As Byte()) As Long
            Return SolnolorProtocol.SolnoLor_Decrypt(pHandle, pBufferLength, pKeyNumber, pBuffer)
        End Function

        Public Function SolnoLor_MD5(ByVal pHandle As Long, ByVal pBufferLength As Long, ByVal pBuffer As Char()) As Long
            ' Takes a separate length, as Encrypt does, while SolnoLor_Write_Arithmetic takes
            ' none.
            Return SolnolorProtocol.SolnoLor_MD5(pHandle, pBufferLength, pBuffer)
        End Function

        '==============================================================================
        '--------------------------------- update function ----------------------------
        '==============================================================================
        Public Function SolnoLor_Write_UpdateTag(ByVal pHandle As Long, ByVal pUpdateTag As Long) As Long
            ' The tag is a Long written as given.
            Return SolnolorProtocol.SolnoLor_Write_UpdateTag(pHandle, pUpdateTag)
        End Function

        Public Function SolnoLor_Read_UpdateTag(ByVal pHandle As Long, ByRef pUpdateTag As Long) As Long
            ' The tag read comes back through ByRef pUpdateTag.
            Return SolnolorProtocol.SolnoLor_Read_UpdateTag(pHandle, pUpdateTag)
        End Function

        '==============================================================================
        '----------------------------- function about time ----------------------------
        '==============================================================================
        Public Function SolnoLor_Set_Time(ByVal pHandle As Long, ByVal pYear As Long, ByVal pMonth As Long, ByVal pDay As UInt16, ByVal pHour As UInt16, ByVal pMinute As UInt16, ByVal pSecond As UInt16) As Long
            ' Year and month are Long, while day through second are UInt16.
            Return SolnolorProtocol.SolnoLor_Set_Time(pHandle, pYear, pMonth, pDay, pHour, pMinute, pSecond)
        End Function

        Public Function SolnoLor_Set_Time_Now(ByVal pHandle As Long) As Long
            ' Takes only the handle; no time values are supplied from this layer.
            Return SolnolorProtocol.SolnoLor_Set_Time_Now(pHandle)
        End Function

        Public Function SolnoLor_Get_Time(ByVal pHandle As Long, ByRef pYear As Long, ByRef pMonth As Long, ByRef pDay As UInt16, ByRef pHour As UInt16, ByRef pMinute As UInt16, ByRef pSecond As UInt16) As Long
            ' Every time part is ByRef, with the same types as SolnoLor_Set_Time.
            Return SolnolorProtocol.SolnoLor_Get_Time(pHandle, pYear, pMonth, pDay, pHour, pMinute, pSecond)
        End Function

        '--------------------------time module function----------------------------
        Public Function SolnoLor_Erase_Time_Module(ByVal pHandle As Long, ByVal pModule As Long) As Long
            ' Takes the handle and module number only.
            Return SolnolorProtocol.SolnoLor_Erase_Time_Module(pHandle, pModule)
        End Function

        ''' <summary>
        ''' The year is UInt16 here, unlike SolnoLor_Set_Time, which takes a Long.
        ''' </summary>
        Public Function SolnoLor_Set_Time_Module_Start_Time(ByVal pHandle As Long, ByVal pModule As Long, ByVal pYear As UInt16, ByVal pMonth As UInt16, ByVal pDay As UInt16, ByVal pHour As UInt16) As Long
            Return SolnolorProtocol.SolnoLor_Set_Time_Module_Start_Time(pHandle, pModule, pYear, pMonth, pDay, pHour)
        End Function

        Public Function SolnoLor_Set_Time_Module_Start_Time_Now(ByVal pHandle As Long, ByVal pModule As Long) As Long
            ' This and the _PC variant below have identical parameters and differ only in which
            ' protocol method they call.
            Return SolnolorProtocol.SolnoLor_Set_Time_Module_Start_Time_Now(pHandle, pModule)
        End Function

        Public Function SolnoLor_Set_Time_Module_Start_Time_Now_PC(ByVal pHandle As Long, ByVal pModule As Long) As Long
            ' Same parameters as SolnoLor_Set_Time_Module_Start_Time_Now.
            Return SolnolorProtocol.SolnoLor_Set_Time_Module_Start_Time_Now_PC(pHandle, pModule)
        End Function

        Public Function SolnoLor_Set_Time_Module_End_Time(ByVal pHandle As Long, ByVal pModule As Long, ByVal pYear As UInt16, ByVal pMonth As UInt16, ByVal pDay As UInt16, ByVal pHour As UInt16) As Long
            ' Same field types as the start-time setter: four UInt16 date parts.
            Return SolnolorProtocol.SolnoLor_Set_Time_Module_End_Time(pHandle, pModule, pYear, pMonth, pDay, pHour)
        End Function

        Public Function SolnoLor_Set_Time_Module_Duration(ByVal pHandle As Long, ByVal pModule As Long, ByVal pDays As Long, ByVal pHours As UInt16) As Long
            ' A duration is given as whole days in a Long plus hours in a UInt16.
            Return SolnolorProtocol.SolnoLor_Set_Time_Module_Duration(pHandle, pModule, pDays, pHours)
        End Function

        Public Function SolnoLor_Check_Time_Module(ByVal pHandle As Long, ByVal pModule As Long, ByRef pRemainDays As Long, ByRef pYear As UInt16, ByVal pMonth As UInt16, ByVal pDay As UInt16, ByVal pHour As UInt16) As Long
            ' Only pRemainDays and pYear are ByRef. Month, day and hour are passed by value, so
            ' any change made to them below is not seen by the caller.
            Return SolnolorProtocol.SolnoLor_Check_Time_Module(pHandle, pModule, pRemainDays, pYear, pMonth, pDay, pHour)
        End Function

        Public Function SolnoLor_Check_Time_Module_Now(ByVal pHandle As Long, ByVal pModule As Long, ByRef pRemainDays As Long, ByRef pRemainHours As UInt16) As Long
            ' The remaining days and hours both come back ByRef.
            Return SolnolorProtocol.SolnoLor_Check_Time_Module_Now(pHandle, pModule, pRemainDays, pRemainHours)
        End Function

        Public Function SolnoLor_Check_Time_Module_Now_PC(ByVal pHandle As Long, ByVal pModule As Long, ByRef pRemainDays As Long, ByRef pRemainHours As UInt16) As Long
            ' Same outputs as SolnoLor_Check_Time_Module_Now, forwarded to a separate protocol
            ' method.
            Return SolnolorProtocol.SolnoLor_Check_Time_Module_Now_PC(pHandle, pModule, pRemainDays, pRemainHours)
        End Function

        Public Function SolnoLor_Get_Module_Start_Time(ByVal pHandle As Long, ByVal pModule As Long, ByRef pYear As UInt16, ByRef pMonth As UInt16, ByRef pDay As UInt16, ByRef pHour As UInt16) As Long
            ' All four date parts are ByRef outputs.
            Return SolnolorProtocol.SolnoLor_Get_Module_Start_Time(pHandle, pModule, pYear, pMonth, pDay, pHour)
        End Function

        Public Function SolnoLor_Get_Module_End_Time(ByVal pHandle As Long, ByVal pModule As Long, ByRef pYear As UInt16, ByRef pMonth As UInt16, ByRef pDay As UInt16, ByRef pHour As UInt16) As Long
            ' The mirror of SolnoLor_Get_Module_Start_Time, with the same ByRef outputs.
            Return SolnolorProtocol.SolnoLor_Get_Module_End_Time(pHandle, pModule, pYear, pMonth, pDay, pHour)
        End Function


        Public Function SolnoLor_Get_Version(ByVal pHandle As Long, ByRef lp1 As Long) As Long
            ' The value read arrives in ByRef lp1, and the status arrives in the return value.
            Return SolnolorProtocol.SolnoLor_Get_Version(pHandle, lp1)
        End Function

        Public Function SolnoLor_Get_Type(ByVal pHandle As Long, ByRef type As Long) As Long
            ' The value read arrives in ByRef type, and the status arrives in the return value.
            Return SolnolorProtocol.SolnoLor_Get_Type(pHandle, type)
        End Function
    End Module
End Namespace
