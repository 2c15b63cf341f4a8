' Defines small argument holders, one per player-control notification. Each holder is a Friend
' class whose constructor copies its parameters into public fields that have the same names and
' types. Nothing is validated or converted, so null references, empty strings and any numeric
' value are stored exactly as given. The fields stay writable after construction, so a reader sees
' whatever value was last written. The classes share no state and never call one another, and
' Option Strict Off lets callers use late binding on the Object-typed fields.
Option Strict Off
Option Explicit On

Namespace AxWMPLib
''' <summary>
''' Holds a single string, and like every class here it is visible only inside this assembly.
''' </summary>
Friend Class _WMPOCXEvents_DomainChangeEvent

    Public strDomain As String
    Public Sub New(ByVal strDomain As String)

        ' Runs the Object constructor, which is the same call Visual Basic makes implicitly when
        ' this line is omitted, so removing it changes nothing.
        MyBase.New()

        ' Me. is required because the parameter hides the field: a bare strDomain = strDomain
        ' would assign the parameter to itself and leave the field Nothing.
        Me.strDomain = strDomain
    End Sub

End Class
''' <summary>
''' Button and shift values are Short, with a range of -32,768 to 32,767, while the coordinates are
''' Integer. Under Option Strict Off an Integer argument such as 40000 still compiles against a
''' Short parameter but throws OverflowException at the call.
''' </summary>
Friend Class _WMPOCXEvents_ClickEvent

    Public nButton As Short
    Public nShiftState As Short
    Public fX As Integer
    Public fY As Integer
    Public Sub New(ByVal nButton As Short, ByVal nShiftState As Short, ByVal fX As Integer, ByVal fY As Integer)

        MyBase.New()

        Me.nButton = nButton
        Me.nShiftState = nShiftState
        Me.fX = fX
        Me.fY = fY
    End Sub

End Class
''' <summary>
''' Has the same field layout as the click holder but is a distinct type, so one cannot be passed
''' where the other is expected.
''' </summary>
Friend Class _WMPOCXEvents_DoubleClickEvent

    Public nButton As Short
    Public nShiftState As Short
    Public fX As Integer
    Public fY As Integer
    Public Sub New(ByVal nButton As Short, ByVal nShiftState As Short, ByVal fX As Integer, ByVal fY As Integer)

        MyBase.New()

        Me.nButton = nButton
        Me.nShiftState = nShiftState
        Me.fX = fX
        Me.fY = fY
    End Sub

End Class
''' <summary>
''' Stores the key code and shift state without masking or range checks.
''' </summary>
Friend Class _WMPOCXEvents_KeyDownEvent

    Public nKeyCode As Short
    Public nShiftState As Short
    Public Sub New(ByVal nKeyCode As Short, ByVal nShiftState As Short)

        MyBase.New()

        Me.nKeyCode = nKeyCode
        Me.nShiftState = nShiftState
    End Sub

End Class
''' <summary>
''' Holds only one Short, so the same overflow rule applies to any wider value passed in.
''' </summary>
Friend Class _WMPOCXEvents_KeyPressEvent

    Public nKeyAscii As Short
    Public Sub New(ByVal nKeyAscii As Short)

        MyBase.New()

        Me.nKeyAscii = nKeyAscii
    End Sub

End Class
''' <summary>
''' Mirrors the key-down holder field for field but is a separate type.
''' </summary>
Friend Class _WMPOCXEvents_KeyUpEvent

    Public nKeyCode As Short
    Public nShiftState As Short
    Public Sub New(ByVal nKeyCode As Short, ByVal nShiftState As Short)

        MyBase.New()

        Me.nKeyCode = nKeyCode
        Me.nShiftState = nShiftState
    End Sub

End Class
''' <summary>
''' Shares the four-field button, shift and coordinate layout with the move and up holders below.
''' </summary>
Friend Class _WMPOCXEvents_MouseDownEvent

    Public nButton As Short
    Public nShiftState As Short
    Public fX As Integer
    Public fY As Integer
    Public Sub New(ByVal nButton As Short, ByVal nShiftState As Short, ByVal fX As Integer, ByVal fY As Integer)

        MyBase.New()

        Me.nButton = nButton
        Me.nShiftState = nShiftState
        Me.fX = fX
        Me.fY = fY
    End Sub

