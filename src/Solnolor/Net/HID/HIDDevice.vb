' Wraps one HID device path. A Win32 handle is opened lazily by HandShake on the first feature
' call, and the report sizes are read from the device capabilities. Feature reports are exchanged
' through 256-byte buffers whose byte 0 is the report ID. Each public outcome is logged to
' ErrorCodeHandler, where a success clears the log. The reference count kept by AddRef and Release
' is separate from the handle, and Dispose closes the handle.
Imports Solnolor.Net.Definition
Imports Solnolor.Net.ErrorHandler

Namespace Solnolor.Net.HID
    Friend Class HIDDevice
        Implements IDisposable
        Private m_nInputReportLength As UInt32
        Private m_nOutputReportLength As UInt32
        Private m_nFeatureReportLength As UInt32
        ''' <summary>
        ''' Counter moved only by AddRef and Release and clamped at zero. It never opens or closes
        ''' the handle.
        ''' </summary>
        Private m_nRef As Int64

        Private m_devicePath As String
        ''' <summary>
        ''' Handle value given to the constructor and exposed through DeviceHandle. All device I/O
        ''' goes through m_hHandle instead.
        ''' </summary>
        Private m_deviceHandle As Int64
        Private m_accessLevel As enmAccessLevel

        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

        Protected Overridable Sub Dispose(ByVal bDisposing As Boolean)
            Try
                ' Exceptions from closing are swallowed, so Dispose does not throw.
                CloseHidDriver()
            Catch
            End Try
        End Sub

        ''' <summary>
        ''' Starts invalid, so IsDriverOpend reports false until OpenHidDriver obtains a handle.
        ''' </summary>
        Private m_hHandle As IntPtr = Win32Usb.InvalidHandleValue

        Friend Sub New(ByVal devicePath As String, ByVal devHandle As Int64)
            m_devicePath = devicePath
            m_deviceHandle = devHandle
        End Sub
        Friend Function AddRef() As Int64
            m_nRef += 1
            Return m_nRef
        End Function
        Friend Function Release() As Int64
            m_nRef -= 1
            If m_nRef < 0 Then m_nRef = 0
            Return m_nRef
        End Function
    ''' <summary>
    ''' Returns 0 on success, 1 if CreateFile fails, 2 if preparsed data is unavailable, and 3 if
    ''' reading the capabilities throws. Only the first failure is logged here.
    ''' </summary>
    Friend Function OpenHidDriver() As Int64
        m_hHandle = Win32Usb.CreateFile(m_devicePath, _
                                             Win32Usb.GENERIC_WRITE _
                                             Or Win32Usb.GENERIC_READ, _
                                             Win32Usb.FILE_SHARE_WRITE _
                                             Or Win32Usb.FILE_SHARE_READ, _
                                             IntPtr.Zero, Win32Usb.OPEN_EXISTING, 0, IntPtr.Zero)
        If m_hHandle = Win32Usb.InvalidHandleValue Then
            m_accessLevel = enmAccessLevel.keyStsUnknown
            ErrorCodeHandler.ErrorHandler_AddError(ErrorCode.E_HID_OpenHidDrv_InvalidHandle)
            Return 1
        End If

        Dim dataPtr As IntPtr
        ' HidP_GetCaps needs the preparsed data. The Finally below frees it on both the success
        ' path and the return-3 path.
        If False = Win32Usb.HidD_GetPreparsedData(m_hHandle, dataPtr) Then
            Return 2
        End If
        Try
            Try
                Dim hidCaps As Win32Usb.HidCaps
                Win32Usb.HidP_GetCaps(dataPtr, hidCaps)
                ' In the Windows HID API these byte lengths include the leading report ID byte.
                m_nInputReportLength = hidCaps.InputReportByteLength
                m_nOutputReportLength = hidCaps.OutputReportByteLength
                m_nFeatureReportLength = hidCaps.FeatureReportByteLength
            Catch
                Return 3
            End Try
        Finally
            Win32Usb.HidD_FreePreparsedData(dataPtr)
        End Try

        ' The access level is set to open only after the capabilities have been read.
        m_accessLevel = enmAccessLevel.keyStsOpenDrv
        ErrorCodeHandler.ErrorHandler_AddError(ErrorCode.E_Successfully)
        Return 0
    End Function
    Friend Function CloseHidDriver() As Int64
        ' Does nothing when the device was never opened.
        If m_hHandle <> Win32Usb.InvalidHandleValue Then
            Win32Usb.CloseHandle(m_hHandle)
        End If
        Return 0
    End Function
    Friend Function GetFeature(ByRef pInputReport As Byte()) As Int64
        ' HandShake opens the device on first use, so callers need not call OpenHidDriver
        ' themselves.
        If HandShake() <> 0 Then
            ErrorCodeHandler.ErrorHandler_AddError(ErrorCode.E_HID_GetFeature_NotOpen)
            Return 1
        End If

        Dim pBuf(255) As Byte
        For i As Integer = 0 To 256 - 1
            pBuf(i) = 0
        Next
        ' pInputReport must hold at least 24 elements and at least FeatureReportLength - 1
        ' elements.
        For i As Integer = 0 To 24 - 1
            pInputReport(i) = 0
        Next
        If Win32Usb.HidD_GetFeature(m_hHandle, pBuf, FeatureReportLength) = Win32Usb.FALSE Then
            ErrorCodeHandler.ErrorHandler_AddError(ErrorCode.E_HID_GetFeature_SysGetFeature)
            Return 2
        End If

        ' Drops the report ID byte. For example, FeatureReportLength 9 copies pBuf(1..8) into
        ' pInputReport(0..7).
        For i As Integer = 0 To FeatureReportLength - 2
            pInputReport(i) = pBuf(i + 1)
        Next

        ErrorCodeHandler.ErrorHandler_AddError(ErrorCode.E_Successfully)
        Return 0
    End Function
    Friend Function SetFeature(ByVal pOutputReport As Byte()) As Int64
        If HandShake() <> 0 Then
            ErrorCodeHandler.ErrorHandler_AddError(ErrorCode.E_HID_SetFeature_NotOpen)
            Return 1
        End If

        Dim pBuf(255) As Byte
        Dim i As Integer
        For i = 0 To 256 - 1
            pBuf(i) = 0
        Next
        ' Byte 0 is the report ID, sent as 0.
        pBuf(0) = 0
        ' Shifts the payload past the report ID. For example, FeatureReportLength 9 copies
        ' pOutputReport(0..7) into pBuf(1..8), so pOutputReport must hold at least
        ' FeatureReportLength - 1 bytes.
        For i = 0 To FeatureReportLength - 2
            pBuf(i + 1) = pOutputReport(i)
        Next

        ' The length passed covers the report ID byte plus the payload, matching the capability
        ' value.
        Dim nRet As Integer = Win32Usb.HidD_SetFeature(m_hHandle, pBuf, FeatureReportLength)
        If nRet = Win32Usb.FALSE Then
            ErrorCodeHandler.ErrorHandler_AddError(ErrorCode.E_HID_SetFeature_SysSetFeature)
            Return 2
        End If

        ErrorCodeHandler.ErrorHandler_AddError(ErrorCode.E_Successfully)
        Return 0
    End Function
    Private Function IsDriverOpend() As Boolean
        Return (m_hHandle <> Win32Usb.InvalidHandleValue)
    End Function
    Private Function HandShake() As Int64
        If Not IsDriverOpend() Then
            ' On failure OpenHidDriver may already have logged its own error, and the caller then
            ' appends its NotOpen code after it.
            If 0 <> OpenHidDriver() Then Return 1
        End If

        Return 0
    End Function
    Friend ReadOnly Property OutputReportLength() As UInt32
        Get
            Return m_nOutputReportLength
        End Get
    End Property
    Friend ReadOnly Property InputReportLength() As UInt32
        Get
            Return m_nInputReportLength
        End Get
    End Property
    Friend ReadOnly Property FeatureReportLength() As UInt32
        Get
            Return m_nFeatureReportLength
        End Get
    End Property
    Friend Property DevicePath() As String
        Get
            Return m_devicePath
        End Get
        Set(ByVal Value As String)
            m_devicePath = Value
        End Set
    End Property

    Friend ReadOnly Property DeviceHandle() As Int64
        Get
            Return m_deviceHandle
        End Get
    End Property

    Friend Property AccessLevel() As enmAccessLevel
        Get
            Return m_accessLevel
        End Get
        Set(ByVal Value As enmAccessLevel)
            m_accessLevel = Value
        End Set
    End Property
End Class
End Namespace
