Imports Solnolor.Net.Definition


Namespace Solnolor.Net.Protocol

    ''' <summary>
    ''' Data unit packet sent to SolnoLor
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class DataUnitSend

#Region "Good to know fields for internal uses"

        'P0-chanel number to be used
        Private channel As Byte
        'P1-operational commands
        Private cmd As Byte
        'P2-command parameters
        Private cmdParam As Byte
        'P3 and P4
        Private reserveValue As UInt16
        'Commands containing a random number
        Private rnd As UInt16
        'Error check code
        Private BCC As Byte

#End Region

#Region "Public Methods"

        ''' <summary>
        ''' Create a command data packet for NJ080 Key Chip
        ''' </summary>
        ''' <param name="command">command used to execute</param>
        ''' <param name="CHN">Channel</param>
        ''' <param name="param">parameter accompanied with command</param>
        ''' <param name="cmdData">Data Unit carried by Command</param>
        ''' <returns>raw data packet to send to SolnoLor</returns>
        ''' <remarks></remarks>
        Friend Function CreateCommand(ByVal command As enmAppCommand, ByVal CHN As enmChannelType, ByVal param As Byte, ByVal cmdData() As Byte) As Byte()
            ' The finished packet is 45 bytes: cmd at 0, channel at 1, 40 data bytes at 2-41,
            ' random at 42-43, BCC at 44.
            Dim byteCnt As Integer = 0
            cmd = Convert.ToByte(command)
            cmdParam = param

            Dim rndGen As System.Random = New System.Random
            reserveValue = CUShort(rndGen.Next() And &HFFFF)
            rnd = CUShort(rndGen.Next() And &HFFFF)
            ' A fresh random channel byte per packet is the scrambling key. The reply is
            ' unscrambled with it, and ValidateResponse compares the reply channel against it
            ' rather than against CHN.
            channel = CByte(rndGen.Next() And &HFF)
            ' The command goes out XORed with the channel byte. For example, command 0x12 with
            ' channel 0x35 is sent as 0x27.
            cmd = cmd Xor channel

            byteCnt = 0
            If cmdData IsNot Nothing Then
                ' cmdData must hold at least 24 bytes. Its first 24 bytes are scrambled in place,
                ' so the caller's array is changed after this call; any bytes past 24 are copied
                ' unscrambled.
                While byteCnt < 24
                    cmdData(byteCnt) = (cmdData(byteCnt) Xor channel)
                    byteCnt += 1
                End While

                ' cmdData longer than the 40-byte data field throws here. When cmdData is Nothing,
                ' data keeps its current contents, which are all zero for a new instance.
                Array.Copy(cmdData, Me.data, cmdData.Length)
            End If

            Dim buff() As Byte = ToBytes()

            Return buff
        End Function

        ''' <summary>
        ''' Check the response against the command sent
        ''' </summary>
        ''' <param name="resUnit">data unit received from SolnoLor</param>
        ''' <returns>0 for successful, others for errors</returns>
        ''' <remarks></remarks>
        Friend Function ValidateResponse(ByVal resUnit As DataUnitReceive) As Long
            ' Checks run in the order channel, random, chip error, and stop at the first failure,
            ' returning 1, 4 or 5.
            If resUnit.ChannelType <> ChannelType Then
                Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Protocol_Exchange_InvalidCHN)
                Return 1
            End If

            If Me.Random <> resUnit.Random Then
                Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Protocol_Exchange_RndErr)
                Return 4
            End If

            If resUnit.CmdError <> 0 Then
                RecordKeyError(resUnit.CmdError)
                Return 5
            End If

            Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Successfully)
            Return 0
        End Function

        ''' <summary>
        ''' Record the error reported by the key chip
        ''' </summary>
        ''' <param name="err">command error returned by SolnoLor</param>
        ''' <remarks></remarks>
        Private Sub RecordKeyError(ByVal err As Byte)
            Dim errCode As Solnolor.Net.ErrorHandler.ChipErrorCode = CType(err, Solnolor.Net.ErrorHandler.ChipErrorCode)
            ' Chip codes are matched by value, and anything not listed becomes E_Chip_UnknownErr.
            Select Case errCode
                Case Solnolor.Net.ErrorHandler.ChipErrorCode.ERRORINFOBCC
                    Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Chip_BCC)
                Case Solnolor.Net.ErrorHandler.ChipErrorCode.ERRORINFOPASS1
                    Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Chip_Invalid_Spin)
                Case Solnolor.Net.ErrorHandler.ChipErrorCode.ERRORINFOPASS2
                    Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Chip_Invalid_UPin)
                Case Solnolor.Net.ErrorHandler.ChipErrorCode.ERRORINFOCMD
                    Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Chip_Invalid_Command)
                Case Solnolor.Net.ErrorHandler.ChipErrorCode.ERRORINFOPERMISSION
                    Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Chip_Low_AccessRight)
                Case Solnolor.Net.ErrorHandler.ChipErrorCode.ERRORINFOTIMEERR
                    Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Chip_Invalid_Time)
                Case Solnolor.Net.ErrorHandler.ChipErrorCode.ERRORINFOTIMEOVER
                    Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Chip_Time_Expired)
                Case Solnolor.Net.ErrorHandler.ChipErrorCode.ERRORINFODOGDEAD
                    Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Chip_KeyIsDead)
                Case Else
                    Solnolor.Net.ErrorHandler.ErrorCodeHandler.ErrorHandler_AddError(Solnolor.Net.ErrorHandler.ErrorCode.E_Chip_UnknownErr)
            End Select
        End Sub


        ''' <summary>
        ''' Assembly the Command Packaget to be sent to Solnolor
        ''' </summary>
        ''' <returns> Raw Data Package buffer </returns>
        ''' <remarks></remarks>
        Private Function ToBytes() As Byte()
            Dim buffer(255) As Byte
            Dim count As Integer = 0

            ' count ends at 44 after the random bytes, so the resize leaves exactly 45 bytes.
            buffer(count) = cmd
            count += 1
            buffer(count) = channel
            count += 1

            Array.Copy(data, 0, buffer, count, data.Length)
            count += data.Length

            ' The random value is written in machine byte order by BitConverter.
            Dim arrRND As Byte() = BitConverter.GetBytes(rnd)
            Array.Copy(arrRND, 0, buffer, count, arrRND.Length)
            count += 2

            buffer(count) = BCC

            ' Trims the 256-byte scratch buffer to the bytes actually written.
            Array.Resize(buffer, count + 1)
            Return buffer
        End Function

#End Region

#Region "Class Properties"

        ''' <summary>
        ''' Get the channel used by the current command
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Friend ReadOnly Property ChannelType() As enmChannelType
            Get
                ' This is the random channel byte chosen in CreateCommand, not the CHN argument.
                Return CType(channel, enmChannelType)
            End Get
        End Property

        ''' <summary>
        ''' Get the application command has been sent to SolnoLor
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Friend ReadOnly Property Command() As Byte
            Get
                ' Holds the command already XORed with the channel, not the plain command value.
                Return cmd
            End Get
        End Property

        ''' <summary>
        ''' Get the parameter accompanied the current command
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Friend ReadOnly Property Param() As Byte
            Get
                Return cmdParam
            End Get
        End Property

        Friend ReadOnly Property Random() As UInt16
            Get
                Return rnd
            End Get
        End Property

        Friend ReadOnly Property Reserve() As UInt16
            Get
                Return reserveValue
            End Get
        End Property

        ''' <summary>
        ''' Data payload transported with command
        ''' </summary>
        ''' <remarks></remarks>
        Private data(39) As Byte

#End Region

    End Class

End Namespace