End Class
''' <summary>
''' Coordinates are stored as given, so negative or off-control values are kept unchanged.
''' </summary>
Friend Class _WMPOCXEvents_MouseMoveEvent

    Public nButton As Short
    Public nShiftState As Short
    Public fX As Integer
    Public fY As Integer
    Public Sub New(ByVal nButton As Short, ByVal nShiftState As Short, ByVal fX As Integer, ByVal fY As Integer)

        MyBase.New()

        Me.nButton = nButton
        Me.nShiftState = nShiftState
        Me.fX = fX
        Me.fY = fY
    End Sub

End Class
''' <summary>
''' Same layout as the down and move holders, kept as its own type.
''' </summary>
Friend Class _WMPOCXEvents_MouseUpEvent

    Public nButton As Short
    Public nShiftState As Short
    Public fX As Integer
    Public fY As Integer
    Public Sub New(ByVal nButton As Short, ByVal nShiftState As Short, ByVal fX As Integer, ByVal fY As Integer)

        MyBase.New()

        Me.nButton = nButton
        Me.nShiftState = nShiftState
        Me.fX = fX
        Me.fY = fY
    End Sub

End Class
Friend Class _WMPOCXEvents_DeviceConnectEvent

    Public pDevice As WMPLib.IWMPSyncDevice
    Public Sub New(ByVal pDevice As WMPLib.IWMPSyncDevice)

        MyBase.New()

        ' Stores the reference rather than a copy, so this field and the caller point at the same
        ' device object.
        Me.pDevice = pDevice
    End Sub

End Class
''' <summary>
''' Has the same single-field shape as the connect holder.
''' </summary>
Friend Class _WMPOCXEvents_DeviceDisconnectEvent

    Public pDevice As WMPLib.IWMPSyncDevice
    Public Sub New(ByVal pDevice As WMPLib.IWMPSyncDevice)

        MyBase.New()

        Me.pDevice = pDevice
    End Sub

End Class
Friend Class _WMPOCXEvents_DeviceStatusChangeEvent

    Public pDevice As WMPLib.IWMPSyncDevice
    ''' <summary>
    ''' The status is typed by the WMPLib enumeration, so an out-of-enum integer can only arrive
    ''' through an explicit cast, and it is then stored unchanged.
    ''' </summary>
    Public newStatus As WMPLib.WMPDeviceStatus
    Public Sub New(ByVal pDevice As WMPLib.IWMPSyncDevice, ByVal newStatus As WMPLib.WMPDeviceStatus)

        MyBase.New()

        Me.pDevice = pDevice
        Me.newStatus = newStatus
    End Sub

End Class
Friend Class _WMPOCXEvents_DeviceSyncStateChangeEvent

    Public pDevice As WMPLib.IWMPSyncDevice
    ''' <summary>
    ''' Like the status field above, the state keeps whatever enumeration value is passed, including
    ''' undefined ones.
    ''' </summary>
    Public newState As WMPLib.WMPSyncState
    Public Sub New(ByVal pDevice As WMPLib.IWMPSyncDevice, ByVal newState As WMPLib.WMPSyncState)

        MyBase.New()

        Me.pDevice = pDevice
        Me.newState = newState
    End Sub

End Class
Friend Class _WMPOCXEvents_DeviceSyncErrorEvent

    Public pDevice As WMPLib.IWMPSyncDevice
    ''' <summary>
    ''' Typed as Object, so members on it are resolved late at run time, and a missing member fails
    ''' only when it is called.
    ''' </summary>
    Public pMedia As Object
    Public Sub New(ByVal pDevice As WMPLib.IWMPSyncDevice, ByVal pMedia As Object)

        MyBase.New()

        Me.pDevice = pDevice
        Me.pMedia = pMedia
    End Sub

End Class
Friend Class _WMPOCXEvents_CreatePartnershipCompleteEvent

    Public pDevice As WMPLib.IWMPSyncDevice
    ''' <summary>
    ''' Stored as a signed 32-bit Integer, so any value whose top bit is set reads back as negative.
    ''' </summary>
    Public hrResult As Integer
    Public Sub New(ByVal pDevice As WMPLib.IWMPSyncDevice, ByVal hrResult As Integer)

        MyBase.New()

        Me.pDevice = pDevice
        Me.hrResult = hrResult
    End Sub

