' Finds attached HID dongles and exchanges fixed-size command frames with them, handing all device
' work to one HIDDeviceManager instance. A secure exchange builds a packet with DataUnitSend and
' stamps an XOR checksum into byte 23. It then sends the packet under the cross-process MutexLock
' and unmasks the reply before copying it out. The access-level methods forward directly to the
' same manager, so they only see handles from its latest enumeration.
Imports Solnolor.Net.Definition
Imports Solnolor.Net.Definition.KeyDefinition
Imports Solnolor.Net.Lock
Imports Solnolor.Net.Protocol
Imports Solnolor.Net.HID
Imports System


Namespace Solnolor.Net.Communication
    Class CommunicationLayer

#Region "Dongle IO Layer"

        ''' <summary>
        ''' Returns the XOR of bytes 0 through 22: the first loop covers 0–4 and the second covers
        ''' 5–22. The frame must hold at least 23 bytes. For example, bytes 0x01 and 0x02 with all
        ''' others zero give 0x03.
        ''' </summary>
        Friend Function SolnoLor_STD_Crc_Check(ByVal frc() As Byte) As Byte
            Dim Cnt1 As Integer = 0
            Dim XorCrc As Byte = 0
            Cnt1 = 0
            While Cnt1 < 5
                XorCrc = XorCrc Xor frc(Cnt1)
                Cnt1 += 1
            End While
            Cnt1 = 0
            While Cnt1 < 18
                XorCrc = XorCrc Xor frc(Cnt1 + 5)
                Cnt1 += 1
            End While
            Return XorCrc
        End Function

#End Region

        ''' <summary>
        ''' Fills handles in the order the manager found devices. The manager replaces handlelist
        ''' with an array sized to its own count. Returns 1 when nothing matched and
        ''' KEY_OPERATION_OK (0) otherwise.
        ''' </summary>
        Friend Function Protocol_EnumDevices(ByVal vendor As UInteger, ByVal product As UInteger, ByVal appID As UInteger, ByRef [handles]() As Long, ByRef keyNumber As Long) As Long
            Dim handlelist() As Long = New Long((MAX_KEY_NUM) - 1) {}
            [handles] = New Long((MAX_KEY_NUM) - 1) {}

            Dim devCount As Long = KeyManager.HID_EnumTheHIDDevs(vendor, product, handlelist)

            Dim cnt As Integer = 0
            keyNumber = 0
            While (cnt < devCount)
                [handles](keyNumber) = handlelist(cnt)
                keyNumber += 1
                cnt += 1
            End While

            If keyNumber = 0 Then
                Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Protocol_EnumDevices_NotFound)
                Return 1
            End If

            ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(ErrorHandler.ErrorCode.E_Successfully)
            Return KEY_OPERATION_OK
        End Function

        ''' <summary>
        ''' Always passes the Diagnosis channel type, so callers choose only the command, parameter
        ''' and buffers.
        ''' </summary>
        Friend Function Protocol_SecExchange(ByVal devHandle As Long, ByVal Command As enmAppCommand, ByVal param As Byte, ByVal inData() As Byte, ByVal outData() As Byte) As Long
            Return Protocol_Exchange(devHandle, enmChannelType.Diagnosis, Command, param, inData, outData)
        End Function

        Friend Function SetDevAccessLevel(ByVal devHandle As Long, ByVal level As enmAccessLevel) As Long
            Return KeyManager.SetDeviceAccessLevel(devHandle, level)
        End Function

        Friend Function CheckAccessLevel(ByVal devHandle As Long, ByVal level As enmAccessLevel) As Long
            Return KeyManager.ValidateAccessLevel(devHandle, level)
        End Function

        ''' <summary>
        ''' Send commands to the key
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function Protocol_Exchange(ByVal devHandle As Long, ByVal Channel As enmChannelType, ByVal Command As enmAppCommand, ByVal param As Byte, ByVal inData() As Byte, ByVal outData() As Byte) As Long
            Try
                MutexLock.Lock()
                Dim sendCmd As New DataUnitSend()
                Dim sendData() As Byte = sendCmd.CreateCommand(Command, Channel, param, inData)

                Dim recBuffer(255) As Byte
                Dim retry As Long = 0
                Dim ret As Long = 0
                Dim cnt As Long = 0
                Dim recData As New DataUnitReceive()
                ' Makes up to five attempts and waits 100 ms after each failed one. The loop exits
                ' on the first success, leaving ret holding the last result.
                While retry < 5
                    ' Dongle_GetTime frames are sent without the checksum byte.
                    If Command <> enmAppCommand.Dongle_GetTime Then
                        sendData(23) = SolnoLor_STD_Crc_Check(sendData)
                    End If
                    ret = KeyManager.HID_SendCommand(devHandle, sendData, recBuffer, 0)
                    If ret = KEY_OPERATION_OK Then
                        cnt = 0
                        While cnt < 18
                            ' Reply bytes 5–22 are XORed with sendData(1), the random byte
                            ' CreateCommand used to mask the outgoing command.
                            recBuffer(cnt + 5) = (recBuffer(cnt + 5) Xor sendData(1))
                            cnt += 1
                        End While
                        Exit While
                    Else
                        System.Threading.Thread.Sleep(100)
                    End If
                    retry += 1
                End While

                ' Returning inside the Try still runs the Finally, so the mutex is released on
                ' failure too.
                If ret <> KEY_OPERATION_OK Then Return 2

                If outData IsNot Nothing Then
                    ' Copies outData.Length bytes from the 256-byte receive buffer.
                    System.Array.Copy(recBuffer, outData, outData.Length)
                End If

            Finally
                MutexLock.UnLock()
            End Try

            ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Successfully)

            Return KEY_OPERATION_OK
        End Function

        ''' <summary>
        ''' Class member Field: Key Manager
        ''' </summary>
        ''' <remarks></remarks>
        Private KeyManager As HIDDeviceManager = New HIDDeviceManager

    End Class

End Namespace
