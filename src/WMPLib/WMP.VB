Option Explicit On

Namespace WMPLib
'
' Interface used to manage media playback options.
'
<System.Runtime.InteropServices.ComImport(), _
System.Runtime.InteropServices.TypeLibType(CShort(4160)), _
System.Runtime.InteropServices.Guid("6F030D25-0890-480F-9775-1F7E40AB5B8E")> Friend Interface IWMPControls2
    Inherits WMPLib.IWMPControls

#Region "Methods from IWMPControls2 interface"

    '
    ' Returns whether a named control is available.
    '
    <System.Runtime.InteropServices.DispId(62)> _
    Default ReadOnly Property isAvailable(<System.Runtime.InteropServices.[In](), _
    System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrItem As String) As Boolean

    '
    ' Begins playback of the current media item.
    '
    <System.Runtime.InteropServices.DispId(51)> _
    Shadows Sub play()

    '
    ' Stops playback of the current media item and returns the position to the beginning;
    '
    <System.Runtime.InteropServices.DispId(52)> _
    Shadows Sub [stop]()

    '
    ' Pauses playback of the current media item.
    '
    <System.Runtime.InteropServices.DispId(53)> _
    Shadows Sub pause()

    '
    ' Fast forwards playback of the current media item.
    '
    <System.Runtime.InteropServices.DispId(54)> _
    Shadows Sub fastForward()

    '
    ' Fast reverses playback of the current media item.
    '
    <System.Runtime.InteropServices.DispId(55)> _
    Shadows Sub fastReverse()

    '
    ' Gets or sets the current position.
    '
    <System.Runtime.InteropServices.DispId(56)> _
    Property currentPosition() As Double

    '
    ' Gets the current playback position.
    '
    <System.Runtime.InteropServices.DispId(57)> _
    ReadOnly Property currentPositionString() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> String

    '
    ' Sets the next marker.
    '
    <System.Runtime.InteropServices.DispId(58)> _
    Shadows Sub [next]()

    '
    ' Sets the previous marker.
    '
    <System.Runtime.InteropServices.DispId(59)> _
    Shadows Sub previous()

    '
    ' Gets or sets the current media item.
    '
    <System.Runtime.InteropServices.DispId(60)> _
    Property currentItem() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> IWMPMedia

    '
    ' Gets or sets the current marker.
    '
    <System.Runtime.InteropServices.DispId(61)> _
    Property currentMarker() As Integer

    '
    ' Plays the specified media item.
    '
    <System.Runtime.InteropServices.DispId(63)> _
    Shadows Sub playItem(<System.Runtime.InteropServices.[In](), _
    System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal pIWMPMedia As IWMPMedia)

    '
    ' Change the playback position by plus-minus
    '
    <System.Runtime.InteropServices.DispId(64)> _
    Sub [step](<System.Runtime.InteropServices.[In]()> ByVal lStep As Integer)

#End Region
End Interface

'
' Interface used to manage media playback options.
'
<System.Runtime.InteropServices.ComImport(), _
System.Runtime.InteropServices.TypeLibType(CShort(4160)), _
System.Runtime.InteropServices.Guid("A1D1110E-D545-476A-9A78-AC3E4CB1E6BD")> Friend Interface IWMPControls3
    Inherits WMPLib.IWMPControls2

#Region "Methods from IWMPControls3 interface"

    '
    ' Returns whether a named control is available.
    '
    <System.Runtime.InteropServices.DispId(62)> _
    Default Shadows ReadOnly Property isAvailable(<System.Runtime.InteropServices.[In](), _
    System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrItem As String) As Boolean

    '
    ' Begins playback of the current media item.
    '
    <System.Runtime.InteropServices.DispId(51)> _
    Shadows Sub play()

    '
    ' Stops playback of the current media item and returns the position to the beginning;
    '
    <System.Runtime.InteropServices.DispId(52)> _
    Shadows Sub [stop]()

    '
    ' Pauses playback of the current media item.
    '
    <System.Runtime.InteropServices.DispId(53)> _
    Shadows Sub pause()

    '
    ' Fast forwards playback of the current media item.
    '
    <System.Runtime.InteropServices.DispId(54)> _
    Shadows Sub fastForward()

    '
    ' Fast reverses playback of the current media item.
    '
    <System.Runtime.InteropServices.DispId(55)> _
    Shadows Sub fastReverse()

    '
    ' Gets or sets the current position.
    '
    <System.Runtime.InteropServices.DispId(56)> _
    Shadows Property currentPosition() As Double

    '
    ' Gets the current playback position.
    '
    <System.Runtime.InteropServices.DispId(57)> _
    Shadows ReadOnly Property currentPositionString() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> String

    '
    ' Sets the next marker.
    '
    <System.Runtime.InteropServices.DispId(58)> _
    Shadows Sub [next]()

    '
    ' Sets the previous marker.
    '
    <System.Runtime.InteropServices.DispId(59)> _
    Shadows Sub previous()

    '
    ' Gets or sets the current media item.
    '
    <System.Runtime.InteropServices.DispId(60)> _
    Shadows Property currentItem() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> IWMPMedia

    '
    ' Gets or sets the current marker.
    '
    <System.Runtime.InteropServices.DispId(61)> _
    Shadows Property currentMarker() As Integer

    '
    ' Plays the specified media item.
    '
    <System.Runtime.InteropServices.DispId(63)> _
    Shadows Sub playItem(<System.Runtime.InteropServices.[In](), _
    System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal pIWMPMedia As IWMPMedia)

    '
    ' Change the playback position by plus-minus
    '
    <System.Runtime.InteropServices.DispId(64)> _
    Shadows Sub [step](<System.Runtime.InteropServices.[In]()> ByVal lStep As Integer)

    '
    ' Gets a count of audio languages.
    '
    <System.Runtime.InteropServices.DispId(65)> _
    ReadOnly Property audioLanguageCount() As Integer

    '
    ' Gets an audio language ID.
    '
    <System.Runtime.InteropServices.DispId(66)> _
    Function getAudioLanguageID(<System.Runtime.InteropServices.[In]()> ByVal lIndex As Integer) As Integer

    '
    ' Gets an audio language description.
    '
    <System.Runtime.InteropServices.DispId(67)> _
    Function getAudioLanguageDescription(<System.Runtime.InteropServices.[In]()> ByVal lIndex As Integer) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> String

    '
    ' Gets or sets the current audio language.
    '
    <System.Runtime.InteropServices.DispId(68)> _
    Property currentAudioLanguage() As Integer

    '
    ' Gets or sets the current audio language index.
    '
    <System.Runtime.InteropServices.DispId(69)> _
    Property currentAudioLanguageIndex() As Integer

    '
    ' Gets the language name corresponding to a language ID.
    '
    <System.Runtime.InteropServices.DispId(70)> _
    Function getLanguageName(<System.Runtime.InteropServices.[In]()> ByVal lLangID As Integer) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> String

    '
    ' Gets the current position timecode.
    '
    <System.Runtime.InteropServices.DispId(71)> _
    Property currentPositionTimecode() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> String