End Class
Friend Class _WMPOCXEvents_DeviceEstimationEvent

    Public pDevice As WMPLib.IWMPSyncDevice
    Public hrResult As Integer
    ''' <summary>
    ''' Long is 64-bit, so byte counts past 2,147,483,647, for example 5,000,000,000, fit without
    ''' overflow. Nothing checks that the used figure is at most the total.
    ''' </summary>
    Public qwEstimatedUsedSpace As Long
    Public qwEstimatedSpace As Long
    Public Sub New(ByVal pDevice As WMPLib.IWMPSyncDevice, ByVal hrResult As Integer, ByVal qwEstimatedUsedSpace As Long, ByVal qwEstimatedSpace As Long)

        MyBase.New()

        Me.pDevice = pDevice
        Me.hrResult = hrResult
        Me.qwEstimatedUsedSpace = qwEstimatedUsedSpace
        Me.qwEstimatedSpace = qwEstimatedSpace
    End Sub

End Class
Friend Class _WMPOCXEvents_CdromRipStateChangeEvent

    Public pCdromRip As WMPLib.IWMPCdromRip
    ''' <summary>
    ''' Pairs the rip object reference with an enumeration value, and neither is checked.
    ''' </summary>
    Public wmprs As WMPLib.WMPRipState
    Public Sub New(ByVal pCdromRip As WMPLib.IWMPCdromRip, ByVal wmprs As WMPLib.WMPRipState)

        MyBase.New()

        Me.pCdromRip = pCdromRip
        Me.wmprs = wmprs
    End Sub

End Class
Friend Class _WMPOCXEvents_CdromRipMediaErrorEvent

    Public pCdromRip As WMPLib.IWMPCdromRip
    ''' <summary>
    ''' Late-bound like the other Object fields, and it may be Nothing.
    ''' </summary>
    Public pMedia As Object
    Public Sub New(ByVal pCdromRip As WMPLib.IWMPCdromRip, ByVal pMedia As Object)

        MyBase.New()

        Me.pCdromRip = pCdromRip
        Me.pMedia = pMedia
    End Sub

End Class
Friend Class _WMPOCXEvents_CdromBurnStateChangeEvent

    Public pCdromBurn As WMPLib.IWMPCdromBurn
    ''' <summary>
    ''' Burn state is stored as passed, with no check against the burn object's own state.
    ''' </summary>
    Public wmpbs As WMPLib.WMPBurnState
    Public Sub New(ByVal pCdromBurn As WMPLib.IWMPCdromBurn, ByVal wmpbs As WMPLib.WMPBurnState)

        MyBase.New()

        Me.pCdromBurn = pCdromBurn
        Me.wmpbs = wmpbs
    End Sub

End Class
Friend Class _WMPOCXEvents_CdromBurnMediaErrorEvent

    Public pCdromBurn As WMPLib.IWMPCdromBurn
    Public pMedia As Object
    Public Sub New(ByVal pCdromBurn As WMPLib.IWMPCdromBurn, ByVal pMedia As Object)

        MyBase.New()

        Me.pCdromBurn = pCdromBurn
        Me.pMedia = pMedia
    End Sub

End Class
Friend Class _WMPOCXEvents_CdromBurnErrorEvent

    Public pCdromBurn As WMPLib.IWMPCdromBurn
    ''' <summary>
    ''' Kept as a plain Integer, with no interpretation or translation of the code.
    ''' </summary>
    Public hrError As Integer
    Public Sub New(ByVal pCdromBurn As WMPLib.IWMPCdromBurn, ByVal hrError As Integer)

        MyBase.New()

        Me.pCdromBurn = pCdromBurn
        Me.hrError = hrError
    End Sub

End Class
Friend Class _WMPOCXEvents_LibraryConnectEvent

    ''' <summary>
    ''' Reference to the library object, shared with the caller rather than copied.
    ''' </summary>
    Public pLibrary As WMPLib.IWMPLibrary
    Public Sub New(ByVal pLibrary As WMPLib.IWMPLibrary)

        MyBase.New()

        Me.pLibrary = pLibrary
    End Sub

End Class
''' <summary>
''' Same shape as the library-connect holder, kept as a separate type.
''' </summary>
Friend Class _WMPOCXEvents_LibraryDisconnectEvent

    Public pLibrary As WMPLib.IWMPLibrary
    Public Sub New(ByVal pLibrary As WMPLib.IWMPLibrary)

        MyBase.New()

        Me.pLibrary = pLibrary
    End Sub

