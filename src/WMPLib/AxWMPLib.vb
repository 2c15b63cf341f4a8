' Two COM event sinks take callbacks from the player's event interfaces and pass each one on to a
' managed delegate kept in a matching public field. The first sink serves a custom slider with
' three events that carry no arguments. The second serves the core player with thirty-six events
' whose arguments are strings, integers, doubles, booleans, enums and objects. Each callback first
' checks its own delegate for Nothing, so an event with no handler assigned is dropped without
' error. Each sink also holds an integer, m_dwCookie, which its constructor sets to zero and which
' no code here reads or changes.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices

Namespace WMPLib

''' <summary>
''' ClassInterfaceType.None stops the runtime from generating a class interface, so COM callers
''' reach this object only through the event interface it implements. FHidden marks the type as
''' hidden in the type library.
''' </summary>
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)> _
<System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)> _
Friend NotInheritable Class IWMPCustomSliderCtrlEvents_SinkHelper
    Implements IWMPCustomSliderCtrlEvents
    ''' <summary>
    ''' Each delegate field pairs with one callback below. The fields are Public on a Friend class,
    ''' so any code in the assembly can set or clear them directly. Assigning a field replaces the
    ''' delegate that was there before.
    ''' </summary>
    Public m_ondragbeginDelegate As IWMPCustomSliderCtrlEvents_ondragbeginEventHandler
    Public m_ondragendDelegate As IWMPCustomSliderCtrlEvents_ondragendEventHandler
    Public m_onpositionchangeDelegate As IWMPCustomSliderCtrlEvents_onpositionchangeEventHandler
    ''' <summary>
    ''' Integer slot kept next to the delegates. The constructor sets it to 0, and nothing in this
    ''' class touches it after that.
    ''' </summary>
    Public m_dwCookie As Integer
    ''' <summary>
    ''' If no handler is assigned, the call returns at once, so an unsubscribed event raises no
    ''' exception and does no work.
    ''' </summary>
    Public Sub ondragbegin() Implements IWMPCustomSliderCtrlEvents.ondragbegin
        If Not m_ondragbeginDelegate Is Nothing Then m_ondragbeginDelegate()
    End Sub 'IWMPCustomSliderCtrlEvents.ondragbegin
    ''' <summary>
    ''' Uses the same relay pattern as ondragbegin, with the drag-end delegate. No arguments cross
    ''' over, so the handler learns only that the event fired.
    ''' </summary>
    Public Sub ondragend() Implements IWMPCustomSliderCtrlEvents.ondragend
        If Not m_ondragendDelegate Is Nothing Then m_ondragendDelegate()
    End Sub 'IWMPCustomSliderCtrlEvents.ondragend
    ''' <summary>
    ''' Passes on the position-change notification without any value. This call gives the handler no
    ''' position number at all.
    ''' </summary>
    Public Sub onpositionchange() Implements IWMPCustomSliderCtrlEvents.onpositionchange
        If Not m_onpositionchangeDelegate Is Nothing Then m_onpositionchangeDelegate()
    End Sub 'IWMPCustomSliderCtrlEvents.onpositionchange
    ''' <summary>
    ''' Friend keeps construction inside the assembly. The explicit assignments repeat the .NET
    ''' defaults of 0 and Nothing, so a new sink forwards nothing until its delegates are assigned.
    ''' </summary>
    Friend Sub New()
        m_dwCookie = 0
        m_ondragbeginDelegate = Nothing
        m_ondragendDelegate = Nothing
        m_onpositionchangeDelegate = Nothing
    End Sub
