Imports Solnolor.Net.Definition.KeyDefinition

Namespace Solnolor.Net.Protocol

    ''' <summary>
    ''' Key Data Unit Received from SolnoLor
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class DataUnitReceive

#Region "Data Unit Received from SolnoLor"

        'P0-chanel number used
        Private channel As Byte
        'P1-channel operation results
        Private chnerror As Byte
        'P2-command verification result
        Private commandError As Byte
        'Data information
        Private data(39) As Byte
        'Random number
        Private rnd As UInt16
        'Error check code
        Private BCC As Byte

#End Region

#Region "Convert the bytes in the HID Packet to current data unit"

        ''' <summary>
        ''' Parse the received command
        ''' </summary>
        ''' <param name="dataBuff">received packet buffer</param>
        ''' <returns>0 for successful</returns>
        ''' <remarks></remarks>
        Private Function FromBytes(ByVal dataBuff() As Byte) As Long
            ' Layout read here: channel at 0, channel result at 1, command result at 2, random at
            ' 43-44, BCC at 45. dataBuff needs at least 46 bytes or the reads throw.
            Dim byteCnt As Integer = 0
            channel = dataBuff(byteCnt)
            byteCnt += 1
            chnerror = dataBuff(byteCnt)
            byteCnt += 1
            commandError = dataBuff(byteCnt)
            byteCnt += 1
            System.Array.Copy(dataBuff, 0, data, 0, data.Length)
            byteCnt += data.Length
            ' BitConverter reads the two bytes in machine byte order, little-endian on x86 and
            ' x64. This matches how DataUnitSend writes its random value.
            rnd = BitConverter.ToUInt16(dataBuff, byteCnt)
            byteCnt += 2
            BCC = dataBuff(byteCnt)
            ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Successfully)
            Return 0
        End Function

#End Region

#Region "Parse the Response from SolnoLor"

        ''' <summary>
        ''' Parse the packet received from SolnoLor
        ''' Check the BCC commonly, if checking failed, return error code
        ''' </summary>
        ''' <param name="CHN">expected channel to get</param>
        ''' <param name="databuff">package data buffer</param>
        ''' <returns>error code if any error occurred</returns>
        ''' <remarks></remarks>
        Friend Function ParseResponse(ByVal CHN As enmChannelType, ByVal databuff() As Byte) As Long
            Dim ret As Long = 0

            ret = FromBytes(databuff)
            If ret <> 0 Then Return 1

            ' BCC, taken from offset 45, must equal the last byte of databuff, so the buffer
            ' length decides which byte it is compared with.
            If Me.BCC <> databuff(databuff.Length - 1) Then
                Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Protocol_Exchange_BCCError)
                Return 2
            End If

            Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Successfully)
            Return KEY_OPERATION_OK
        End Function

#End Region

#Region "Class Properties"

        ''' <summary>
        ''' Get the channel had been responsed by SolnoLor
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Friend ReadOnly Property ChannelType() As enmChannelType
            Get
                ' A byte outside the defined enmChannelType values is returned unchanged, without
                ' an error.
                Return CType(channel, enmChannelType)
            End Get
        End Property

        ''' <summary>
        ''' Get the command execution error
        ''' If cmdError=0x00 indicated success, others indicated failed
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Friend ReadOnly Property CmdError() As Byte
            Get
                ' ValidateResponse treats any non-zero value as failure and maps it through
                ' ChipErrorCode.
                Return commandError
            End Get
        End Property

        Friend ReadOnly Property Random() As UInt16
            Get
                Return rnd
            End Get
        End Property
        ''' <summary>
        ''' Get the Data unit from SolnoLor
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Friend ReadOnly Property ResponseData() As Byte()
            Get
                ' Returns the internal array itself, so a caller that changes it changes this
                ' unit.
                Return data
            End Get
        End Property

#End Region

    End Class

End Namespace