End Class
Friend Class _WMPOCXEvents_FolderScanStateChangeEvent

    ''' <summary>
    ''' A single enumeration value, with no other context about the scan.
    ''' </summary>
    Public wmpfss As WMPLib.WMPFolderScanState
    Public Sub New(ByVal wmpfss As WMPLib.WMPFolderScanState)

        MyBase.New()

        Me.wmpfss = wmpfss
    End Sub

End Class
Friend Class _WMPOCXEvents_StringCollectionChangeEvent

    Public pdispStringCollection As Object
    Public change As WMPLib.WMPStringCollectionChangeEventType
    ''' <summary>
    ''' The index is not range-checked, so a value such as -1 or one past the collection's end is
    ''' stored as-is.
    ''' </summary>
    Public lCollectionIndex As Integer
    Public Sub New(ByVal pdispStringCollection As Object, ByVal change As WMPLib.WMPStringCollectionChangeEventType, ByVal lCollectionIndex As Integer)

        MyBase.New()

        Me.pdispStringCollection = pdispStringCollection
        Me.change = change
        Me.lCollectionIndex = lCollectionIndex
    End Sub

End Class
Friend Class _WMPOCXEvents_MediaCollectionMediaAddedEvent

    ''' <summary>
    ''' Late-bound Object field, and it may be Nothing.
    ''' </summary>
    Public pdispMedia As Object
    Public Sub New(ByVal pdispMedia As Object)

        MyBase.New()

        Me.pdispMedia = pdispMedia
    End Sub

End Class
Friend Class _WMPOCXEvents_MediaCollectionMediaRemovedEvent

    ''' <summary>
    ''' Mirrors the media-added holder.
    ''' </summary>
    Public pdispMedia As Object
    Public Sub New(ByVal pdispMedia As Object)

        MyBase.New()

        Me.pdispMedia = pdispMedia
    End Sub

End Class
Friend Class _WMPOCXEvents_OpenStateChangeEvent

    ''' <summary>
    ''' Plain Integer rather than an enumeration, so no named values constrain it.
    ''' </summary>
    Public newState As Integer
    Public Sub New(ByVal newState As Integer)

        MyBase.New()

        Me.newState = newState
    End Sub

End Class
Friend Class _WMPOCXEvents_PlayStateChangeEvent

    ''' <summary>
    ''' Plain Integer like the open-state holder, with no mapping to named states here.
    ''' </summary>
    Public newState As Integer
    Public Sub New(ByVal newState As Integer)

        MyBase.New()

        Me.newState = newState
    End Sub

End Class
Friend Class _WMPOCXEvents_AudioLanguageChangeEvent

    ''' <summary>
    ''' The language identifier is stored unchanged, and zero is kept as zero.
    ''' </summary>
    Public langID As Integer
    Public Sub New(ByVal langID As Integer)

        MyBase.New()

        Me.langID = langID
    End Sub

End Class
Friend Class _WMPOCXEvents_ScriptCommandEvent

    ''' <summary>
    ''' Either string may be Nothing or empty; neither is trimmed or checked.
    ''' </summary>
    Public scType As String
    Public param As String
    Public Sub New(ByVal scType As String, ByVal param As String)

        MyBase.New()

        Me.scType = scType
        Me.param = param
    End Sub

End Class
Friend Class _WMPOCXEvents_DisconnectEvent

    ''' <summary>
    ''' A single result code, stored without interpretation.
    ''' </summary>
    Public result As Integer
    Public Sub New(ByVal result As Integer)

        MyBase.New()

        Me.result = result
    End Sub

End Class
Friend Class _WMPOCXEvents_BufferingEvent

    ''' <summary>
    ''' True and False are the only values, and nothing ties them to prior calls.
    ''' </summary>
    Public start As Boolean
    Public Sub New(ByVal start As Boolean)

        MyBase.New()

        Me.start = start
    End Sub

End Class
Friend Class _WMPOCXEvents_WarningEvent

    Public warningType As Integer
    Public param As Integer
    ''' <summary>
    ''' The numeric parameter and the text are independent, and an empty description is kept.
    ''' </summary>
    Public description As String
    Public Sub New(ByVal warningType As Integer, ByVal param As Integer, ByVal description As String)

        MyBase.New()

        Me.warningType = warningType
        Me.param = param
        Me.description = description
    End Sub

