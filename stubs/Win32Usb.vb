' Stand-in for the Win32 USB / HID wrappers (setupapi.dll, hid.dll, kernel32.dll) that
' Solnolor.Net.HID.HIDDeviceManager and HIDDevice call to find and talk to the USB registration
' key (a HID device). Those libraries and the key do not exist on this machine: a device
' information set made here holds no HID device interface, so enumeration finds no key, no
' device path can be opened and no feature report is sent or read. The licence check stays in
' force. Only the members the callers use are given.
Imports System.Runtime.InteropServices

Namespace Solnolor.Net.HID

	Friend Class Win32Usb

		Public Const DIGCF_PRESENT As Integer = &H2
		Public Const DIGCF_INTERFACEDEVICE As Integer = &H10
		Public Const GENERIC_READ As UInteger = &H80000000UI
		Public Const GENERIC_WRITE As UInteger = &H40000000UI
		Public Const FILE_SHARE_READ As UInteger = &H1UI
		Public Const FILE_SHARE_WRITE As UInteger = &H2UI
		Public Const OPEN_EXISTING As UInteger = 3
		Public Const [FALSE] As Integer = 0

		Public Shared ReadOnly InvalidHandleValue As IntPtr = New IntPtr(-1)

		''' <summary>Interface class of HID devices.</summary>
		Public Shared ReadOnly HIDGuid As Guid = New Guid("4D1E55B2-F16F-11CF-88CB-001111000030")

		<StructLayout(LayoutKind.Sequential)> Public Structure DeviceInterfaceData
			Public Size As Integer
			Public InterfaceClassGuid As Guid
			Public Flags As Integer
			Public Reserved As IntPtr
		End Structure

		<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> Public Structure DeviceInterfaceDetailData
			Public Size As Integer
			<MarshalAs(UnmanagedType.ByValTStr, SizeConst:=256)> Public DevicePath As String
		End Structure

		<StructLayout(LayoutKind.Sequential)> Public Structure HidCaps
			Public Usage As UShort
			Public UsagePage As UShort
			Public InputReportByteLength As UShort
			Public OutputReportByteLength As UShort
			Public FeatureReportByteLength As UShort
		End Structure

		' Device information sets handed out by SetupDiGetClassDevs, by handle.
		Private Shared ReadOnly m_oInfoSets As New Dictionary(Of IntPtr, List(Of DeviceInterfaceDetailData))
		Private Shared m_lNextInfoSet As Integer = &H1000

		''' <summary>Makes a set of the present device interfaces of a class. No HID bus is reachable
		''' here, so the set holds no device.</summary>
		Public Shared Function SetupDiGetClassDevs(ByRef gClass As Guid, ByVal strEnumerator As String, ByVal hParent As IntPtr, ByVal nFlags As Integer) As IntPtr
			SyncLock m_oInfoSets
				m_lNextInfoSet += 1
				Dim h As New IntPtr(m_lNextInfoSet)
				m_oInfoSets.Add(h, New List(Of DeviceInterfaceDetailData))
				Return h
			End SyncLock
		End Function

		Public Shared Function SetupDiEnumDeviceInterfaces(ByVal lpDeviceInfoSet As IntPtr, ByVal nDeviceInfoData As UInteger, ByRef gClass As Guid, ByVal nIndex As UInteger, ByRef oInterfaceData As DeviceInterfaceData) As Boolean
			Dim oSet As List(Of DeviceInterfaceDetailData) = Nothing
			SyncLock m_oInfoSets
				If Not m_oInfoSets.TryGetValue(lpDeviceInfoSet, oSet) Then Return False
			End SyncLock
			If nIndex >= oSet.Count Then Return False
			oInterfaceData.InterfaceClassGuid = gClass
			oInterfaceData.Reserved = New IntPtr(CInt(nIndex))
			Return True
		End Function

		Public Shared Function SetupDiGetDeviceInterfaceDetail(ByVal lpDeviceInfoSet As IntPtr, ByRef oInterfaceData As DeviceInterfaceData, ByVal lpDeviceInterfaceDetailData As IntPtr, ByVal nDeviceInterfaceDetailDataSize As UInteger, ByRef nRequiredSize As UInteger, ByVal lpDeviceInfoData As IntPtr) As Boolean
			nRequiredSize = CUInt(Marshal.SizeOf(GetType(DeviceInterfaceDetailData)))
			Return False
		End Function

		Public Shared Function SetupDiGetDeviceInterfaceDetail(ByVal lpDeviceInfoSet As IntPtr, ByRef oInterfaceData As DeviceInterfaceData, ByRef oDetailData As DeviceInterfaceDetailData, ByVal nDeviceInterfaceDetailDataSize As UInteger, ByRef nRequiredSize As UInteger, ByVal lpDeviceInfoData As IntPtr) As Boolean
			Dim oSet As List(Of DeviceInterfaceDetailData) = Nothing
			SyncLock m_oInfoSets
				If Not m_oInfoSets.TryGetValue(lpDeviceInfoSet, oSet) Then Return False
			End SyncLock
			Dim i As Integer = oInterfaceData.Reserved.ToInt32
			If i < 0 OrElse i >= oSet.Count Then Return False
			oDetailData.DevicePath = oSet(i).DevicePath
			Return True
		End Function

		Public Shared Function SetupDiDestroyDeviceInfoList(ByVal lpInfoSet As IntPtr) As Boolean
			SyncLock m_oInfoSets
				Return m_oInfoSets.Remove(lpInfoSet)
			End SyncLock
		End Function

		''' <summary>Opens a device path. No device is attached here, so every open fails.</summary>
		Public Shared Function CreateFile(ByVal lpFileName As String, ByVal dwDesiredAccess As UInteger, ByVal dwShareMode As UInteger, ByVal lpSecurityAttributes As IntPtr, ByVal dwCreationDisposition As UInteger, ByVal dwFlagsAndAttributes As UInteger, ByVal hTemplateFile As IntPtr) As IntPtr
			Return InvalidHandleValue
		End Function

		Public Shared Function CloseHandle(ByVal hFile As IntPtr) As Integer
			Return [FALSE]
		End Function

		Public Shared Function HidD_GetPreparsedData(ByVal hFile As IntPtr, ByRef lpData As IntPtr) As Boolean
			lpData = IntPtr.Zero
			Return False
		End Function

		Public Shared Function HidD_FreePreparsedData(ByRef pData As IntPtr) As Boolean
			Return False
		End Function

		Public Shared Function HidP_GetCaps(ByVal lpData As IntPtr, ByRef oCaps As HidCaps) As Integer
			oCaps = New HidCaps
			Return 0
		End Function

		Public Shared Function HidD_GetFeature(ByVal hFile As IntPtr, ByVal lpReportBuffer As Byte(), ByVal ReportBufferLength As UInt32) As Integer
			Return [FALSE]
		End Function

		Public Shared Function HidD_SetFeature(ByVal hFile As IntPtr, ByVal lpReportBuffer As Byte(), ByVal ReportBufferLength As UInt32) As Integer
			Return [FALSE]
		End Function

	End Class

End Namespace