End Class 'IWMPCustomSliderCtrlEvents_SinkHelper
''' <summary>
''' Uses the same attribute pair as the slider sink, listed in the other order. The order of
''' attributes has no effect on behavior.
''' </summary>
<System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)> _
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)> _
Friend NotInheritable Class _WMPCoreEvents_SinkHelper
    Implements _WMPCoreEvents
    ''' <summary>
    ''' There is one delegate field per _WMPCoreEvents member, in the same order as the callbacks
    ''' below. Each field's delegate type fixes the parameter list its handler must accept.
    ''' </summary>
    Public m_DomainChangeDelegate As _WMPCoreEvents_DomainChangeEventHandler
    Public m_StringCollectionChangeDelegate As _WMPCoreEvents_StringCollectionChangeEventHandler
    Public m_MediaCollectionMediaAddedDelegate As _WMPCoreEvents_MediaCollectionMediaAddedEventHandler
    Public m_MediaCollectionMediaRemovedDelegate As _WMPCoreEvents_MediaCollectionMediaRemovedEventHandler
    Public m_OpenStateChangeDelegate As _WMPCoreEvents_OpenStateChangeEventHandler
    Public m_PlayStateChangeDelegate As _WMPCoreEvents_PlayStateChangeEventHandler
    Public m_AudioLanguageChangeDelegate As _WMPCoreEvents_AudioLanguageChangeEventHandler
    Public m_StatusChangeDelegate As _WMPCoreEvents_StatusChangeEventHandler
    Public m_ScriptCommandDelegate As _WMPCoreEvents_ScriptCommandEventHandler
    Public m_NewStreamDelegate As _WMPCoreEvents_NewStreamEventHandler
    Public m_DisconnectDelegate As _WMPCoreEvents_DisconnectEventHandler
    Public m_BufferingDelegate As _WMPCoreEvents_BufferingEventHandler
    Public m_ErrorDelegate As _WMPCoreEvents_ErrorEventHandler
    Public m_WarningDelegate As _WMPCoreEvents_WarningEventHandler
    Public m_EndOfStreamDelegate As _WMPCoreEvents_EndOfStreamEventHandler
    Public m_PositionChangeDelegate As _WMPCoreEvents_PositionChangeEventHandler
    Public m_MarkerHitDelegate As _WMPCoreEvents_MarkerHitEventHandler
    Public m_DurationUnitChangeDelegate As _WMPCoreEvents_DurationUnitChangeEventHandler
    Public m_CdromMediaChangeDelegate As _WMPCoreEvents_CdromMediaChangeEventHandler
    Public m_PlaylistChangeDelegate As _WMPCoreEvents_PlaylistChangeEventHandler
    Public m_CurrentPlaylistChangeDelegate As _WMPCoreEvents_CurrentPlaylistChangeEventHandler
    Public m_CurrentPlaylistItemAvailableDelegate As _WMPCoreEvents_CurrentPlaylistItemAvailableEventHandler
    Public m_MediaChangeDelegate As _WMPCoreEvents_MediaChangeEventHandler
    Public m_CurrentMediaItemAvailableDelegate As _WMPCoreEvents_CurrentMediaItemAvailableEventHandler
    Public m_CurrentItemChangeDelegate As _WMPCoreEvents_CurrentItemChangeEventHandler
    Public m_MediaCollectionChangeDelegate As _WMPCoreEvents_MediaCollectionChangeEventHandler
    Public m_MediaCollectionAttributeStringAddedDelegate As _WMPCoreEvents_MediaCollectionAttributeStringAddedEventHandler
    Public m_MediaCollectionAttributeStringRemovedDelegate As _WMPCoreEvents_MediaCollectionAttributeStringRemovedEventHandler
    Public m_MediaCollectionAttributeStringChangedDelegate As _WMPCoreEvents_MediaCollectionAttributeStringChangedEventHandler
    Public m_PlaylistCollectionChangeDelegate As _WMPCoreEvents_PlaylistCollectionChangeEventHandler
    Public m_PlaylistCollectionPlaylistAddedDelegate As _WMPCoreEvents_PlaylistCollectionPlaylistAddedEventHandler
    Public m_PlaylistCollectionPlaylistRemovedDelegate As _WMPCoreEvents_PlaylistCollectionPlaylistRemovedEventHandler
    Public m_PlaylistCollectionPlaylistSetAsDeletedDelegate As _WMPCoreEvents_PlaylistCollectionPlaylistSetAsDeletedEventHandler
    Public m_ModeChangeDelegate As _WMPCoreEvents_ModeChangeEventHandler
    Public m_MediaErrorDelegate As _WMPCoreEvents_MediaErrorEventHandler
    Public m_OpenPlaylistSwitchDelegate As _WMPCoreEvents_OpenPlaylistSwitchEventHandler
    ''' <summary>
    ''' Works like the slider sink's cookie slot: set to 0 on construction and untouched by this
    ''' class after that.
    ''' </summary>
    Public m_dwCookie As Integer
    ''' <summary>
    ''' Passes the string on unchanged. Every callback in this class has this shape: test the
    ''' matching field for Nothing, then invoke it with the same arguments in the same order.
    ''' Reordering the arguments here would hand each handler the wrong values without any error.
    ''' </summary>
    Public Sub DomainChange(ByVal param0 As String) Implements _WMPCoreEvents.DomainChange
        If Not m_DomainChangeDelegate Is Nothing Then m_DomainChangeDelegate(param0)
    End Sub '_WMPCoreEvents.DomainChange
    ''' <summary>
    ''' Three arguments pass through: an object, a WMPStringCollectionChangeEventType value and an
    ''' integer. The object arrives typed as Object, so the handler must cast or late-bind it to use
    ''' its members.
    ''' </summary>
    Public Sub StringCollectionChange(ByVal param0 As Object, ByVal param1 As WMPStringCollectionChangeEventType, ByVal param2 As Integer) Implements _WMPCoreEvents.StringCollectionChange
        If Not m_StringCollectionChangeDelegate Is Nothing Then m_StringCollectionChangeDelegate(param0, param1, param2)
    End Sub '_WMPCoreEvents.StringCollectionChange
    Public Sub MediaCollectionMediaAdded(ByVal param0 As Object) Implements _WMPCoreEvents.MediaCollectionMediaAdded
        If Not m_MediaCollectionMediaAddedDelegate Is Nothing Then m_MediaCollectionMediaAddedDelegate(param0)
    End Sub '_WMPCoreEvents.MediaCollectionMediaAdded
    Public Sub MediaCollectionMediaRemoved(ByVal param0 As Object) Implements _WMPCoreEvents.MediaCollectionMediaRemoved
        If Not m_MediaCollectionMediaRemovedDelegate Is Nothing Then m_MediaCollectionMediaRemovedDelegate(param0)
    End Sub '_WMPCoreEvents.MediaCollectionMediaRemoved
    ''' <summary>
    ''' The open state arrives as a plain Integer rather than an enum. The sink does no checking or
    ''' mapping, so handlers see exactly the number the player sent.
    ''' </summary>
    Public Sub OpenStateChange(ByVal param0 As Integer) Implements _WMPCoreEvents.OpenStateChange
        If Not m_OpenStateChangeDelegate Is Nothing Then m_OpenStateChangeDelegate(param0)
    End Sub '_WMPCoreEvents.OpenStateChange
    ''' <summary>
    ''' Like OpenStateChange, the play state is an Integer and is passed on untouched.
    ''' </summary>
    Public Sub PlayStateChange(ByVal param0 As Integer) Implements _WMPCoreEvents.PlayStateChange
        If Not m_PlayStateChangeDelegate Is Nothing Then m_PlayStateChangeDelegate(param0)
    End Sub '_WMPCoreEvents.PlayStateChange
    Public Sub AudioLanguageChange(ByVal param0 As Integer) Implements _WMPCoreEvents.AudioLanguageChange
        If Not m_AudioLanguageChangeDelegate Is Nothing Then m_AudioLanguageChangeDelegate(param0)
    End Sub '_WMPCoreEvents.AudioLanguageChange
    ''' <summary>
    ''' Takes no arguments, so the handler gets only the fact that the status changed.
    ''' </summary>
    Public Sub StatusChange() Implements _WMPCoreEvents.StatusChange
        If Not m_StatusChangeDelegate Is Nothing Then m_StatusChangeDelegate()
    End Sub '_WMPCoreEvents.StatusChange
    ''' <summary>
    ''' Both strings are passed on in the order received, without parsing or checks. Empty strings
    ''' reach the handler just as they came.
    ''' </summary>
    Public Sub ScriptCommand(ByVal param0 As String, ByVal param1 As String) Implements _WMPCoreEvents.ScriptCommand
        If Not m_ScriptCommandDelegate Is Nothing Then m_ScriptCommandDelegate(param0, param1)
    End Sub '_WMPCoreEvents.ScriptCommand
    Public Sub NewStream() Implements _WMPCoreEvents.NewStream
        If Not m_NewStreamDelegate Is Nothing Then m_NewStreamDelegate()
    End Sub '_WMPCoreEvents.NewStream
    ''' <summary>
    ''' The single Integer goes to the handler unchanged. The sink does not act on a disconnect
    ''' itself.
    ''' </summary>
    Public Sub Disconnect(ByVal param0 As Integer) Implements _WMPCoreEvents.Disconnect
        If Not m_DisconnectDelegate Is Nothing Then m_DisconnectDelegate(param0)
    End Sub '_WMPCoreEvents.Disconnect
    ''' <summary>
    ''' One delegate gets both the True and the False calls, so a single handler covers both
    ''' transitions.
    ''' </summary>
    Public Sub Buffering(ByVal param0 As Boolean) Implements _WMPCoreEvents.Buffering
        If Not m_BufferingDelegate Is Nothing Then m_BufferingDelegate(param0)
    End Sub '_WMPCoreEvents.Buffering
    ''' <summary>
    ''' The brackets escape Error, a Visual Basic keyword, so it can name a method. After the dot in
    ''' the Implements clause no brackets are needed.
    ''' </summary>
    Public Sub [Error]() Implements _WMPCoreEvents.Error
        If Not m_ErrorDelegate Is Nothing Then m_ErrorDelegate()
    End Sub '_WMPCoreEvents.Error
    ''' <summary>
    ''' Two integers and then a string are passed on in order. The sink reads none of them.
    ''' </summary>
    Public Sub Warning(ByVal param0 As Integer, ByVal param1 As Integer, ByVal param2 As String) Implements _WMPCoreEvents.Warning
        If Not m_WarningDelegate Is Nothing Then m_WarningDelegate(param0, param1, param2)
    End Sub '_WMPCoreEvents.Warning
    Public Sub EndOfStream(ByVal param0 As Integer) Implements _WMPCoreEvents.EndOfStream
        If Not m_EndOfStreamDelegate Is Nothing Then m_EndOfStreamDelegate(param0)
    End Sub '_WMPCoreEvents.EndOfStream
    ''' <summary>
    ''' The two Double values keep their order. Swapping them here would give every handler the
    ''' other value.
    ''' </summary>
    Public Sub PositionChange(ByVal param0 As Double, ByVal param1 As Double) Implements _WMPCoreEvents.PositionChange
        If Not m_PositionChangeDelegate Is Nothing Then m_PositionChangeDelegate(param0, param1)
    End Sub '_WMPCoreEvents.PositionChange
    Public Sub MarkerHit(ByVal param0 As Integer) Implements _WMPCoreEvents.MarkerHit
        If Not m_MarkerHitDelegate Is Nothing Then m_MarkerHitDelegate(param0)
    End Sub '_WMPCoreEvents.MarkerHit
    Public Sub DurationUnitChange(ByVal param0 As Integer) Implements _WMPCoreEvents.DurationUnitChange
        If Not m_DurationUnitChangeDelegate Is Nothing Then m_DurationUnitChangeDelegate(param0)
    End Sub '_WMPCoreEvents.DurationUnitChange
    Public Sub CdromMediaChange(ByVal param0 As Integer) Implements _WMPCoreEvents.CdromMediaChange
        If Not m_CdromMediaChangeDelegate Is Nothing Then m_CdromMediaChangeDelegate(param0)
    End Sub '_WMPCoreEvents.CdromMediaChange
    ''' <summary>
    ''' Passes on an object together with a WMPPlaylistChangeEventType value. The object is not
    ''' inspected here.
    ''' </summary>
    Public Sub PlaylistChange(ByVal param0 As Object, ByVal param1 As WMPPlaylistChangeEventType) Implements _WMPCoreEvents.PlaylistChange
        If Not m_PlaylistChangeDelegate Is Nothing Then m_PlaylistChangeDelegate(param0, param1)
    End Sub '_WMPCoreEvents.PlaylistChange
    ''' <summary>
    ''' Unlike PlaylistChange, only the change-type enum arrives; no playlist object comes with it.
    ''' </summary>
    Public Sub CurrentPlaylistChange(ByVal param0 As WMPPlaylistChangeEventType) Implements _WMPCoreEvents.CurrentPlaylistChange
        If Not m_CurrentPlaylistChangeDelegate Is Nothing Then m_CurrentPlaylistChangeDelegate(param0)
    End Sub '_WMPCoreEvents.CurrentPlaylistChange
    Public Sub CurrentPlaylistItemAvailable(ByVal param0 As String) Implements _WMPCoreEvents.CurrentPlaylistItemAvailable
        If Not m_CurrentPlaylistItemAvailableDelegate Is Nothing Then m_CurrentPlaylistItemAvailableDelegate(param0)
    End Sub '_WMPCoreEvents.CurrentPlaylistItemAvailable
    ''' <summary>
    ''' The media argument is typed Object and passed through as is, including Nothing if that is
    ''' what comes in.
    ''' </summary>
    Public Sub MediaChange(ByVal param0 As Object) Implements _WMPCoreEvents.MediaChange
        If Not m_MediaChangeDelegate Is Nothing Then m_MediaChangeDelegate(param0)
    End Sub '_WMPCoreEvents.MediaChange
    Public Sub CurrentMediaItemAvailable(ByVal param0 As String) Implements _WMPCoreEvents.CurrentMediaItemAvailable
        If Not m_CurrentMediaItemAvailableDelegate Is Nothing Then m_CurrentMediaItemAvailableDelegate(param0)
    End Sub '_WMPCoreEvents.CurrentMediaItemAvailable
    ''' <summary>
    ''' Uses the same Object pass-through as MediaChange, but through the current-item delegate.
    ''' </summary>
    Public Sub CurrentItemChange(ByVal param0 As Object) Implements _WMPCoreEvents.CurrentItemChange
        If Not m_CurrentItemChangeDelegate Is Nothing Then m_CurrentItemChangeDelegate(param0)
    End Sub '_WMPCoreEvents.CurrentItemChange
    Public Sub MediaCollectionChange() Implements _WMPCoreEvents.MediaCollectionChange
        If Not m_MediaCollectionChangeDelegate Is Nothing Then m_MediaCollectionChangeDelegate()
    End Sub '_WMPCoreEvents.MediaCollectionChange
    ''' <summary>
    ''' Two strings are passed on in order. The Removed and Changed callbacks below use the same
    ''' pattern, and Changed adds a third string.
    ''' </summary>
    Public Sub MediaCollectionAttributeStringAdded(ByVal param0 As String, ByVal param1 As String) Implements _WMPCoreEvents.MediaCollectionAttributeStringAdded
        If Not m_MediaCollectionAttributeStringAddedDelegate Is Nothing Then m_MediaCollectionAttributeStringAddedDelegate(param0, param1)
    End Sub '_WMPCoreEvents.MediaCollectionAttributeStringAdded
    Public Sub MediaCollectionAttributeStringRemoved(ByVal param0 As String, ByVal param1 As String) Implements _WMPCoreEvents.MediaCollectionAttributeStringRemoved
        If Not m_MediaCollectionAttributeStringRemovedDelegate Is Nothing Then m_MediaCollectionAttributeStringRemovedDelegate(param0, param1)
    End Sub '_WMPCoreEvents.MediaCollectionAttributeStringRemoved
    Public Sub MediaCollectionAttributeStringChanged(ByVal param0 As String, ByVal param1 As String, ByVal param2 As String) Implements _WMPCoreEvents.MediaCollectionAttributeStringChanged
        If Not m_MediaCollectionAttributeStringChangedDelegate Is Nothing Then m_MediaCollectionAttributeStringChangedDelegate(param0, param1, param2)
    End Sub '_WMPCoreEvents.MediaCollectionAttributeStringChanged
    ''' <summary>
    ''' Takes no arguments. The handler must query for any details it needs.
    ''' </summary>
    Public Sub PlaylistCollectionChange() Implements _WMPCoreEvents.PlaylistCollectionChange
        If Not m_PlaylistCollectionChangeDelegate Is Nothing Then m_PlaylistCollectionChangeDelegate()
    End Sub '_WMPCoreEvents.PlaylistCollectionChange
    Public Sub PlaylistCollectionPlaylistAdded(ByVal param0 As String) Implements _WMPCoreEvents.PlaylistCollectionPlaylistAdded
        If Not m_PlaylistCollectionPlaylistAddedDelegate Is Nothing Then m_PlaylistCollectionPlaylistAddedDelegate(param0)
    End Sub '_WMPCoreEvents.PlaylistCollectionPlaylistAdded
    Public Sub PlaylistCollectionPlaylistRemoved(ByVal param0 As String) Implements _WMPCoreEvents.PlaylistCollectionPlaylistRemoved
        If Not m_PlaylistCollectionPlaylistRemovedDelegate Is Nothing Then m_PlaylistCollectionPlaylistRemovedDelegate(param0)
    End Sub '_WMPCoreEvents.PlaylistCollectionPlaylistRemoved
    ''' <summary>
    ''' A string and a Boolean are passed on in order. The Boolean is given to the handler without
    ''' being checked here.
    ''' </summary>
    Public Sub PlaylistCollectionPlaylistSetAsDeleted(ByVal param0 As String, ByVal param1 As Boolean) Implements _WMPCoreEvents.PlaylistCollectionPlaylistSetAsDeleted
        If Not m_PlaylistCollectionPlaylistSetAsDeletedDelegate Is Nothing Then m_PlaylistCollectionPlaylistSetAsDeletedDelegate(param0, param1)
    End Sub '_WMPCoreEvents.PlaylistCollectionPlaylistSetAsDeleted
    ''' <summary>
    ''' Uses the same string-plus-Boolean shape as the previous callback, routed to the mode-change
    ''' delegate.
    ''' </summary>
    Public Sub ModeChange(ByVal param0 As String, ByVal param1 As Boolean) Implements _WMPCoreEvents.ModeChange
        If Not m_ModeChangeDelegate Is Nothing Then m_ModeChangeDelegate(param0, param1)
    End Sub '_WMPCoreEvents.ModeChange
    ''' <summary>
    ''' The error detail arrives as an Object and goes to the handler without being read, so any
    ''' casting is the handler's job.
    ''' </summary>
    Public Sub MediaError(ByVal param0 As Object) Implements _WMPCoreEvents.MediaError
        If Not m_MediaErrorDelegate Is Nothing Then m_MediaErrorDelegate(param0)
    End Sub '_WMPCoreEvents.MediaError
    ''' <summary>
    ''' The last callback; it passes its Object argument through like MediaError.
    ''' </summary>
    Public Sub OpenPlaylistSwitch(ByVal param0 As Object) Implements _WMPCoreEvents.OpenPlaylistSwitch
        If Not m_OpenPlaylistSwitchDelegate Is Nothing Then m_OpenPlaylistSwitchDelegate(param0)
    End Sub '_WMPCoreEvents.OpenPlaylistSwitch
    ''' <summary>
    ''' Sets all thirty-six delegate fields and the cookie explicitly. A new event needs a field and
    ''' a callback. A line here is optional, since Nothing is already the default, but it keeps the
    ''' list complete.
    ''' </summary>
    Friend Sub New()
        m_dwCookie = 0
        m_DomainChangeDelegate = Nothing
        m_StringCollectionChangeDelegate = Nothing
        m_MediaCollectionMediaAddedDelegate = Nothing
        m_MediaCollectionMediaRemovedDelegate = Nothing
        m_OpenStateChangeDelegate = Nothing
        m_PlayStateChangeDelegate = Nothing
        m_AudioLanguageChangeDelegate = Nothing
        m_StatusChangeDelegate = Nothing
        m_ScriptCommandDelegate = Nothing
        m_NewStreamDelegate = Nothing
        m_DisconnectDelegate = Nothing
        m_BufferingDelegate = Nothing
        m_ErrorDelegate = Nothing
        m_WarningDelegate = Nothing
        m_EndOfStreamDelegate = Nothing
        m_PositionChangeDelegate = Nothing
        m_MarkerHitDelegate = Nothing
        m_DurationUnitChangeDelegate = Nothing
        m_CdromMediaChangeDelegate = Nothing
        m_PlaylistChangeDelegate = Nothing
        m_CurrentPlaylistChangeDelegate = Nothing
        m_CurrentPlaylistItemAvailableDelegate = Nothing
        m_MediaChangeDelegate = Nothing
        m_CurrentMediaItemAvailableDelegate = Nothing
        m_CurrentItemChangeDelegate = Nothing
        m_MediaCollectionChangeDelegate = Nothing
        m_MediaCollectionAttributeStringAddedDelegate = Nothing
        m_MediaCollectionAttributeStringRemovedDelegate = Nothing
        m_MediaCollectionAttributeStringChangedDelegate = Nothing
        m_PlaylistCollectionChangeDelegate = Nothing
        m_PlaylistCollectionPlaylistAddedDelegate = Nothing
        m_PlaylistCollectionPlaylistRemovedDelegate = Nothing
        m_PlaylistCollectionPlaylistSetAsDeletedDelegate = Nothing
        m_ModeChangeDelegate = Nothing
        m_MediaErrorDelegate = Nothing
        m_OpenPlaylistSwitchDelegate = Nothing
    End Sub
End Class '_WMPCoreEvents_SinkHelper
End Namespace