End Class
Friend Class _WMPOCXEvents_EndOfStreamEvent

    ''' <summary>
    ''' Same single Integer shape as the disconnect holder but a distinct type.
    ''' </summary>
    Public result As Integer
    Public Sub New(ByVal result As Integer)

        MyBase.New()

        Me.result = result
    End Sub

End Class
Friend Class _WMPOCXEvents_PositionChangeEvent

    ''' <summary>
    ''' Doubles with no ordering rule: the new position may be lower, equal or higher than the old
    ''' one.
    ''' </summary>
    Public oldPosition As Double
    Public newPosition As Double
    Public Sub New(ByVal oldPosition As Double, ByVal newPosition As Double)

        MyBase.New()

        Me.oldPosition = oldPosition
        Me.newPosition = newPosition
    End Sub

End Class
Friend Class _WMPOCXEvents_MarkerHitEvent

    ''' <summary>
    ''' Marker number is stored without a bounds check.
    ''' </summary>
    Public markerNum As Integer
    Public Sub New(ByVal markerNum As Integer)

        MyBase.New()

        Me.markerNum = markerNum
    End Sub

End Class
Friend Class _WMPOCXEvents_DurationUnitChangeEvent

    ''' <summary>
    ''' Unit value kept as a raw Integer.
    ''' </summary>
    Public newDurationUnit As Integer
    Public Sub New(ByVal newDurationUnit As Integer)

        MyBase.New()

        Me.newDurationUnit = newDurationUnit
    End Sub

End Class
Friend Class _WMPOCXEvents_CdromMediaChangeEvent

    ''' <summary>
    ''' Drive number is stored as given, including zero or negative values.
    ''' </summary>
    Public cdromNum As Integer
    Public Sub New(ByVal cdromNum As Integer)

        MyBase.New()

        Me.cdromNum = cdromNum
    End Sub

End Class
Friend Class _WMPOCXEvents_PlaylistChangeEvent

    ''' <summary>
    ''' The playlist is late-bound, while the change kind is an enumeration.
    ''' </summary>
    Public playlist As Object
    Public change As WMPLib.WMPPlaylistChangeEventType
    Public Sub New(ByVal playlist As Object, ByVal change As WMPLib.WMPPlaylistChangeEventType)

        MyBase.New()

        Me.playlist = playlist
        Me.change = change
    End Sub

End Class
Friend Class _WMPOCXEvents_CurrentPlaylistChangeEvent

    ''' <summary>
    ''' Carries only the change kind, with no playlist reference.
    ''' </summary>
    Public change As WMPLib.WMPPlaylistChangeEventType
    Public Sub New(ByVal change As WMPLib.WMPPlaylistChangeEventType)

        MyBase.New()

        Me.change = change
    End Sub

End Class
Friend Class _WMPOCXEvents_CurrentPlaylistItemAvailableEvent

    ''' <summary>
    ''' Shares its shape with the media-item-available holder.
    ''' </summary>
    Public bstrItemName As String
    Public Sub New(ByVal bstrItemName As String)

        MyBase.New()

        Me.bstrItemName = bstrItemName
    End Sub

End Class
Friend Class _WMPOCXEvents_MediaChangeEvent

    ''' <summary>
    ''' Object reference, so the caller and the holder see the same item.
    ''' </summary>
    Public item As Object
    Public Sub New(ByVal item As Object)

        MyBase.New()

        Me.item = item
    End Sub

End Class
Friend Class _WMPOCXEvents_CurrentMediaItemAvailableEvent

    ''' <summary>
    ''' Same single-string layout as the playlist-item holder.
    ''' </summary>
    Public bstrItemName As String
    Public Sub New(ByVal bstrItemName As String)

        MyBase.New()

        Me.bstrItemName = bstrItemName
    End Sub

End Class
Friend Class _WMPOCXEvents_CurrentItemChangeEvent

    ''' <summary>
    ''' Late-bound media reference, and it may be Nothing.
    ''' </summary>
    Public pdispMedia As Object
    Public Sub New(ByVal pdispMedia As Object)

        MyBase.New()

        Me.pdispMedia = pdispMedia
    End Sub