#End Region

End Interface

'
' Interface of the player core.
'
<System.Runtime.InteropServices.ComImport(), _
System.Runtime.InteropServices.TypeLibType(CShort(4160)), _
System.Runtime.InteropServices.Guid("D84CCA99-CCE2-11D2-9ECC-0000F8085981")> Friend Interface IWMPCore

#Region "Methods from IWMPCore interface"

    '
    ' Closes the current media.
    '
    <System.Runtime.InteropServices.DispId(3)> _
    Sub close()

    '
    ' Launches a web page.
    '
    <System.Runtime.InteropServices.DispId(12)> _
    Sub launchURL(<System.Runtime.InteropServices.[In](), _
    System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrURL As String)

#End Region
End Interface

'
' Interface of the player core.
'
<System.Runtime.InteropServices.ComImport(), _
System.Runtime.InteropServices.Guid("BC17E5B7-7561-4C18-BB90-17D485775659"), _
System.Runtime.InteropServices.TypeLibType(CShort(4160))> Friend Interface IWMPCore2
    Inherits WMPLib.IWMPCore

#Region "Methods from IWMPCore2 interface"

    '
    ' Closes the current media.
    '
    <System.Runtime.InteropServices.DispId(3)> _
    Shadows Sub close()

    '
    ' Launches a web page.
    '
    <System.Runtime.InteropServices.DispId(12)> _
    Shadows Sub launchURL(<System.Runtime.InteropServices.[In](), _
    System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrURL As String)

#End Region
End Interface

'
' Interface of the player core.
'
<System.Runtime.InteropServices.ComImport(), _
System.Runtime.InteropServices.Guid("7587C667-628F-499F-88E7-6A6F4E888464"), _
System.Runtime.InteropServices.TypeLibType(CShort(4160))> Friend Interface IWMPCore3
    Inherits WMPLib.IWMPCore2

#Region "Methods from IWMPCore3 interface"
    '
    ' Closes the current media.
    '
    <System.Runtime.InteropServices.DispId(3)> _
    Shadows Sub close()

    '
    ' Launches a web page.
    '
    <System.Runtime.InteropServices.DispId(12)> _
    Shadows Sub launchURL(<System.Runtime.InteropServices.[In](), _
    System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrURL As String)

    '
    ' Creates a playlist object and returns it.
    '
    <System.Runtime.InteropServices.DispId(41)> _
    Function newPlaylist(<System.Runtime.InteropServices.[In](), _
    System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrName As String, <System.Runtime.InteropServices.[In](), _
    System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrURL As String) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> WMPLib.IWMPPlaylist

    '
    ' Creates a media and returns it.
    '
    <System.Runtime.InteropServices.DispId(42)> _
    Function newMedia(<System.Runtime.InteropServices.[In](), _
    System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bstrURL As String) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> WMPLib.IWMPMedia
#End Region
End Interface

'
' Events sent by custom slider.
'
<System.Runtime.InteropServices.ComImport(), _
System.Runtime.InteropServices.TypeLibType(CShort(4096)), _
System.Runtime.InteropServices.Guid("95F45AA4-ED0A-11D2-BA67-0000F80855E6"), _
System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)> Friend Interface IWMPCustomSliderCtrlEvents

#Region "Methods from IWMPCustomSliderCtrlEvents interface"

    '
    ' The user begins dragging
    '
    <System.Runtime.InteropServices.DispId(5020)> _
    Sub ondragbegin()

    '
    ' The user is done dragging
    '
    <System.Runtime.InteropServices.DispId(5021)> _
    Sub ondragend()

    '
    ' Current postion changed (probably due to a click on the slider)
    '
    <System.Runtime.InteropServices.DispId(5022)> _
    Sub onpositionchange()

#End Region

End Interface

<System.Runtime.InteropServices.ComVisible(False)> _
Friend Delegate Sub IWMPCustomSliderCtrlEvents_ondragbeginEventHandler()

<System.Runtime.InteropServices.ComVisible(False)> _
Friend Delegate Sub IWMPCustomSliderCtrlEvents_ondragendEventHandler()

<System.Runtime.InteropServices.ComVisible(False)> _
Friend Delegate Sub IWMPCustomSliderCtrlEvents_onpositionchangeEventHandler()
End Namespace
