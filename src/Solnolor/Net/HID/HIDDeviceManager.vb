Imports System
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Solnolor.Net.Definition
Imports Solnolor.Net.Definition.KeyDefinition

Namespace Solnolor.Net.HID

    ''' <summary>
    ''' This class is to manage the operations and info of connected HID devices.
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class HIDDeviceManager

        ''' <summary>
        ''' this function is to init the HID driver to collect the HID device list.
        ''' after using HID driver, it must call ReleaseAllDevs function to 
        ''' release every devices obtained and release memory.
        ''' </summary>
        ''' <param name="devHandles">(return value)the device handle list for all found HID devices</param>
        ''' <returns>the total number of HID devices (could be 0).</returns>
        ''' <remarks></remarks>
        Friend Function HID_EnumTheHIDDevs(ByVal VendorID As UInteger, ByVal ProductID As UInteger, ByRef devHandles() As Long) As Long
            ' Callers get back 32 zero handles when nothing matches, otherwise an array sized to
            ' the exact match count.
            devHandles = New Long((MAX_KEY_NUM) - 1) {}
            Dim myDevicePathName As String = String.Empty
            ' IDs are written as four lowercase hex digits, so 0x403 and 0xC580 become
            ' "vid_0403&pid_c580". IndexOf compares case-sensitively, so the device path must use
            ' the same lower case.
            Dim DevicePathName As String = String.Format("vid_{0:x4}&pid_{1:x4}", VendorID, ProductID)

            Dim hInfoSet As IntPtr
            Dim myHIDGuid As Guid = Win32Usb.HIDGuid
            ' DIGCF_PRESENT limits the set to devices that are currently attached.
            hInfoSet = Win32Usb.SetupDiGetClassDevs(myHIDGuid, vbNullString, IntPtr.Zero, Win32Usb.DIGCF_INTERFACEDEVICE Or Win32Usb.DIGCF_PRESENT)
            Try
                Dim oInterface As Win32Usb.DeviceInterfaceData
                oInterface = New Win32Usb.DeviceInterfaceData()
                oInterface.Size = Marshal.SizeOf(oInterface)
                Dim deviceIndex As Integer = 0
                ' nTimeCnt starts at the current tick count and rises by one per match, so each
                ' HIDDevice is created with a different value.
                Dim nTimeCnt As Long = Environment.TickCount
                ' Get information about all the installed devices for the specified
                ' device interface class.
                hidDevices.Clear()
                ' The list is rebuilt on every call. The loop ends when
                ' SetupDiEnumDeviceInterfaces returns False after the last interface.
                While Win32Usb.SetupDiEnumDeviceInterfaces(hInfoSet, _
                  0, myHIDGuid, CType(deviceIndex, UInteger), oInterface)
                    myDevicePathName = GetDevicePath(hInfoSet, oInterface)

                    If myDevicePathName.IndexOf(DevicePathName) >= 0 Then
                        Dim devTemp As HIDDevice = New HIDDevice(myDevicePathName, nTimeCnt)
                        hidDevices.Add(devTemp)
                        nTimeCnt += 1
                    End If

                    deviceIndex += 1
                End While
            Catch ex As Exception
                ' Wraps any failure with the last Win32 error code. The info set is still
                ' destroyed in Finally.
                Dim ex2 As New ApplicationException("Fail to enum HID devices, WIN32 error code = " + _
                                               Marshal.GetLastWin32Error().ToString(), _
                                               ex)
                Throw (ex2)
            Finally
                Win32Usb.SetupDiDestroyDeviceInfoList(hInfoSet)
            End Try

            If hidDevices.Count > 0 Then
                devHandles = New Long((hidDevices.Count) - 1) {}
                Dim cnt As Integer = 0
                For Each dev As HIDDevice In hidDevices
                    devHandles(cnt) = dev.DeviceHandle
                    cnt += 1
                Next
            End If

            Return hidDevices.Count
        End Function


        ''' <summary>
        ''' An unknown handle only records E_Protocol_HandleNotFound and throws nothing.
        ''' </summary>
        Friend Sub ReleaseOneDevice(ByVal devHandle As Long)
            Dim dev As HIDDevice = GetDeviceByHandle(devHandle)
            If dev Is Nothing Then
                Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Protocol_HandleNotFound)
            Else
                ' The driver is closed before the entry is removed, so no open device is left
                ' without a list entry.
                dev.CloseHidDriver()
                hidDevices.Remove(dev)
                Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Successfully)
            End If
        End Sub

        ''' <summary>
        ''' Always returns OK. Afterwards, every handle from the earlier enumeration is unknown.
        ''' </summary>
        Friend Function HID_ReleaseAllDevs() As Long
            For Each hdev As HIDDevice In hidDevices
                hdev.CloseHidDriver()
            Next
            hidDevices.Clear()
            Return KEY_OPERATION_OK
        End Function

        ''' <summary>
        ''' Send command to the specified dongle
        ''' </summary>
        ''' <param name="devHandle">Handle to send</param>
        ''' <param name="pCmd">Command to be sent</param>
        ''' <param name="pRespond">Respond to be received</param>
        ''' <param name="nTimeOut">Time out during this operation</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Friend Function HID_SendCommand(ByVal devHandle As Long, ByVal pCmd() As Byte, ByRef pRespond() As Byte, ByVal nTimeOut As Integer) As Long
            ' Sends the report with SetFeature, waits nTimeOut ms when it is positive, then reads
            ' the answer with GetFeature. Returns 1 for an unknown handle or a failed send, and 2
            ' for a failed read.
            Dim dev As HIDDevice = GetDeviceByHandle(devHandle)
            If dev Is Nothing Then
                Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Protocol_HandleNotFound)
                Return 1
            End If

            If KEY_OPERATION_OK <> dev.SetFeature(pCmd) Then
                Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_HID_SendCommand_SetFeature)
                Return 1
            End If

            If nTimeOut > 0 Then Thread.Sleep(nTimeOut)

            If KEY_OPERATION_OK <> dev.GetFeature(pRespond) Then
                Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_HID_SendCommand_GetFeature)
                Return 2
            End If

            Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Successfully)
            Return KEY_OPERATION_OK
        End Function


        Friend Function SetDeviceAccessLevel(ByVal devHandle As Long, ByVal level As enmAccessLevel) As Long
            Dim dev As HIDDevice = GetDeviceByHandle(devHandle)
            If dev Is Nothing Then
                ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(ErrorHandler.ErrorCode.E_Protocol_HandleNotFound)
                Return 1
            End If
            ' The level is stored on the HIDDevice object only, so a later enumeration, which
            ' creates new objects, does not keep it.
            dev.AccessLevel = level

            ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(ErrorHandler.ErrorCode.E_Successfully)
            Return KEY_OPERATION_OK
        End Function


        Friend Function ValidateAccessLevel(ByVal devHandle As Long, ByVal level As enmAccessLevel) As Long
            Dim dev As HIDDevice = GetDeviceByHandle(devHandle)
            If dev Is Nothing Then
                ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(ErrorHandler.ErrorCode.E_Protocol_HandleNotFound)
                Return 1
            End If

            ' Enum values compare numerically. The check passes when the requested level is equal
            ' to or higher than the stored one.
            If level < dev.AccessLevel Then
                ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(ErrorHandler.ErrorCode.E_Chip_Low_AccessRight)
                Return 2
            End If

            ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(ErrorHandler.ErrorCode.E_Successfully)
            Return KEY_OPERATION_OK
        End Function

        Friend Function GetDeviceHandle(ByVal devIndex As Integer) As Long
            ' An index past the end returns 0 instead of throwing. A negative index still throws.
            If devIndex < hidDevices.Count Then Return hidDevices(devIndex).DeviceHandle
            Return 0
        End Function

        ''' <summary>
        ''' Get the device path for open operation
        ''' </summary>
        ''' <param name="hInfoSet">The handle to the device information set</param>
        ''' <param name="oInterface">Device interface data to get the path from</param>
        ''' <returns>The path for accessing the device</returns>
        ''' <remarks></remarks>
        Private Function GetDevicePath(ByVal hInfoSet As IntPtr, ByRef oInterface As Win32Usb.DeviceInterfaceData) As String
            ' --- Variables to hold the device path. ---
            Dim bufferSize As UInteger = 0
            Dim detailData As New Win32Usb.DeviceInterfaceDetailData

            ' --- Get the required buffer size. Call SetupDiGetDeviceInterfaceDetail with detailData specified as 
            '     IntPtr.Zero so the P/Invoke code will return the required size for detailData. ---
            If Not Win32Usb.SetupDiGetDeviceInterfaceDetail(hInfoSet, oInterface, IntPtr.Zero, 0, bufferSize, IntPtr.Zero) Then
                ' --- We know the call will fail so we let it fail, but ignore the error. ---

                ' --- We now have the size of the detailData structure. Put this in our detailDataBuffer object. ---
                detailData = New Win32Usb.DeviceInterfaceDetailData

                ' --- Set cbSize in a non-WOW64 environment. ---
                If IntPtr.Size = 8 Then   ' 8 bytes for a 64-bit address.
                    detailData.Size = 8
                Else
                    detailData.Size = 5   ' 4-byte address + 1 byte for Unicode setting.
                End If

                ' --- Now call SetupDiGetDeviceInterfaceDetail a second time to receive the device path in detailData. ---
                If Win32Usb.SetupDiGetDeviceInterfaceDetail(hInfoSet, oInterface, detailData, bufferSize, bufferSize, IntPtr.Zero) Then
                    ' --- Get the device path name. ---
                    Return detailData.DevicePath
                End If
            End If
            ' Reached when either SetupDiGetDeviceInterfaceDetail call fails.
            Return Nothing
        End Function

        ''' <summary>
        ''' Get HID device by the handle of device
        ''' </summary>
        ''' <param name="handle"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetDeviceByHandle(ByVal handle As Long) As HIDDevice
            ' Linear search. If handles repeat, the first match wins.
            For Each d As HIDDevice In hidDevices
                If d.DeviceHandle = handle Then Return d
            Next
            Return Nothing
        End Function


#Region "Members - Device Manager"

        ''' <summary>
        ''' Owns the HIDDevice objects. Entries leave only through ReleaseOneDevice,
        ''' HID_ReleaseAllDevs or the Clear at the start of an enumeration.
        ''' </summary>
        Private hidDevices As List(Of HIDDevice) = New List(Of HIDDevice)()

#End Region


        ''' <summary>
        ''' Quantity of HID devices
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Friend ReadOnly Property DeviceNumber() As Integer
            Get
                Return hidDevices.Count
            End Get
        End Property

    End Class

End Namespace