End Class
Friend Class _WMPOCXEvents_MediaCollectionAttributeStringAddedEvent

    ''' <summary>
    ''' Name and value are stored separately, and an empty value is kept.
    ''' </summary>
    Public bstrAttribName As String
    Public bstrAttribVal As String
    Public Sub New(ByVal bstrAttribName As String, ByVal bstrAttribVal As String)

        MyBase.New()

        Me.bstrAttribName = bstrAttribName
        Me.bstrAttribVal = bstrAttribVal
    End Sub

End Class
Friend Class _WMPOCXEvents_MediaCollectionAttributeStringRemovedEvent

    ''' <summary>
    ''' Identical layout to the added holder.
    ''' </summary>
    Public bstrAttribName As String
    Public bstrAttribVal As String
    Public Sub New(ByVal bstrAttribName As String, ByVal bstrAttribVal As String)

        MyBase.New()

        Me.bstrAttribName = bstrAttribName
        Me.bstrAttribVal = bstrAttribVal
    End Sub

End Class
Friend Class _WMPOCXEvents_MediaCollectionAttributeStringChangedEvent

    ''' <summary>
    ''' Old and new values are not compared, so equal strings are stored as well.
    ''' </summary>
    Public bstrAttribName As String
    Public bstrOldAttribVal As String
    Public bstrNewAttribVal As String
    Public Sub New(ByVal bstrAttribName As String, ByVal bstrOldAttribVal As String, ByVal bstrNewAttribVal As String)

        MyBase.New()

        Me.bstrAttribName = bstrAttribName
        Me.bstrOldAttribVal = bstrOldAttribVal
        Me.bstrNewAttribVal = bstrNewAttribVal
    End Sub

End Class
Friend Class _WMPOCXEvents_PlaylistCollectionPlaylistAddedEvent

    ''' <summary>
    ''' The name is not checked for emptiness.
    ''' </summary>
    Public bstrPlaylistName As String
    Public Sub New(ByVal bstrPlaylistName As String)

        MyBase.New()

        Me.bstrPlaylistName = bstrPlaylistName
    End Sub

End Class
Friend Class _WMPOCXEvents_PlaylistCollectionPlaylistRemovedEvent

    ''' <summary>
    ''' Mirrors the playlist-added holder.
    ''' </summary>
    Public bstrPlaylistName As String
    Public Sub New(ByVal bstrPlaylistName As String)

        MyBase.New()

        Me.bstrPlaylistName = bstrPlaylistName
    End Sub

End Class
Friend Class _WMPOCXEvents_PlaylistCollectionPlaylistSetAsDeletedEvent

    Public bstrPlaylistName As String
    ''' <summary>
    ''' The flag is stored independently of the name.
    ''' </summary>
    Public varfIsDeleted As Boolean
    Public Sub New(ByVal bstrPlaylistName As String, ByVal varfIsDeleted As Boolean)

        MyBase.New()

        Me.bstrPlaylistName = bstrPlaylistName
        Me.varfIsDeleted = varfIsDeleted
    End Sub

End Class
Friend Class _WMPOCXEvents_ModeChangeEvent

    Public modeName As String
    ''' <summary>
    ''' The mode name is free text, and any string including Nothing is accepted.
    ''' </summary>
    Public newValue As Boolean
    Public Sub New(ByVal modeName As String, ByVal newValue As Boolean)

        MyBase.New()

        Me.modeName = modeName
        Me.newValue = newValue
    End Sub

End Class
Friend Class _WMPOCXEvents_MediaErrorEvent

    ''' <summary>
    ''' Late-bound object, and calls on it resolve at run time.
    ''' </summary>
    Public pMediaObject As Object
    Public Sub New(ByVal pMediaObject As Object)

        MyBase.New()

        Me.pMediaObject = pMediaObject
    End Sub

End Class
Friend Class _WMPOCXEvents_OpenPlaylistSwitchEvent

    ''' <summary>
    ''' Late-bound like the other Object fields and stored without a null check.
    ''' </summary>
    Public pItem As Object
    Public Sub New(ByVal pItem As Object)

        MyBase.New()

        Me.pItem = pItem
    End Sub

End Class
End Namespace
