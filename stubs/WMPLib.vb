' Stand-in for the parts of the Windows Media Player interop assembly (WMPLib) that the interop
' files in src/WMPLib and src/AxWMPLib name but do not declare: the event delegates, the core
' event interface, the control's sink helper, the enums and the interfaces that are only named.
' Declarations only; the player itself is stood in for in MediaPlayer.vb.
Option Strict Off
Option Explicit On

Namespace WMPLib

    ''' <summary>
    ''' Each enum here holds only Unknown, which is 0 as WMPLib's unknown member is, but WMPLib also
    ''' names every further state, and those states have no member in this stub.
    ''' </summary>
    Friend Enum WMPPlaylistChangeEventType
        Unknown
    End Enum
    Friend Enum WMPStringCollectionChangeEventType
        Unknown
    End Enum
    Friend Enum WMPRipState
        Unknown
    End Enum
    Friend Enum WMPBurnState
        Unknown
    End Enum
    Friend Enum WMPDeviceStatus
        Unknown
    End Enum
    Friend Enum WMPSyncState
        Unknown
    End Enum
    Friend Enum WMPFolderScanState
        Unknown
    End Enum

    ''' <summary>A loaded media item; MediaPlayer reads its length in seconds.</summary>
    Friend Interface IWMPMedia
        ''' <summary>
        ''' duration is the only member here; WMPLib's IWMPMedia also gives name, sourceURL,
        ''' getItemInfo and more.
        ''' </summary>
        ReadOnly Property duration() As Double
    End Interface
    ''' <summary>The player's play list; MediaPlayer empties it when the URL is cleared.</summary>
    Friend Interface IWMPPlaylist
        ''' <summary>
        ''' clear is the only member here; WMPLib's IWMPPlaylist also has count, name, appendItem
        ''' and more.
        ''' </summary>
        Sub clear()
    End Interface
    ''' <summary>
    ''' These four interfaces are empty here, while the WMPLib interfaces of these names carry
    ''' members, none of which this stub offers.
    ''' </summary>
    Friend Interface IWMPClosedCaption
    End Interface
    Friend Interface IWMPSyncDevice
    End Interface
    Friend Interface IWMPCdromBurn
    End Interface
    Friend Interface IWMPLibrary
    End Interface

    Friend Delegate Sub _WMPCoreEvents_DomainChangeEventHandler(ByVal strDomain As String)
    Friend Delegate Sub _WMPCoreEvents_ScriptCommandEventHandler(ByVal scType As String, ByVal param As String)
    Friend Delegate Sub _WMPCoreEvents_WarningEventHandler(ByVal warningType As Integer, ByVal param As Integer, ByVal description As String)
    Friend Delegate Sub _WMPCoreEvents_CurrentPlaylistItemAvailableEventHandler(ByVal bstrItemName As String)
    Friend Delegate Sub _WMPCoreEvents_CurrentMediaItemAvailableEventHandler(ByVal bstrItemName As String)
    Friend Delegate Sub _WMPCoreEvents_MediaCollectionAttributeStringAddedEventHandler(ByVal attrName As String, ByVal attrVal As String)
    Friend Delegate Sub _WMPCoreEvents_MediaCollectionAttributeStringRemovedEventHandler(ByVal attrName As String, ByVal attrVal As String)
    Friend Delegate Sub _WMPCoreEvents_MediaCollectionAttributeStringChangedEventHandler(ByVal attrName As String, ByVal oldAttrVal As String, ByVal newAttrVal As String)
    Friend Delegate Sub _WMPCoreEvents_PlaylistCollectionPlaylistAddedEventHandler(ByVal playlistName As String)
    Friend Delegate Sub _WMPCoreEvents_PlaylistCollectionPlaylistRemovedEventHandler(ByVal playlistName As String)
    Friend Delegate Sub _WMPCoreEvents_PlaylistCollectionPlaylistSetAsDeletedEventHandler(ByVal playlistName As String, ByVal varfIsDeleted As Boolean)
    Friend Delegate Sub _WMPCoreEvents_ModeChangeEventHandler(ByVal ModeName As String, ByVal NewValue As Boolean)

    ''' <summary>The events _WMPCoreEvents_EventProvider implements, one per _WMPCoreEvents member.</summary>
    Friend Interface _WMPCoreEvents_Event
        Event DomainChange As _WMPCoreEvents_DomainChangeEventHandler
        Event StringCollectionChange As _WMPCoreEvents_StringCollectionChangeEventHandler
        Event MediaCollectionMediaAdded As _WMPCoreEvents_MediaCollectionMediaAddedEventHandler
        Event MediaCollectionMediaRemoved As _WMPCoreEvents_MediaCollectionMediaRemovedEventHandler
        Event OpenStateChange As _WMPCoreEvents_OpenStateChangeEventHandler
        Event PlayStateChange As _WMPCoreEvents_PlayStateChangeEventHandler
        Event AudioLanguageChange As _WMPCoreEvents_AudioLanguageChangeEventHandler
        Event StatusChange As _WMPCoreEvents_StatusChangeEventHandler
        Event ScriptCommand As _WMPCoreEvents_ScriptCommandEventHandler
        Event NewStream As _WMPCoreEvents_NewStreamEventHandler
        Event Disconnect As _WMPCoreEvents_DisconnectEventHandler
        Event Buffering As _WMPCoreEvents_BufferingEventHandler
        Event [Error] As _WMPCoreEvents_ErrorEventHandler
        Event Warning As _WMPCoreEvents_WarningEventHandler
        Event EndOfStream As _WMPCoreEvents_EndOfStreamEventHandler
        Event PositionChange As _WMPCoreEvents_PositionChangeEventHandler
        Event MarkerHit As _WMPCoreEvents_MarkerHitEventHandler
        Event DurationUnitChange As _WMPCoreEvents_DurationUnitChangeEventHandler
        Event CdromMediaChange As _WMPCoreEvents_CdromMediaChangeEventHandler
        Event PlaylistChange As _WMPCoreEvents_PlaylistChangeEventHandler
        Event CurrentPlaylistChange As _WMPCoreEvents_CurrentPlaylistChangeEventHandler
        Event CurrentPlaylistItemAvailable As _WMPCoreEvents_CurrentPlaylistItemAvailableEventHandler
        Event MediaChange As _WMPCoreEvents_MediaChangeEventHandler
        Event CurrentMediaItemAvailable As _WMPCoreEvents_CurrentMediaItemAvailableEventHandler
        Event CurrentItemChange As _WMPCoreEvents_CurrentItemChangeEventHandler
        Event MediaCollectionChange As _WMPCoreEvents_MediaCollectionChangeEventHandler
        Event MediaCollectionAttributeStringAdded As _WMPCoreEvents_MediaCollectionAttributeStringAddedEventHandler
        Event MediaCollectionAttributeStringRemoved As _WMPCoreEvents_MediaCollectionAttributeStringRemovedEventHandler
        Event MediaCollectionAttributeStringChanged As _WMPCoreEvents_MediaCollectionAttributeStringChangedEventHandler
        Event PlaylistCollectionChange As _WMPCoreEvents_PlaylistCollectionChangeEventHandler
        Event PlaylistCollectionPlaylistAdded As _WMPCoreEvents_PlaylistCollectionPlaylistAddedEventHandler
        Event PlaylistCollectionPlaylistRemoved As _WMPCoreEvents_PlaylistCollectionPlaylistRemovedEventHandler
        Event PlaylistCollectionPlaylistSetAsDeleted As _WMPCoreEvents_PlaylistCollectionPlaylistSetAsDeletedEventHandler
        Event ModeChange As _WMPCoreEvents_ModeChangeEventHandler
        Event MediaError As _WMPCoreEvents_MediaErrorEventHandler
        Event OpenPlaylistSwitch As _WMPCoreEvents_OpenPlaylistSwitchEventHandler
    End Interface

    Friend Delegate Sub _WMPOCXEvents_DomainChangeEventHandler(ByVal strDomain As String)
    Friend Delegate Sub _WMPOCXEvents_SwitchedToPlayerApplicationEventHandler()
    Friend Delegate Sub _WMPOCXEvents_SwitchedToControlEventHandler()
    Friend Delegate Sub _WMPOCXEvents_PlayerDockedStateChangeEventHandler()
    Friend Delegate Sub _WMPOCXEvents_PlayerReconnectEventHandler()
    Friend Delegate Sub _WMPOCXEvents_ClickEventHandler(ByVal nButton As Short, ByVal nShiftState As Short, ByVal fX As Integer, ByVal fY As Integer)
    Friend Delegate Sub _WMPOCXEvents_DoubleClickEventHandler(ByVal nButton As Short, ByVal nShiftState As Short, ByVal fX As Integer, ByVal fY As Integer)
    Friend Delegate Sub _WMPOCXEvents_KeyDownEventHandler(ByVal nKeyCode As Short, ByVal nShiftState As Short)
    Friend Delegate Sub _WMPOCXEvents_KeyPressEventHandler(ByVal nKeyAscii As Short)
    Friend Delegate Sub _WMPOCXEvents_KeyUpEventHandler(ByVal nKeyCode As Short, ByVal nShiftState As Short)
    Friend Delegate Sub _WMPOCXEvents_MouseDownEventHandler(ByVal nButton As Short, ByVal nShiftState As Short, ByVal fX As Integer, ByVal fY As Integer)
    Friend Delegate Sub _WMPOCXEvents_MouseMoveEventHandler(ByVal nButton As Short, ByVal nShiftState As Short, ByVal fX As Integer, ByVal fY As Integer)
    Friend Delegate Sub _WMPOCXEvents_MouseUpEventHandler(ByVal nButton As Short, ByVal nShiftState As Short, ByVal fX As Integer, ByVal fY As Integer)
    Friend Delegate Sub _WMPOCXEvents_DeviceConnectEventHandler(ByVal pDevice As WMPLib.IWMPSyncDevice)
    Friend Delegate Sub _WMPOCXEvents_DeviceDisconnectEventHandler(ByVal pDevice As WMPLib.IWMPSyncDevice)
    Friend Delegate Sub _WMPOCXEvents_DeviceStatusChangeEventHandler(ByVal pDevice As WMPLib.IWMPSyncDevice, ByVal newStatus As WMPLib.WMPDeviceStatus)
    Friend Delegate Sub _WMPOCXEvents_DeviceSyncStateChangeEventHandler(ByVal pDevice As WMPLib.IWMPSyncDevice, ByVal newState As WMPLib.WMPSyncState)
    Friend Delegate Sub _WMPOCXEvents_DeviceSyncErrorEventHandler(ByVal pDevice As WMPLib.IWMPSyncDevice, ByVal pMedia As Object)
    Friend Delegate Sub _WMPOCXEvents_CreatePartnershipCompleteEventHandler(ByVal pDevice As WMPLib.IWMPSyncDevice, ByVal hrResult As Integer)
    Friend Delegate Sub _WMPOCXEvents_DeviceEstimationEventHandler(ByVal pDevice As WMPLib.IWMPSyncDevice, ByVal hrResult As Integer, ByVal qwEstimatedUsedSpace As Long, ByVal qwEstimatedSpace As Long)
    Friend Delegate Sub _WMPOCXEvents_CdromRipStateChangeEventHandler(ByVal pCdromRip As WMPLib.IWMPCdromRip, ByVal wmprs As WMPLib.WMPRipState)
    Friend Delegate Sub _WMPOCXEvents_CdromRipMediaErrorEventHandler(ByVal pCdromRip As WMPLib.IWMPCdromRip, ByVal pMedia As Object)
    Friend Delegate Sub _WMPOCXEvents_CdromBurnStateChangeEventHandler(ByVal pCdromBurn As WMPLib.IWMPCdromBurn, ByVal wmpbs As WMPLib.WMPBurnState)
    Friend Delegate Sub _WMPOCXEvents_CdromBurnMediaErrorEventHandler(ByVal pCdromBurn As WMPLib.IWMPCdromBurn, ByVal pMedia As Object)
    Friend Delegate Sub _WMPOCXEvents_CdromBurnErrorEventHandler(ByVal pCdromBurn As WMPLib.IWMPCdromBurn, ByVal hrError As Integer)
    Friend Delegate Sub _WMPOCXEvents_LibraryConnectEventHandler(ByVal pLibrary As WMPLib.IWMPLibrary)
    Friend Delegate Sub _WMPOCXEvents_LibraryDisconnectEventHandler(ByVal pLibrary As WMPLib.IWMPLibrary)
    Friend Delegate Sub _WMPOCXEvents_FolderScanStateChangeEventHandler(ByVal wmpfss As WMPLib.WMPFolderScanState)
    Friend Delegate Sub _WMPOCXEvents_StringCollectionChangeEventHandler(ByVal pdispStringCollection As Object, ByVal change As WMPLib.WMPStringCollectionChangeEventType, ByVal lCollectionIndex As Integer)
    Friend Delegate Sub _WMPOCXEvents_MediaCollectionMediaAddedEventHandler(ByVal pdispMedia As Object)
    Friend Delegate Sub _WMPOCXEvents_MediaCollectionMediaRemovedEventHandler(ByVal pdispMedia As Object)
    Friend Delegate Sub _WMPOCXEvents_OpenStateChangeEventHandler(ByVal newState As Integer)
    Friend Delegate Sub _WMPOCXEvents_PlayStateChangeEventHandler(ByVal newState As Integer)
    Friend Delegate Sub _WMPOCXEvents_AudioLanguageChangeEventHandler(ByVal langID As Integer)
    Friend Delegate Sub _WMPOCXEvents_StatusChangeEventHandler()
    Friend Delegate Sub _WMPOCXEvents_ScriptCommandEventHandler(ByVal scType As String, ByVal param As String)
    Friend Delegate Sub _WMPOCXEvents_NewStreamEventHandler()
    Friend Delegate Sub _WMPOCXEvents_DisconnectEventHandler(ByVal result As Integer)
    Friend Delegate Sub _WMPOCXEvents_BufferingEventHandler(ByVal start As Boolean)
    Friend Delegate Sub _WMPOCXEvents_ErrorEventHandler()
    Friend Delegate Sub _WMPOCXEvents_WarningEventHandler(ByVal warningType As Integer, ByVal param As Integer, ByVal description As String)
    Friend Delegate Sub _WMPOCXEvents_EndOfStreamEventHandler(ByVal result As Integer)
    Friend Delegate Sub _WMPOCXEvents_PositionChangeEventHandler(ByVal oldPosition As Double, ByVal newPosition As Double)
    Friend Delegate Sub _WMPOCXEvents_MarkerHitEventHandler(ByVal markerNum As Integer)
    Friend Delegate Sub _WMPOCXEvents_DurationUnitChangeEventHandler(ByVal newDurationUnit As Integer)
    Friend Delegate Sub _WMPOCXEvents_CdromMediaChangeEventHandler(ByVal cdromNum As Integer)
    Friend Delegate Sub _WMPOCXEvents_PlaylistChangeEventHandler(ByVal playlist As Object, ByVal change As WMPLib.WMPPlaylistChangeEventType)
    Friend Delegate Sub _WMPOCXEvents_CurrentPlaylistChangeEventHandler(ByVal change As WMPLib.WMPPlaylistChangeEventType)
    Friend Delegate Sub _WMPOCXEvents_CurrentPlaylistItemAvailableEventHandler(ByVal bstrItemName As String)
    Friend Delegate Sub _WMPOCXEvents_MediaChangeEventHandler(ByVal item As Object)
    Friend Delegate Sub _WMPOCXEvents_CurrentMediaItemAvailableEventHandler(ByVal bstrItemName As String)
    Friend Delegate Sub _WMPOCXEvents_CurrentItemChangeEventHandler(ByVal pdispMedia As Object)
    Friend Delegate Sub _WMPOCXEvents_MediaCollectionChangeEventHandler()
    Friend Delegate Sub _WMPOCXEvents_MediaCollectionAttributeStringAddedEventHandler(ByVal bstrAttribName As String, ByVal bstrAttribVal As String)
    Friend Delegate Sub _WMPOCXEvents_MediaCollectionAttributeStringRemovedEventHandler(ByVal bstrAttribName As String, ByVal bstrAttribVal As String)
    Friend Delegate Sub _WMPOCXEvents_MediaCollectionAttributeStringChangedEventHandler(ByVal bstrAttribName As String, ByVal bstrOldAttribVal As String, ByVal bstrNewAttribVal As String)
    Friend Delegate Sub _WMPOCXEvents_PlaylistCollectionChangeEventHandler()
    Friend Delegate Sub _WMPOCXEvents_PlaylistCollectionPlaylistAddedEventHandler(ByVal bstrPlaylistName As String)
    Friend Delegate Sub _WMPOCXEvents_PlaylistCollectionPlaylistRemovedEventHandler(ByVal bstrPlaylistName As String)
    Friend Delegate Sub _WMPOCXEvents_PlaylistCollectionPlaylistSetAsDeletedEventHandler(ByVal bstrPlaylistName As String, ByVal varfIsDeleted As Boolean)
    Friend Delegate Sub _WMPOCXEvents_ModeChangeEventHandler(ByVal modeName As String, ByVal newValue As Boolean)
    Friend Delegate Sub _WMPOCXEvents_MediaErrorEventHandler(ByVal pMediaObject As Object)
    Friend Delegate Sub _WMPOCXEvents_OpenPlaylistSwitchEventHandler(ByVal pItem As Object)

    ''' <summary>One delegate field per player control event, as _WMPOCXEvents_EventProvider sets and reads them.</summary>
    Friend NotInheritable Class _WMPOCXEvents_SinkHelper
        ''' <summary>
        ''' Only fields here: in the interop assembly the sink helper also implements the
        ''' _WMPOCXEvents interface, whose methods call these delegates when the control fires an
        ''' event, so in this stub nothing ever invokes them.
        ''' </summary>
        Public m_dwCookie As Integer
        Public m_DomainChangeDelegate As _WMPOCXEvents_DomainChangeEventHandler
        Public m_SwitchedToPlayerApplicationDelegate As _WMPOCXEvents_SwitchedToPlayerApplicationEventHandler
        Public m_SwitchedToControlDelegate As _WMPOCXEvents_SwitchedToControlEventHandler
        Public m_PlayerDockedStateChangeDelegate As _WMPOCXEvents_PlayerDockedStateChangeEventHandler
        Public m_PlayerReconnectDelegate As _WMPOCXEvents_PlayerReconnectEventHandler
        Public m_ClickDelegate As _WMPOCXEvents_ClickEventHandler
        Public m_DoubleClickDelegate As _WMPOCXEvents_DoubleClickEventHandler
        Public m_KeyDownDelegate As _WMPOCXEvents_KeyDownEventHandler
        Public m_KeyPressDelegate As _WMPOCXEvents_KeyPressEventHandler
        Public m_KeyUpDelegate As _WMPOCXEvents_KeyUpEventHandler
        Public m_MouseDownDelegate As _WMPOCXEvents_MouseDownEventHandler
        Public m_MouseMoveDelegate As _WMPOCXEvents_MouseMoveEventHandler
        Public m_MouseUpDelegate As _WMPOCXEvents_MouseUpEventHandler
        Public m_DeviceConnectDelegate As _WMPOCXEvents_DeviceConnectEventHandler
        Public m_DeviceDisconnectDelegate As _WMPOCXEvents_DeviceDisconnectEventHandler
        Public m_DeviceStatusChangeDelegate As _WMPOCXEvents_DeviceStatusChangeEventHandler
        Public m_DeviceSyncStateChangeDelegate As _WMPOCXEvents_DeviceSyncStateChangeEventHandler
        Public m_DeviceSyncErrorDelegate As _WMPOCXEvents_DeviceSyncErrorEventHandler
        Public m_CreatePartnershipCompleteDelegate As _WMPOCXEvents_CreatePartnershipCompleteEventHandler
        Public m_DeviceEstimationDelegate As _WMPOCXEvents_DeviceEstimationEventHandler
        Public m_CdromRipStateChangeDelegate As _WMPOCXEvents_CdromRipStateChangeEventHandler
        Public m_CdromRipMediaErrorDelegate As _WMPOCXEvents_CdromRipMediaErrorEventHandler
        Public m_CdromBurnStateChangeDelegate As _WMPOCXEvents_CdromBurnStateChangeEventHandler
        Public m_CdromBurnMediaErrorDelegate As _WMPOCXEvents_CdromBurnMediaErrorEventHandler
        Public m_CdromBurnErrorDelegate As _WMPOCXEvents_CdromBurnErrorEventHandler
        Public m_LibraryConnectDelegate As _WMPOCXEvents_LibraryConnectEventHandler
        Public m_LibraryDisconnectDelegate As _WMPOCXEvents_LibraryDisconnectEventHandler
        Public m_FolderScanStateChangeDelegate As _WMPOCXEvents_FolderScanStateChangeEventHandler
        Public m_StringCollectionChangeDelegate As _WMPOCXEvents_StringCollectionChangeEventHandler
        Public m_MediaCollectionMediaAddedDelegate As _WMPOCXEvents_MediaCollectionMediaAddedEventHandler
        Public m_MediaCollectionMediaRemovedDelegate As _WMPOCXEvents_MediaCollectionMediaRemovedEventHandler
        Public m_OpenStateChangeDelegate As _WMPOCXEvents_OpenStateChangeEventHandler
        Public m_PlayStateChangeDelegate As _WMPOCXEvents_PlayStateChangeEventHandler
        Public m_AudioLanguageChangeDelegate As _WMPOCXEvents_AudioLanguageChangeEventHandler
        Public m_StatusChangeDelegate As _WMPOCXEvents_StatusChangeEventHandler
        Public m_ScriptCommandDelegate As _WMPOCXEvents_ScriptCommandEventHandler
        Public m_NewStreamDelegate As _WMPOCXEvents_NewStreamEventHandler
        Public m_DisconnectDelegate As _WMPOCXEvents_DisconnectEventHandler
        Public m_BufferingDelegate As _WMPOCXEvents_BufferingEventHandler
        Public m_ErrorDelegate As _WMPOCXEvents_ErrorEventHandler
        Public m_WarningDelegate As _WMPOCXEvents_WarningEventHandler
        Public m_EndOfStreamDelegate As _WMPOCXEvents_EndOfStreamEventHandler
        Public m_PositionChangeDelegate As _WMPOCXEvents_PositionChangeEventHandler
        Public m_MarkerHitDelegate As _WMPOCXEvents_MarkerHitEventHandler
        Public m_DurationUnitChangeDelegate As _WMPOCXEvents_DurationUnitChangeEventHandler
        Public m_CdromMediaChangeDelegate As _WMPOCXEvents_CdromMediaChangeEventHandler
        Public m_PlaylistChangeDelegate As _WMPOCXEvents_PlaylistChangeEventHandler
        Public m_CurrentPlaylistChangeDelegate As _WMPOCXEvents_CurrentPlaylistChangeEventHandler
        Public m_CurrentPlaylistItemAvailableDelegate As _WMPOCXEvents_CurrentPlaylistItemAvailableEventHandler
        Public m_MediaChangeDelegate As _WMPOCXEvents_MediaChangeEventHandler
        Public m_CurrentMediaItemAvailableDelegate As _WMPOCXEvents_CurrentMediaItemAvailableEventHandler
        Public m_CurrentItemChangeDelegate As _WMPOCXEvents_CurrentItemChangeEventHandler
        Public m_MediaCollectionChangeDelegate As _WMPOCXEvents_MediaCollectionChangeEventHandler
        Public m_MediaCollectionAttributeStringAddedDelegate As _WMPOCXEvents_MediaCollectionAttributeStringAddedEventHandler
        Public m_MediaCollectionAttributeStringRemovedDelegate As _WMPOCXEvents_MediaCollectionAttributeStringRemovedEventHandler
        Public m_MediaCollectionAttributeStringChangedDelegate As _WMPOCXEvents_MediaCollectionAttributeStringChangedEventHandler
        Public m_PlaylistCollectionChangeDelegate As _WMPOCXEvents_PlaylistCollectionChangeEventHandler
        Public m_PlaylistCollectionPlaylistAddedDelegate As _WMPOCXEvents_PlaylistCollectionPlaylistAddedEventHandler
        Public m_PlaylistCollectionPlaylistRemovedDelegate As _WMPOCXEvents_PlaylistCollectionPlaylistRemovedEventHandler
        Public m_PlaylistCollectionPlaylistSetAsDeletedDelegate As _WMPOCXEvents_PlaylistCollectionPlaylistSetAsDeletedEventHandler
        Public m_ModeChangeDelegate As _WMPOCXEvents_ModeChangeEventHandler
        Public m_MediaErrorDelegate As _WMPOCXEvents_MediaErrorEventHandler
        Public m_OpenPlaylistSwitchDelegate As _WMPOCXEvents_OpenPlaylistSwitchEventHandler
    End Class

End Namespace
