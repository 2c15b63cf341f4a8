' Declares a COM interface for driving an application window from managed code: title bar, task
' bar and full-screen state, navigation, window position and size, service sign-in and logging.
' Nothing here implements it; a COM object is cast to it. Each DispId is the dispatch number for
' late-bound calls, while early-bound calls use the slot set by declaration order.
Imports Microsoft.VisualBasic
Imports System
Imports System.Runtime.InteropServices

Namespace WMPLib
''' <summary>
''' ComImport with this GUID makes the runtime query the object for exactly this interface; if the
''' object lacks it, the cast fails with InvalidCastException.
''' </summary>
<ComImport(), Guid("E41C88DD-2364-4FF7-A0F5-CA9859AF783F"), TypeLibType(TypeLibTypeFlags.FDual Or TypeLibTypeFlags.FDispatchable)> _
Friend Interface IAppDispatch
    ''' <summary>
    ''' The vtable follows declaration order, not DispId numbers, which is why 145 to 150 sit
    ''' between 102 and 103. A read-write property takes a getter and a setter slot, so moving any
    ''' member shifts every later slot and breaks early-bound calls.
    ''' </summary>
    <DispId(100)> _
    Property titlebarVisible As Boolean
    <DispId(101)> _
    Property titlebarAutoHide As Boolean
    <DispId(102)> _
    Property currentTask As String
    <DispId(145)> _
    Property libraryBasketMode As Integer
    <DispId(146)> _
    ReadOnly Property libraryBasketWidth As Integer
    <DispId(147)> _
    ReadOnly Property breadcrumbItemCount As Integer
    ''' <summary>
    ''' Default lets callers write app(i) as shorthand for breadcrumbItemName(i).
    ''' </summary>
    <DispId(148)> _
    Default ReadOnly Property breadcrumbItemName(<[In]()> ByVal lIndex As Integer) As String
    <DispId(149)> _
    ReadOnly Property breadcrumbItemHasMenu(<[In]()> ByVal lIndex As Integer) As Boolean
    <DispId(150)> _
    Sub breadcrumbItemClick(<[In]()> ByVal lIndex As Integer)
    <DispId(103)> _
    Property settingsVisible As Boolean
    <DispId(104)> _
    Property playlistVisible As Boolean
    <DispId(105)> _
    Sub gotoSkinMode()
    <DispId(143)> _
    Sub gotoPlayerMode()
    <DispId(144)> _
    Sub gotoLibraryMode(<[In]()> ByVal lButton As Integer)
    <DispId(125)> _
    Sub navigatePrevious()
    <DispId(126)> _
    Sub navigateNext()
    <DispId(142)> _
    Sub goFullScreen()
    <DispId(141)> _
    ReadOnly Property fullScreenEnabled As Boolean
    <DispId(132)> _
    ReadOnly Property serviceLoginVisible As Boolean
    <DispId(133)> _
    ReadOnly Property serviceLoginSignedIn As Boolean
    <DispId(134)> _
    Sub serviceLogin()
    <DispId(135)> _
    Sub serviceLogout()
    <DispId(140)> _
    ReadOnly Property serviceGetInfo(<[In](), MarshalAs(UnmanagedType.BStr)> ByVal bstrItem As String) As Object
    <DispId(123)> _
    ReadOnly Property navigatePreviousEnabled As Boolean
    <DispId(124)> _
    ReadOnly Property navigateNextEnabled As Boolean
    <DispId(130)> _
    Sub navigateToAddress(<[In](), MarshalAs(UnmanagedType.BStr)> ByVal address As String)
    <DispId(131)> _
    ReadOnly Property glassEnabled As Boolean
    <DispId(136)> _
    ReadOnly Property inVistaPlus As Boolean
    <DispId(106)> _
    Sub adjustLeft(<[In]()> ByVal nDistance As Integer)
    <DispId(107)> _
    Property taskbarVisible As Boolean
    <DispId(116)> _
    ReadOnly Property DPI As Integer
    <DispId(114)> _
    ReadOnly Property previousEnabled As Boolean
    <DispId(139)> _
    ReadOnly Property playLibraryItemEnabled As Boolean
    <DispId(115)> _
    Sub previous()
    <DispId(108)> _
    ReadOnly Property titlebarCurrentlyVisible As Boolean
    <DispId(137)> _
    ReadOnly Property menubarCurrentlyVisible As Boolean
    <DispId(109)> _
    ReadOnly Property bgPluginRunning As Boolean
    <DispId(110)> _
    Sub configurePlugins(<[In]()> ByVal nType As Integer)
    <DispId(111)> _
    Function getTimeString(<[In]()> ByVal dTime As Double) As String
    <DispId(113)> _
    ReadOnly Property maximized As Boolean
    <DispId(117)> _
    Property top As Integer
    <DispId(118)> _
    Property left As Integer
    <DispId(119)> _
    Property width As Integer
    <DispId(120)> _
    Property height As Integer
    ''' <summary>
    ''' Takes top before left, so swapping those two arguments places the window wrongly.
    ''' </summary>
    <DispId(121)> _
    Sub setWindowPos(<[In]()> ByVal lTop As Integer, <[In]()> ByVal lLeft As Integer, <[In]()> ByVal lWidth As Integer, <[In]()> ByVal lHeight As Integer)
    <DispId(122)> _
    Sub logData(<[In](), MarshalAs(UnmanagedType.BStr)> ByVal ID As String, <[In](), MarshalAs(UnmanagedType.BStr)> ByVal data As String)
    <DispId(127)> _
    ReadOnly Property powerPersonality As String
    <DispId(128)> _
    Sub navigateNamespace(<[In](), MarshalAs(UnmanagedType.BStr)> ByVal address As String)
    <DispId(129)> _
    ReadOnly Property exclusiveService As String
    ''' <summary>
    ''' Only a setter exists, so the current window text cannot be read back through this interface.
    ''' </summary>
    <DispId(138)> _
    WriteOnly Property windowText As String
End Interface
End Namespace
