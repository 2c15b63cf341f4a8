' Declares managed views of COM objects from the PowerPoint object model so that code in this
' assembly can drive PowerPoint through interop. Each interface is imported with ComImport and a
' fixed Guid, so calls go through the runtime to the COM object, with no managed body. Each member
' is bound to the server by its DispId. All ten interfaces expose Application and Parent at
' DispIds 2001 and 2002, so a caller can walk back up the object tree. Three collections,
' PublishObjects, Rows and RulerLevels, pair a typed default Item with an enumerator so that For
' Each works over them.
Namespace Microsoft.Office.Interop.PowerPoint
    
    ''' <summary>
    ''' The Guid must match the interface identifier the COM server answers to, or casting the COM
    ''' object to this interface fails at run time with an InvalidCastException. ComImport
    ''' interfaces without an explicit InterfaceType are dual, so member order must follow the
    ''' server's vtable layout. Reordering members or inserting new ones between them sends calls to
    ''' the wrong slots.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.TypeLibType(CType(4288, Short)), System.Runtime.InteropServices.Guid("914934CF-5A91-11CF-8700-00AA0060263B")> _
    Friend Interface PublishObjects
        Inherits Collection
        
        ''' <summary>
        ''' DispId -4 is the standard COM id for a collection's enumerator. The custom marshaler
        ''' wraps the server's IEnumVARIANT as an IEnumerator, which is what lets For Each iterate.
        ''' Shadows is needed because an imported interface does not carry its base interface's
        ''' slots, so the inherited members are declared again here, in order.
        ''' </summary>
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(-4), System.Runtime.InteropServices.TypeLibFunc(CType(1, Short))> Shadows Function GetEnumerator() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> System.Collections.IEnumerator
        
        ''' <summary>
        ''' This is the untyped counterpart of Item. The element crosses as a VARIANT and arrives as
        ''' Object, so the caller must cast it.
        ''' </summary>
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(10), System.Runtime.InteropServices.TypeLibFunc(CType(1, Short))> Shadows Function _Index(<System.Runtime.InteropServices.[In]()> ByVal Index As Integer) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Object
        
        ''' <summary>
        ''' Every read is a call to the server, so Count reflects publish objects added or removed
        ''' since the last read rather than a cached number.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(11)> Shadows ReadOnly Property Count() As Integer
        
        ''' <summary>
        ''' The interface pointer comes back wrapped in a runtime callable wrapper typed as
        ''' Application, so no cast is needed.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(2001)> ReadOnly Property Application() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Application
        
        ''' <summary>
        ''' Parent is typed Object and marshaled as IDispatch because the container can be of more
        ''' than one kind. Callers must cast it or use late binding.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(2002)> ReadOnly Property Parent() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)> Object
        
        ''' <summary>
        ''' DispId 0 makes Item the COM default member, and Default lets VB callers write
        ''' PublishObjects(i). The index is passed straight through, so its valid range is whatever
        ''' the server accepts, and a bad index surfaces as an exception raised from the failing
        ''' HRESULT.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(0)> Default ReadOnly Property Item(<System.Runtime.InteropServices.[In]()> ByVal Index As Integer) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> PublishObject
        
    End Interface
    
    ''' <summary>
    ''' DefaultMember("RGB"), together with DispId 0 on RGB, makes the color value this object's
    ''' default. Late-bound code that reads the object itself therefore gets the RGB integer.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Reflection.DefaultMember("RGB"), System.Runtime.InteropServices.TypeLibType(CType(4288, Short)), System.Runtime.InteropServices.Guid("91493470-5A91-11CF-8700-00AA0060263B")> _
    Friend Interface RGBColor
        
        <System.Runtime.InteropServices.DispId(2001)> ReadOnly Property Application() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Application
        
        <System.Runtime.InteropServices.DispId(2002)> ReadOnly Property Parent() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)> Object
        
        ''' <summary>
        ''' ComAliasName only records the Office type-library alias. The managed type stays Integer
        ''' and values pass through unchanged, with no packing or unpacking done here.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(0), System.Runtime.InteropServices.ComAliasName("Microsoft.Office.Core.MsoRGBType")> Property RGB() As <System.Runtime.InteropServices.ComAliasName("Microsoft.Office.Core.MsoRGBType")> Integer
        
    End Interface
    
    ''' <summary>
    ''' Exposes the research service behind PowerPoint: Query sends a request, SetLanguagePair sets
    ''' the two languages, and IsResearchService checks a service id.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.TypeLibType(CType(4288, Short)), System.Runtime.InteropServices.Guid("914934F7-5A91-11CF-8700-00AA0060263B")> _
    Friend Interface Research
        
        <System.Runtime.InteropServices.DispId(2001)> ReadOnly Property Application() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Application
        
        <System.Runtime.InteropServices.DispId(2002)> ReadOnly Property Parent() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)> Object
        
        ''' <summary>
        ''' ServiceID crosses as a BSTR. QueryString and QueryLanguage are Optional ByRef Object
        ''' values marshaled as VARIANTs, so a caller may leave them out. UseSelection and
        ''' LaunchQuery are filled in at the call site with False and True when omitted.
        ''' </summary>
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(2003)> Sub Query(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal ServiceID As String, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByRef QueryString As Object, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByRef QueryLanguage As Object, <System.Runtime.InteropServices.[In]()> Optional ByVal UseSelection As Boolean = False, <System.Runtime.InteropServices.[In]()> Optional ByVal LaunchQuery As Boolean = True)
        
        ''' <summary>
        ''' Both languages are required and cross as VARIANTs. Any value fits the Object type, so an
        ''' unsuitable language value is rejected by the server at call time, not by the compiler.
        ''' </summary>
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(2004)> Sub SetLanguagePair(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByRef Language1 As Object, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByRef Language2 As Object)
        
        ''' <summary>
        ''' Lets a caller test a ServiceID before passing it to Query. The answer comes from the
        ''' server on each call.
        ''' </summary>
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(2005)> Function IsResearchService(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal ServiceID As String) As Boolean
        
    End Interface
    
    ''' <summary>
    ''' Represents a rotation animation described by three Single values read and written on the
    ''' server.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.TypeLibType(CType(4288, Short)), System.Runtime.InteropServices.Guid("914934E8-5A91-11CF-8700-00AA0060263B")> _
    Friend Interface RotationEffect
        
        <System.Runtime.InteropServices.DispId(2001)> ReadOnly Property Application() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Application
        
        <System.Runtime.InteropServices.DispId(2002)> ReadOnly Property Parent() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)> Object
        
        ''' <summary>
        ''' By, From and To are separate properties, and each set is its own call to the server. Any
        ''' rule tying them together is kept there, not in this declaration.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(2003)> Property By() As Single
        
        <System.Runtime.InteropServices.DispId(2004)> Property From() As Single
        
        ''' <summary>
        ''' To is bracketed because it is a VB keyword; callers write it as .To without brackets.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(2005)> Property [To]() As Single
        
    End Interface
    
    ''' <summary>
    ''' Represents one row from Rows, giving access to the row's cells, its height, and its
    ''' selection and deletion.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.TypeLibType(CType(4288, Short)), System.Runtime.InteropServices.Guid("914934C7-5A91-11CF-8700-00AA0060263B")> _
    Friend Interface Row
        
        <System.Runtime.InteropServices.DispId(2001)> ReadOnly Property Application() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Application
        
        <System.Runtime.InteropServices.DispId(2002)> ReadOnly Property Parent() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)> Object
        
        ''' <summary>
        ''' Cells hands back a CellRange over this row, which is how a caller reaches individual
        ''' cells from a row.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(2003)> ReadOnly Property Cells() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> CellRange
        
        ''' <summary>
        ''' Select is bracketed because it is a VB keyword. Like Delete, it is a parameterless call
        ''' carried out entirely by the server.
        ''' </summary>
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(2004)> Sub [Select]()
        
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(2005)> Sub Delete()
        
        ''' <summary>
        ''' Height is a read/write Single; a set is applied by the server.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(2006)> Property Height() As Single
        
    End Interface
    
    ''' <summary>
    ''' Represents the rows of a table as a typed collection, with Add for inserting a row.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.TypeLibType(CType(4288, Short)), System.Runtime.InteropServices.Guid("914934C6-5A91-11CF-8700-00AA0060263B")> _
    Friend Interface Rows
        Inherits Collection
        
        ''' <summary>
        ''' These are the same enumerator and base-member redeclarations as in PublishObjects,
        ''' needed here for the same vtable reason.
        ''' </summary>
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(-4), System.Runtime.InteropServices.TypeLibFunc(CType(1, Short))> Shadows Function GetEnumerator() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> System.Collections.IEnumerator
        
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(10), System.Runtime.InteropServices.TypeLibFunc(CType(1, Short))> Shadows Function _Index(<System.Runtime.InteropServices.[In]()> ByVal Index As Integer) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Object
        
        <System.Runtime.InteropServices.DispId(11)> Shadows ReadOnly Property Count() As Integer
        
        <System.Runtime.InteropServices.DispId(2001)> ReadOnly Property Application() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Application
        
        <System.Runtime.InteropServices.DispId(2002)> ReadOnly Property Parent() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)> Object
        
        ''' <summary>
        ''' Item returns a typed Row, so callers get Height, Cells, Select and Delete without
        ''' casting.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(0)> Default ReadOnly Property Item(<System.Runtime.InteropServices.[In]()> ByVal Index As Integer) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Row
        
        ''' <summary>
        ''' When BeforeRow is omitted, VB passes -1 at the call site. Any other value is sent as
        ''' given, and the server decides where the new row goes, returning it as a Row.
        ''' </summary>
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(2003)> Function Add(<System.Runtime.InteropServices.[In]()> Optional ByVal BeforeRow As Integer = -1) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Row
        
    End Interface
    
    ''' <summary>
    ''' Groups the tab stops and per-level indents of a text ruler.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.TypeLibType(CType(4288, Short)), System.Runtime.InteropServices.Guid("91493490-5A91-11CF-8700-00AA0060263B")> _
    Friend Interface Ruler
        
        <System.Runtime.InteropServices.DispId(2001)> ReadOnly Property Application() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Application
        
        <System.Runtime.InteropServices.DispId(2002)> ReadOnly Property Parent() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)> Object
        
        ''' <summary>
        ''' TabStops returns the ruler's tab-stop collection as its own interface.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(2003)> ReadOnly Property TabStops() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> TabStops
        
        ''' <summary>
        ''' Levels leads to RulerLevels, whose Item yields RulerLevel objects carrying each level's
        ''' margins.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(2004)> ReadOnly Property Levels() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> RulerLevels
        
    End Interface
    
    ''' <summary>
    ''' Holds one ruler level's first-line and left margins.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.TypeLibType(CType(4288, Short)), System.Runtime.InteropServices.Guid("91493492-5A91-11CF-8700-00AA0060263B")> _
    Friend Interface RulerLevel
        
        <System.Runtime.InteropServices.DispId(2001)> ReadOnly Property Application() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Application
        
        <System.Runtime.InteropServices.DispId(2002)> ReadOnly Property Parent() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)> Object
        
        ''' <summary>
        ''' FirstMargin and LeftMargin are separate Single properties, each set by its own server
        ''' call, so their relation is enforced by the server.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(2003)> Property FirstMargin() As Single
        
        <System.Runtime.InteropServices.DispId(2004)> Property LeftMargin() As Single
        
    End Interface
    
    ''' <summary>
    ''' A typed collection of RulerLevel objects, with the same shadowed base members as the other
    ''' collections.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.TypeLibType(CType(4288, Short)), System.Runtime.InteropServices.Guid("91493491-5A91-11CF-8700-00AA0060263B")> _
    Friend Interface RulerLevels
        Inherits Collection
        
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(-4), System.Runtime.InteropServices.TypeLibFunc(CType(1, Short))> Shadows Function GetEnumerator() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> System.Collections.IEnumerator
        
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(10), System.Runtime.InteropServices.TypeLibFunc(CType(1, Short))> Shadows Function _Index(<System.Runtime.InteropServices.[In]()> ByVal Index As Integer) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Object
        
        <System.Runtime.InteropServices.DispId(11)> Shadows ReadOnly Property Count() As Integer
        
        <System.Runtime.InteropServices.DispId(2001)> ReadOnly Property Application() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Application
        
        <System.Runtime.InteropServices.DispId(2002)> ReadOnly Property Parent() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)> Object
        
        ''' <summary>
        ''' The index goes to the server unchanged and the result comes back typed as RulerLevel. An
        ''' index the server rejects raises an exception.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(0)> Default ReadOnly Property Item(<System.Runtime.InteropServices.[In]()> ByVal Index As Integer) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> RulerLevel
        
    End Interface
    
    ''' <summary>
    ''' Represents a scale animation as three X/Y pairs of Single values.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.TypeLibType(CType(4288, Short)), System.Runtime.InteropServices.Guid("914934E7-5A91-11CF-8700-00AA0060263B")> _
    Friend Interface ScaleEffect
        
        <System.Runtime.InteropServices.DispId(2001)> ReadOnly Property Application() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Application
        
        <System.Runtime.InteropServices.DispId(2002)> ReadOnly Property Parent() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)> Object
        
        ''' <summary>
        ''' ByX and ByY form one pair, FromX and FromY another, and ToX and ToY the third. Every
        ''' property is set through its own server call.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(2003)> Property ByX() As Single
        
        <System.Runtime.InteropServices.DispId(2004)> Property ByY() As Single
        
        <System.Runtime.InteropServices.DispId(2005)> Property FromX() As Single
        
        <System.Runtime.InteropServices.DispId(2006)> Property FromY() As Single
        
        ''' <summary>
        ''' ToX and ToY need no brackets, unlike To on RotationEffect, because neither name is a VB
        ''' keyword.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(2007)> Property ToX() As Single
        
        <System.Runtime.InteropServices.DispId(2008)> Property ToY() As Single
        
    End Interface
    
End Namespace
