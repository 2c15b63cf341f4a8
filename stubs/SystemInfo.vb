' Stand-ins for two Windows host services that GALRARIX.Registration.RegMain uses to compute the
' computer serial number: kernel32's GetSystemInfo (the processor revision) and WMI's Win32_BIOS
' class (the BIOS serial number). Neither exists under Mono on Linux (DllNotFoundException,
' NotImplementedException). These read the same facts from what this machine has: the
' PROCESSOR_REVISION environment variable Windows sets, else model and stepping in /proc/cpuinfo;
' the SMBIOS serial in /sys/class/dmi/id, else the machine id. Only the members called are given.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace HostServices

	''' <summary>Stand-in for kernel32 GetSystemInfo.</summary>
	Friend Class Kernel32

		<StructLayout(LayoutKind.Sequential)> Public Structure SYSTEM_INFO
			Dim dwOemID As Integer
			Dim dwPageSize As Integer
			Dim lpMinimumApplicationAddress As Integer
			Dim lpMaximumApplicationAddress As Integer
			Dim dwActiveProcessorMask As Integer
			Dim dwNumberOfProcessors As Integer
			Dim dwProcessorType As Integer
			Dim dwAllocationGranularity As Integer
			Dim wProcessorLevel As Short
			Dim wProcessorRevision As Short
		End Structure

		Public Shared Sub GetSystemInfo(ByRef lpSystemInfo As SYSTEM_INFO)
			lpSystemInfo = New SYSTEM_INFO
			lpSystemInfo.dwPageSize = Environment.SystemPageSize
			lpSystemInfo.dwNumberOfProcessors = Environment.ProcessorCount
			lpSystemInfo.wProcessorRevision = ProcessorRevision()
		End Sub

		''' <summary>Processor revision as Windows gives it: model in the high byte, stepping in the low.</summary>
		Private Shared Function ProcessorRevision() As Short
			Dim sRevision As String = Environment.GetEnvironmentVariable("PROCESSOR_REVISION")
			Dim i As Integer
			If sRevision <> "" AndAlso Integer.TryParse(sRevision, Globalization.NumberStyles.HexNumber, Nothing, i) Then Return CShort(i And &H7FFF)

			Dim lModel As Integer, lStepping As Integer
			If File.Exists("/proc/cpuinfo") Then
				For Each sLine As String In File.ReadAllLines("/proc/cpuinfo")
					Dim iColon As Integer = sLine.IndexOf(":"c)
					If iColon < 0 Then Continue For
					Dim sName As String = sLine.Substring(0, iColon).Trim
					Dim sValue As String = sLine.Substring(iColon + 1).Trim
					If sName = "model" Then Integer.TryParse(sValue, lModel)
					If sName = "stepping" Then Integer.TryParse(sValue, lStepping)
					If sLine.Trim = "" Then Exit For ' first processor only
				Next
			End If
			Return CShort(((lModel And &H7F) << 8) Or (lStepping And &HFF))
		End Function

	End Class

End Namespace

Namespace HostServices.Management

	''' <summary>Stand-in for the WMI class Win32_BIOS, the only class read.</summary>
	Friend Class ManagementClass

		Private m_sPath As String

		Public Sub New(ByVal path As String)
			If path <> "Win32_BIOS" Then Throw New ArgumentException("Invalid class", "path")
			m_sPath = path
		End Sub

		Public Function GetInstances() As ManagementObjectCollection
			Dim oBios As New ManagementObject
			oBios.Properties.Add("SerialNumber", BiosSerialNumber())
			Return New ManagementObjectCollection(New ManagementObject() {oBios})
		End Function

		Private Shared Function BiosSerialNumber() As String
			For Each sFile As String In New String() {"/sys/class/dmi/id/product_serial", "/sys/class/dmi/id/board_serial", "/etc/machine-id", "/var/lib/dbus/machine-id"}
				Try
					If File.Exists(sFile) Then
						Dim s As String = File.ReadAllText(sFile).Trim
						If s <> "" Then Return s
					End If
				Catch ex As IOException
				Catch ex As UnauthorizedAccessException
				End Try
			Next
			Return Nothing
		End Function

	End Class

	Friend Class ManagementObjectCollection
		Implements IEnumerable

		Private ReadOnly m_oItems As ManagementObject()

		Friend Sub New(ByVal Items As ManagementObject())
			m_oItems = Items
		End Sub

		Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
			Return m_oItems.GetEnumerator
		End Function

	End Class

	Friend Class ManagementObject

		Public ReadOnly Properties As New PropertyDataCollection

	End Class

	Friend Class PropertyDataCollection

		Private ReadOnly m_oValues As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

		Friend Sub Add(ByVal Name As String, ByVal Value As Object)
			m_oValues(Name) = Value
		End Sub

		Default Public ReadOnly Property Item(ByVal propertyName As String) As PropertyData
			Get
				If Not m_oValues.ContainsKey(propertyName) Then Throw New ArgumentException("Not found", "propertyName")
				Return New PropertyData(propertyName, m_oValues(propertyName))
			End Get
		End Property

	End Class

	Friend Class PropertyData

		Public ReadOnly Name As String
		Public ReadOnly Value As Object

		Friend Sub New(ByVal Name As String, ByVal Value As Object)
			Me.Name = Name
			Me.Value = Value
		End Sub

	End Class

End Namespace
