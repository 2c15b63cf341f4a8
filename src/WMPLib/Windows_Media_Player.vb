' Declares managed views of COM interfaces from a media player type library, so the program can
' drive playback, CD drives, ripping and closed captions through COM interop. Each interface is
' marked ComImport with a fixed Guid. The runtime casts existing COM objects to an interface by
' that ID and never creates one from these declarations. Results from one interface feed calls on
' another: the CD drive collection returns drive objects, and a drive returns a playlist. No
' member has a body, and each call is forwarded to the COM object.
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices

Namespace WMPLib

    ''' <summary>
    ''' InterfaceType 2 makes this dispatch-only, so the onclick event is matched by its DispId
    ''' rather than by slot position.
    ''' </summary>
    <ComImport(), Guid("BB17FFF7-1692-4555-918A-6AF7BFACEDD2"), InterfaceType(CShort(2)), TypeLibType(CShort(4096))>
    Friend Interface IWMPButtonCtrlEvents
        <MethodImpl(MethodImplOptions.InternalCall), DispId(5120)>
        Sub onclick()
    End Interface

    ''' <summary>
    ''' ComVisible(False) keeps this delegate hidden from COM. Its empty signature matches onclick
    ''' so that it can serve as a handler for that event.
    ''' </summary>
    <ComVisible(False)>
    Friend Delegate Sub IWMPButtonCtrlEvents_onclickEventHandler()

    <ComImport(), TypeLibType(CShort(4160)), Guid("CFAB6E98-8730-11D3-B388-00C04F68574B")>
    Friend Interface IWMPCdrom
        <DispId(251)>
        ReadOnly Property driveSpecifier() As <MarshalAs(UnmanagedType.BStr)> String

        <DispId(252)>
        ReadOnly Property Playlist() As <MarshalAs(UnmanagedType.Interface)> IWMPPlaylist

        <MethodImpl(MethodImplOptions.InternalCall), DispId(253)>
        Sub eject()
    End Interface

    <ComImport(), Guid("EE4C8FE2-34B2-11D3-A3BF-006097C9B344"), TypeLibType(CShort(4160))>
    Friend Interface IWMPCdromCollection
        <DispId(301)>
        ReadOnly Property count() As Integer

        <MethodImpl(MethodImplOptions.InternalCall), DispId(302)>
        Function Item(<[In]()> ByVal lIndex As Integer) As <MarshalAs(UnmanagedType.Interface)> IWMPCdrom

        <MethodImpl(MethodImplOptions.InternalCall), DispId(303)>
        Function getByDriveSpecifier(<[In](), MarshalAs(UnmanagedType.BStr)> ByVal bstrDriveSpecifier As String) As <MarshalAs(UnmanagedType.Interface)> IWMPCdrom
    End Interface

    ''' <summary>
    ''' InterfaceType 1 makes this an IUnknown-based vtable interface, so calls bind by declaration
    ''' order. Reordering or inserting members shifts every later slot and calls the wrong native
    ''' method.
    ''' </summary>
    <ComImport(), TypeLibType(CShort(256)), Guid("56E2294F-69ED-4629-A869-AEA72C0DCC2C"), InterfaceType(CShort(1))>
    Friend Interface IWMPCdromRip
        <DispId(1610678272)>
        ReadOnly Property ripState() As WMPRipState

        <DispId(1610678273)>
        ReadOnly Property ripProgress() As Integer

        ''' <summary>
        ''' startRip and stopRip return nothing. Progress can only be read back through ripState and
        ''' ripProgress.
        ''' </summary>
        <MethodImpl(MethodImplOptions.InternalCall)>
        Sub startRip()

        <MethodImpl(MethodImplOptions.InternalCall)>
        Sub stopRip()
    End Interface

    <ComImport(), TypeLibType(CShort(4160)), Guid("350BA78B-6BC8-4113-A5F5-312056934EB6")>
    Friend Interface IWMPClosedCaption2
        Inherits IWMPClosedCaption

        ''' <summary>
        ''' String properties are marshaled as BSTR in both directions, and the getter and setter
        ''' share one DispId.
        ''' </summary>
        <DispId(951)>
        Property SAMIStyle() As <MarshalAs(UnmanagedType.BStr)> String

        <DispId(952)>
        Property SAMILang() As <MarshalAs(UnmanagedType.BStr)> String

        <DispId(953)>
        Property SAMIFileName() As <MarshalAs(UnmanagedType.BStr)> String

        <DispId(954)>
        Property captioningId() As <MarshalAs(UnmanagedType.BStr)> String

        <DispId(955)>
        ReadOnly Property SAMILangCount() As Integer

        ''' <summary>
        ''' The index should stay below SAMILangCount. SAMIStyleCount bounds getSAMIStyleName in the
        ''' same way.
        ''' </summary>
        <MethodImpl(MethodImplOptions.InternalCall), DispId(956)>
        Function getSAMILangName(<[In]()> ByVal nIndex As Integer) As <MarshalAs(UnmanagedType.BStr)> String

        <MethodImpl(MethodImplOptions.InternalCall), DispId(957)>
        Function getSAMILangID(<[In]()> ByVal nIndex As Integer) As Integer

        <DispId(958)>
        ReadOnly Property SAMIStyleCount() As Integer

        <MethodImpl(MethodImplOptions.InternalCall), DispId(959)>
        Function getSAMIStyleName(<[In]()> ByVal nIndex As Integer) As <MarshalAs(UnmanagedType.BStr)> String
    End Interface

    ''' <summary>
    ''' Dispatch-only, so each call goes through IDispatch by the DispId shown. The numbers must
    ''' match the type library, gaps included.
    ''' </summary>
    <ComImport(), TypeLibType(CShort(4160)), Guid("74C09E02-F828-11D2-A74B-00A0C905F36E"), InterfaceType(CShort(2))>
    Friend Interface IWMPControls
        <MethodImpl(MethodImplOptions.InternalCall), DispId(51)>
        Sub play()

        ''' <summary>
        ''' The brackets are needed because Stop and Next are Visual Basic keywords. The COM-side
        ''' names stay stop and next.
        ''' </summary>
        <MethodImpl(MethodImplOptions.InternalCall), DispId(52)>
        Sub [stop]()

        <MethodImpl(MethodImplOptions.InternalCall), DispId(53)>
        Sub pause()

        <MethodImpl(MethodImplOptions.InternalCall), DispId(54)>
        Sub fastForward()

        <MethodImpl(MethodImplOptions.InternalCall), DispId(55)>
        Sub fastReverse()

        <MethodImpl(MethodImplOptions.InternalCall), DispId(58)>
        Sub [next]()

        <MethodImpl(MethodImplOptions.InternalCall), DispId(59)>
        Sub previous()

        <MethodImpl(MethodImplOptions.InternalCall), DispId(63)>
        Sub playItem(<[In](), MarshalAs(UnmanagedType.Interface)> ByVal pIWMPMedia As IWMPMedia)
    End Interface

End Namespace
