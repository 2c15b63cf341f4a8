Option Strict Off
Option Explicit On

Namespace WMPLib

    <System.Runtime.InteropServices.ComImportAttribute(),  _
     System.Runtime.InteropServices.GuidAttribute("D84CCA96-CCE2-11D2-9ECC-0000F8085981"),  _
     System.Runtime.InteropServices.TypeLibTypeAttribute(CShort(4112)),  _
     System.Runtime.InteropServices.InterfaceTypeAttribute(CShort(2))>  _
    Friend Interface _WMPCoreEvents

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5001)>  _
        Sub OpenStateChange(<System.Runtime.InteropServices.InAttribute()> ByVal NewState As Integer)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5101)>  _
        Sub PlayStateChange(<System.Runtime.InteropServices.InAttribute()> ByVal NewState As Integer)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5102)>  _
        Sub AudioLanguageChange(<System.Runtime.InteropServices.InAttribute()> ByVal LangID As Integer)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5002)>  _
        Sub StatusChange()

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5301)>  _
        Sub ScriptCommand(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal scType As String, <System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal Param As String)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5403)>  _
        Sub NewStream()

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5401)>  _
        Sub Disconnect(<System.Runtime.InteropServices.InAttribute()> ByVal Result As Integer)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5402)>  _
        Sub Buffering(<System.Runtime.InteropServices.InAttribute()> ByVal Start As Boolean)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5501)>  _
        Sub [Error]()

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5601)>  _
        Sub Warning(<System.Runtime.InteropServices.InAttribute()> ByVal WarningType As Integer, <System.Runtime.InteropServices.InAttribute()> ByVal Param As Integer, <System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal Description As String)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5201)>  _
        Sub EndOfStream(<System.Runtime.InteropServices.InAttribute()> ByVal Result As Integer)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5202)>  _
        Sub PositionChange(<System.Runtime.InteropServices.InAttribute()> ByVal oldPosition As Double, <System.Runtime.InteropServices.InAttribute()> ByVal newPosition As Double)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5203)>  _
        Sub MarkerHit(<System.Runtime.InteropServices.InAttribute()> ByVal MarkerNum As Integer)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5204)>  _
        Sub DurationUnitChange(<System.Runtime.InteropServices.InAttribute()> ByVal NewDurationUnit As Integer)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5701)>  _
        Sub CdromMediaChange(<System.Runtime.InteropServices.InAttribute()> ByVal CdromNum As Integer)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5801)>  _
        Sub PlaylistChange(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)> ByVal Playlist As Object, <System.Runtime.InteropServices.InAttribute()> ByVal change As WMPLib.WMPPlaylistChangeEventType)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5804)>  _
        Sub CurrentPlaylistChange(<System.Runtime.InteropServices.InAttribute()> ByVal change As WMPLib.WMPPlaylistChangeEventType)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5805)>  _
        Sub CurrentPlaylistItemAvailable(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrItemName As String)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5802)>  _
        Sub MediaChange(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)> ByVal Item As Object)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5803)>  _
        Sub CurrentMediaItemAvailable(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrItemName As String)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5806)>  _
        Sub CurrentItemChange(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)> ByVal pdispMedia As Object)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5807)>  _
        Sub MediaCollectionChange()

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5808)>  _
        Sub MediaCollectionAttributeStringAdded(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrAttribName As String, <System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrAttribVal As String)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5809)>  _
        Sub MediaCollectionAttributeStringRemoved(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrAttribName As String, <System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrAttribVal As String)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5820)>  _
        Sub MediaCollectionAttributeStringChanged(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrAttribName As String, <System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrOldAttribVal As String, <System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrNewAttribVal As String)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5810)>  _
        Sub PlaylistCollectionChange()

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5811)>  _
        Sub PlaylistCollectionPlaylistAdded(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrPlaylistName As String)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5812)>  _
        Sub PlaylistCollectionPlaylistRemoved(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrPlaylistName As String)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5818)>  _
        Sub PlaylistCollectionPlaylistSetAsDeleted(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrPlaylistName As String, <System.Runtime.InteropServices.InAttribute()> ByVal varfIsDeleted As Boolean)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5819)>  _
        Sub ModeChange(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal ModeName As String, <System.Runtime.InteropServices.InAttribute()> ByVal NewValue As Boolean)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5821)>  _
        Sub MediaError(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)> ByVal pMediaObject As Object)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5823)>  _
        Sub OpenPlaylistSwitch(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)> ByVal pItem As Object)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5822)>  _
        Sub DomainChange(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal strDomain As String)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5824)>  _
        Sub StringCollectionChange(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)> ByVal pdispStringCollection As Object, <System.Runtime.InteropServices.InAttribute()> ByVal change As WMPLib.WMPStringCollectionChangeEventType, <System.Runtime.InteropServices.InAttribute()> ByVal lCollectionIndex As Integer)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5825)>  _
        Sub MediaCollectionMediaAdded(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)> ByVal pdispMedia As Object)

        <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall),  _
         System.Runtime.InteropServices.DispIdAttribute(5826)>  _
        Sub MediaCollectionMediaRemoved(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)> ByVal pdispMedia As Object)
    End Interface

    '''<summary>
    '''_WMPCoreEvents_AudioLanguageChangeEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_AudioLanguageChangeEventHandler(<System.Runtime.InteropServices.InAttribute()> ByVal LangID As Integer)

    '''<summary>
    '''_WMPCoreEvents_BufferingEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_BufferingEventHandler(<System.Runtime.InteropServices.InAttribute()> ByVal Start As Boolean)

    '''<summary>
    '''_WMPCoreEvents_CdromMediaChangeEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_CdromMediaChangeEventHandler(<System.Runtime.InteropServices.InAttribute()> ByVal CdromNum As Integer)

    '''<summary>
    '''_WMPCoreEvents_CurrentItemChangeEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_CurrentItemChangeEventHandler(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)> ByVal pdispMedia As Object)

    '''<summary>
    '''_WMPCoreEvents_CurrentPlaylistChangeEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_CurrentPlaylistChangeEventHandler(<System.Runtime.InteropServices.InAttribute()> ByVal change As WMPLib.WMPPlaylistChangeEventType)

    '''<summary>
    '''_WMPCoreEvents_DisconnectEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_DisconnectEventHandler(<System.Runtime.InteropServices.InAttribute()> ByVal Result As Integer)

    '''<summary>
    '''_WMPCoreEvents_DurationUnitChangeEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_DurationUnitChangeEventHandler(<System.Runtime.InteropServices.InAttribute()> ByVal NewDurationUnit As Integer)

    '''<summary>
    '''_WMPCoreEvents_EndOfStreamEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_EndOfStreamEventHandler(<System.Runtime.InteropServices.InAttribute()> ByVal Result As Integer)

    '''<summary>
    '''_WMPCoreEvents_ErrorEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_ErrorEventHandler()

    '''<summary>
    '''_WMPCoreEvents_MarkerHitEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_MarkerHitEventHandler(<System.Runtime.InteropServices.InAttribute()> ByVal MarkerNum As Integer)

    '''<summary>
    '''_WMPCoreEvents_MediaChangeEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_MediaChangeEventHandler(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)> ByVal Item As Object)

    '''<summary>
    '''_WMPCoreEvents_MediaCollectionChangeEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_MediaCollectionChangeEventHandler()

    '''<summary>
    '''_WMPCoreEvents_MediaCollectionMediaAddedEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_MediaCollectionMediaAddedEventHandler(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)> ByVal pdispMedia As Object)

    '''<summary>
    '''_WMPCoreEvents_MediaCollectionMediaRemovedEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_MediaCollectionMediaRemovedEventHandler(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)> ByVal pdispMedia As Object)

    '''<summary>
    '''_WMPCoreEvents_MediaErrorEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_MediaErrorEventHandler(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)> ByVal pMediaObject As Object)

    '''<summary>
    '''_WMPCoreEvents_NewStreamEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_NewStreamEventHandler()

    '''<summary>
    '''_WMPCoreEvents_OpenPlaylistSwitchEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_OpenPlaylistSwitchEventHandler(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)> ByVal pItem As Object)

    '''<summary>
    '''_WMPCoreEvents_OpenStateChangeEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_OpenStateChangeEventHandler(<System.Runtime.InteropServices.InAttribute()> ByVal NewState As Integer)

    '''<summary>
    '''_WMPCoreEvents_PlayStateChangeEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_PlayStateChangeEventHandler(<System.Runtime.InteropServices.InAttribute()> ByVal NewState As Integer)

    '''<summary>
    '''_WMPCoreEvents_PlaylistChangeEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_PlaylistChangeEventHandler(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)> ByVal Playlist As Object, <System.Runtime.InteropServices.InAttribute()> ByVal change As WMPLib.WMPPlaylistChangeEventType)

    '''<summary>
    '''_WMPCoreEvents_PlaylistCollectionChangeEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_PlaylistCollectionChangeEventHandler()

    '''<summary>
    '''_WMPCoreEvents_PositionChangeEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_PositionChangeEventHandler(<System.Runtime.InteropServices.InAttribute()> ByVal oldPosition As Double, <System.Runtime.InteropServices.InAttribute()> ByVal newPosition As Double)

    '''<summary>
    '''_WMPCoreEvents_StatusChangeEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_StatusChangeEventHandler()

    '''<summary>
    '''_WMPCoreEvents_StringCollectionChangeEventHandler
    '''</summary>
    <System.Runtime.InteropServices.ComVisible(false)>  _
    Friend Delegate Sub _WMPCoreEvents_StringCollectionChangeEventHandler(<System.Runtime.InteropServices.InAttribute(),  _
         System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)> ByVal pdispStringCollection As Object, <System.Runtime.InteropServices.InAttribute()> ByVal change As WMPLib.WMPStringCollectionChangeEventType, <System.Runtime.InteropServices.InAttribute()> ByVal lCollectionIndex As Integer)

End Namespace
