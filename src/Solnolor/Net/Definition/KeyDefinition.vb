Namespace Solnolor.Net.Definition

    ''' <summary>
    ''' Follow the computer language rule, define all the customer constant
    ''' used in the API definition
    ''' </summary>
    ''' <remarks></remarks> 
    Friend Class KeyDefinition

#Region "HID Protocal Definition"

        ''' <summary>
        ''' NJ080 Key accept 40 bytes frame
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const HID_REPORT_FRAME As Integer = 40

        ''' <summary>
        ''' Lock flag
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared FLAG_LOCK As Byte

        ''' <summary>
        ''' Multi-instance applications share one key, to make the dongle
        ''' excluse to each other, we defined this LockName as GUID
        ''' http://www.codeproject.com/cs/design/allowsimoneapp.asp
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const KEY_LOCK_NAME As String = "Global\{7A7EE245-9252-4aa0-8EE9-CB995FE5D77C}"

#End Region

#Region "ID Definitions for NJ080 Key"

        ''' <summary>
        ''' Vend Identifier
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const KEY_VENDER_ID As Integer = &H403

        ''' <summary>
        ''' Product Identifier
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const KEY_Product_ID As Integer = &HC580
        Friend Const KEY_UPIN_LENGTH As Integer = 8
        Friend Const MAX_MEM_SIZE As Integer = 8
        ''' <summary>
        ''' Success code for every Long-returning call here. Non-zero results are error codes
        ''' specific to each method.
        ''' </summary>
        Friend Const KEY_OPERATION_OK As Byte = 0
        Friend Const MAX_STORAGE_SIZE As Integer = 16
        ''' <summary>
        ''' Upper bound on attached keys. It sizes the handle arrays used during enumeration.
        ''' </summary>
        Friend Const MAX_KEY_NUM As Integer = 32
        Friend Const data_cmd As Integer = 25
        Friend Const LastBlock As Integer = 16
        Friend Const SolnoLorIDAddr As Integer = &H1E0

#End Region

    End Class

End Namespace
