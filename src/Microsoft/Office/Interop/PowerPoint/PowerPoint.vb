Imports System
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.PowerPoint
#Region "COM Type Library Imported Interfaces"

    ''' <summary>
    ''' Dispatchable, dual and hidden (TypeLibType 4176 = 4096 + 64 + 16). As a ComImport dual
    ''' interface it is called through its vtable, so members must stay in this order; inserting or
    ''' moving one shifts every later slot and calls the wrong method. GetEnumerator uses DispId -4,
    ''' the standard new-enum id, and the custom marshaler wraps the returned IEnumVARIANT as an
    ''' IEnumerator so For Each works.
    ''' </summary>
    <ComImport(), Guid("91493450-5A91-11CF-8700-00AA0060263B"), TypeLibType(4176S)> _
    Friend Interface Collection
        Inherits System.Collections.IEnumerable

        ''' <summary>
        ''' Supports the GetEnumerator method, which supports the For…Each construct of Visual Basic 
        ''' </summary>
        <System.Runtime.InteropServices.TypeLibFuncAttribute(1S),  _
         System.Runtime.InteropServices.DispIdAttribute(-4)> _
        Shadows Function GetEnumerator() As  _
            <MarshalAs(UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> System.Collections.IEnumerator

        ''' <summary>
        ''' Restricted (TypeLibFunc 1) and returns a VARIANT, so the caller gets an Object to cast;
        ''' the typed default Item in the derived collections is the usual accessor.
        ''' </summary>
        <System.Runtime.InteropServices.DispIdAttribute(10),  _
         System.Runtime.InteropServices.TypeLibFuncAttribute(1S)> _
        Function _Index(<[In]()> Index As Integer) As  _
            <MarshalAs(UnmanagedType.Struct)> Object

        <DispId(11)> _
        ReadOnly Property Count() As Integer

    End Interface

    ''' <summary>
    ''' By, From and To are read-only; a color is changed by setting members on the returned
    ''' ColorFormat, not by replacing it. To is bracketed because it is a Visual Basic keyword.
    ''' </summary>
    <ComImport(), TypeLibType(4288S), Guid("914934E6-5A91-11CF-8700-00AA0060263B")> _
    Friend Interface ColorEffect

        <DispId(2001)> _
        ReadOnly Property Application() As <MarshalAs(UnmanagedType.Interface)> Application

        <DispId(2002)> _
        ReadOnly Property Parent() As <MarshalAs(UnmanagedType.IDispatch)> Object

        <DispId(2003)> _
        ReadOnly Property By() As <MarshalAs(UnmanagedType.Interface)> ColorFormat

        <DispId(2004)> _
        ReadOnly Property From() As <MarshalAs(UnmanagedType.Interface)> ColorFormat

        <DispId(2005)> _
        ReadOnly Property [To]() As <MarshalAs(UnmanagedType.Interface)> ColorFormat
    End Interface

    ''' <summary>
    ''' DefaultMember("RGB") pairs with DispId 0 on RGB, so a late-bound read of the object with no
    ''' member name returns RGB.
    ''' </summary>
    <ComImport(),  _
     TypeLibType(4288S),  _
     System.Reflection.DefaultMember("RGB"),  _
     Guid("91493452-5A91-11CF-8700-00AA0060263B")> _
    Friend Interface ColorFormat


        ''' <summary>
        ''' Unlike the sibling interfaces, Application here comes back as IDispatch, so it must be
        ''' cast to Application before typed use.
        ''' </summary>
        <DispId(2001)> _
        ReadOnly Property Application() As <MarshalAs(UnmanagedType.IDispatch)> Object


        <DispId(2002)> _
        ReadOnly Property Creator() As Integer


        ''' <summary>
        ''' Parent uses DispId 1 here, not 2002 as elsewhere; ids are per interface and must be kept
        ''' as declared.
        ''' </summary>
        <DispId(1)> _
        ReadOnly Property Parent() As <MarshalAs(UnmanagedType.IDispatch)> Object


        ''' <summary>
        ''' MsoRGBType packs red in the low byte, then green, then blue: red 255, green 128, blue 0
        ''' gives 255 + 128 * 256 = 33023.
        ''' </summary>
        <ComAliasName("Microsoft.Office.Core.MsoRGBType"), DispId(0)> _
        Property RGB() As <ComAliasName("Microsoft.Office.Core.MsoRGBType")> Integer


        <DispId(101)> _
        ReadOnly Property [Type]() As MsoColorType


        <DispId(2003)> _
        Property SchemeColor() As PpColorSchemeIndex


        <DispId(103)> _
        Property TintAndShade() As Single


        <DispId(104)> _
        Property ObjectThemeColor() As MsoThemeColorIndex

    End Interface

    ''' <summary>
    ''' COM interop does not place inherited interface members in a derived vtable, so
    ''' GetEnumerator, _Index and Count from Collection are redeclared here with Shadows, first and
    ''' in the same order. Flags 4288 = 4096 + 128 + 64: dispatchable, nonextensible, dual.
    ''' </summary>
    <ComImport(), TypeLibType(4288S), Guid("9149346F-5A91-11CF-8700-00AA0060263B")> _
    Friend Interface ColorScheme
        Inherits Collection

        ''' <summary>
        ''' Supports the GetEnumerator method, which supports the For…Each construct of Visual Basic 
        ''' </summary>
        <System.Runtime.InteropServices.TypeLibFuncAttribute(1S),  _
         System.Runtime.InteropServices.DispIdAttribute(-4)> _
        Shadows Function GetEnumerator() As  _
            <MarshalAs(UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> System.Collections.IEnumerator

        <System.Runtime.InteropServices.TypeLibFuncAttribute(1S),  _
         System.Runtime.InteropServices.DispIdAttribute(10)> _
        Shadows Function _Index(<[In]()> Index As Integer) As  _
            <MarshalAs(UnmanagedType.Struct)> Object

        ''' <summary>
        ''' Count is redeclared with Shadows so it keeps its slot after _Index in this vtable;
        ''' ColorSchemes, Columns and Comments follow the same rule.
        ''' </summary>
        <DispId(11)> _
        Shadows ReadOnly Property Count() As Integer


        <DispId(2001)> _
        ReadOnly Property Application() As <MarshalAs(UnmanagedType.Interface)> Application


        <DispId(2002)> _
        ReadOnly Property Parent() As <MarshalAs(UnmanagedType.IDispatch)> Object


        ''' <summary>
        ''' Returns the color of the scheme for the specified color index.
        ''' </summary>
        ''' <param name="SchemeColor"> parameter
        ''' Required PpColorSchemeIndex - which color the object is returning information about.
        ''' </param>
        <System.Runtime.InteropServices.DispIdAttribute(0)> _
        Default ReadOnly Property Colors(<[In]()> SchemeColor As PpColorSchemeIndex) As  _
            <MarshalAs(UnmanagedType.Interface)> RGBColor


        ''' <summary>
        ''' Deletes a ColorScheme object.
        ''' </summary>
        <System.Runtime.InteropServices.DispIdAttribute(2003)> _
        Sub Delete()
    End Interface

    ''' <summary>
    ''' Add takes an optional ColorScheme; leaving it out passes Nothing, which marshals as a null
    ''' interface pointer.
    ''' </summary>
    <ComImport(), TypeLibType(4288S), Guid("9149346E-5A91-11CF-8700-00AA0060263B")> _
    Friend Interface ColorSchemes
        Inherits Collection

        ''' <summary>
        ''' Supports the GetEnumerator method, which supports the For…Each construct of Visual Basic 
        ''' </summary>
        <System.Runtime.InteropServices.TypeLibFuncAttribute(1S),  _
         System.Runtime.InteropServices.DispIdAttribute(-4)> _
        Shadows Function GetEnumerator() As  _
            <MarshalAs(UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> System.Collections.IEnumerator

        ''' <summary>
        ''' Returns a ColorScheme object.
        ''' </summary>
        ''' <param name="Index"> parameter
        ''' Required. The index number represents the object's position within the collection.</param>
        <System.Runtime.InteropServices.DispIdAttribute(10),  _
         System.Runtime.InteropServices.TypeLibFuncAttribute(1S)> _
        Shadows Function _Index(<[In]()> Index As Integer) As  _
            <MarshalAs(UnmanagedType.Struct)> Object

        <DispId(11)> _
        Shadows ReadOnly Property Count() As Integer


        <DispId(2001)> _
        ReadOnly Property Application() As <MarshalAs(UnmanagedType.Interface)> Application


        <DispId(2002)> _
        ReadOnly Property Parent() As <MarshalAs(UnmanagedType.IDispatch)> Object


        ''' <summary>
        ''' Returns a single ColorScheme object.
        ''' </summary>
        ''' <param name="Index">parameter
        ''' Required Integer. The index number represents the object's position within the collection.
        ''' </param>
        <System.Runtime.InteropServices.DispIdAttribute(0)> _
        Default ReadOnly Property Item(<[In]()> Index As Integer) As  _
            <MarshalAs(UnmanagedType.Interface)> ColorScheme


        ''' <summary>
        ''' Adds a color scheme to the collection.
        ''' </summary>
        ''' <param name="Scheme">
        ''' Optional ColorScheme.
        ''' </param>
        ''' <returns>Returns a ColorScheme object.</returns>
        <System.Runtime.InteropServices.DispIdAttribute(2003)> _
        Function Add(<[In]()> <MarshalAs(UnmanagedType.Interface)> Optional ByVal Scheme As ColorScheme = Nothing) As  _
            <MarshalAs(UnmanagedType.Interface)> ColorScheme
    End Interface

    <ComImport(), TypeLibType(4288S), Guid("914934C5-5A91-11CF-8700-00AA0060263B")> _
    Friend Interface Column

        <DispId(2001)> _
        ReadOnly Property Application() As <MarshalAs(UnmanagedType.Interface)> Application


        <DispId(2002)> _
        ReadOnly Property Parent() As <MarshalAs(UnmanagedType.IDispatch)> Object


        <DispId(2003)> _
        ReadOnly Property Cells() As <MarshalAs(UnmanagedType.Interface)> CellRange


        <DispId(2004)> _
        Sub [Select]()


        <DispId(2005)> _
        Sub Delete()


        <DispId(2006)> _
        Property Width() As Single

    End Interface

    ''' <summary>
    ''' Add's BeforeColumn defaults to -1. Over a vtable call that -1 is sent as a real argument,
    ''' not as a missing VARIANT, so the server receives -1 whenever the argument is left out.
    ''' </summary>
    <ComImport(), TypeLibType(4288S), Guid("914934C4-5A91-11CF-8700-00AA0060263B")> _
    Friend Interface Columns
        Inherits Collection

        ''' <summary>
        ''' Supports the GetEnumerator method, which supports the For…Each construct of Visual Basic 
        ''' </summary>
        <System.Runtime.InteropServices.DispIdAttribute(-4),  _
         System.Runtime.InteropServices.TypeLibFuncAttribute(1S)> _
        Shadows Function GetEnumerator() As  _
            <MarshalAs(UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> System.Collections.IEnumerator

        ''' <summary>
        ''' Returns a Column object.
        ''' </summary>
        ''' <param name="Index">parameter
        ''' Required. The index number represents the object's position within the collection.</param>
        <System.Runtime.InteropServices.DispIdAttribute(10),  _
         System.Runtime.InteropServices.TypeLibFuncAttribute(1S)> _
        Shadows Function _Index(<[In]()> Index As Integer) As  _
            <MarshalAs(UnmanagedType.Struct)> Object


        <DispId(11)> _
        Shadows ReadOnly Property Count() As Integer


        <DispId(2001)> _
        ReadOnly Property Application() As <MarshalAs(UnmanagedType.Interface)> Application


        <DispId(2002)> _
        ReadOnly Property Parent() As <MarshalAs(UnmanagedType.IDispatch)> Object


        ''' <summary>
        ''' Returns a single Column object.
        ''' </summary>
        ''' <param name="Index">parameter
        ''' Required Integer
        ''' The column index to be returned.</param>
        <System.Runtime.InteropServices.DispIdAttribute(0)> _
        Default ReadOnly Property Item(<[In]()> Index As Integer) As  _
            <MarshalAs(UnmanagedType.Interface)> Column


        ''' <summary>
        ''' Adds a column to a table.
        ''' </summary>
        ''' <param name="BeforeColumn">
        ''' Optional Integer
        ''' The ordered position of the new column. If blank, the new column is added to the end of the table.
        ''' </param>
        ''' <returns>Returns a Column object.</returns>
        <DispId(2003)> _
        Function Add(<[In]()> Optional ByVal BeforeColumn As Integer = -1) As  _
            <MarshalAs(UnmanagedType.Interface)> Column
    End Interface

    <ComImport(), TypeLibType(4288S), Guid("914934EF-5A91-11CF-8700-00AA0060263B")> _
    Friend Interface CommandEffect

        <DispId(2001)> _
        ReadOnly Property Application() As <MarshalAs(UnmanagedType.Interface)> Application


        <DispId(2002)> _
        ReadOnly Property Parent() As <MarshalAs(UnmanagedType.IDispatch)> Object


        <DispId(2003)> _
        Property [Type]() As MsoAnimCommandType


        ''' <summary>
        ''' Command is exchanged as a BSTR.
        ''' </summary>
        <DispId(2004)> _
        Property Command() As <MarshalAs(UnmanagedType.BStr)> String

    End Interface

    <ComImport(), TypeLibType(4288S), Guid("914934D5-5A91-11CF-8700-00AA0060263B")> _
    Friend Interface Comment

        <DispId(2001)> _
        ReadOnly Property Application() As <MarshalAs(UnmanagedType.Interface)> Application


        <DispId(2002)> _
        ReadOnly Property Parent() As <MarshalAs(UnmanagedType.IDispatch)> Object


        <DispId(2003)> _
        ReadOnly Property Author() As <MarshalAs(UnmanagedType.BStr)> String


        <DispId(2004)> _
        ReadOnly Property AuthorInitials() As <MarshalAs(UnmanagedType.BStr)> String


        <DispId(2005)> _
        ReadOnly Property Text() As <MarshalAs(UnmanagedType.BStr)> String


        ''' <summary>
        ''' The server's OLE DATE is marshaled to a .NET Date.
        ''' </summary>
        <DispId(2006)> _
        ReadOnly Property DateTime() As Date


        <DispId(2007)> _
        ReadOnly Property AuthorIndex() As Integer


        <DispId(2008)> _
        ReadOnly Property Left() As Single


        <DispId(2009)> _
        ReadOnly Property Top() As Single

        <DispId(2010)> _
        Sub Delete()
    End Interface


    ''' <summary>
    ''' Add sends Left and Top as Single and Author, AuthorInitials and Text as BSTR, in that order.
    ''' Left and Top on Comment are read-only, so a comment's position is fixed by that call.
    ''' </summary>
    <ComImport(), TypeLibType(4288S), Guid("914934D4-5A91-11CF-8700-00AA0060263B")> _
    Friend Interface Comments
        Inherits Collection

        ''' <summary>
        ''' Supports the GetEnumerator method, which supports the For…Each construct of Visual Basic 
        ''' </summary>
        <System.Runtime.InteropServices.TypeLibFuncAttribute(1S),  _
         System.Runtime.InteropServices.DispIdAttribute(-4)> _
        Shadows Function GetEnumerator() As  _
            <MarshalAs(UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> System.Collections.IEnumerator

        ''' <summary>
        ''' Returns a Comment object.
        ''' </summary>
        ''' <param name="Index">parameter
        ''' Required Integer. The index number represents the object's position within the collection.
        ''' </param>
        <System.Runtime.InteropServices.DispIdAttribute(10),  _
         System.Runtime.InteropServices.TypeLibFuncAttribute(1S)> _
        Shadows Function _Index(<[In]()> Index As Integer) As  _
            <MarshalAs(UnmanagedType.Struct)> Object


        <DispId(11)> _
        Shadows ReadOnly Property Count() As Integer


        <DispId(2001)> _
        ReadOnly Property Application() As <MarshalAs(UnmanagedType.Interface)> Application


        <DispId(2002)> _
        ReadOnly Property Parent() As <MarshalAs(UnmanagedType.IDispatch)> Object


        ''' <summary>
        ''' Returns a single Comment object.
        ''' </summary>
        ''' <param name="Index">parameter
        ''' Required Integer. Returns the comment specified by an index number. The index number represents the object's position within the collection.
        ''' </param>
        <System.Runtime.InteropServices.DispIdAttribute(0)> _
        Default ReadOnly Property Item(<[In]()> Index As Integer) As  _
            <MarshalAs(UnmanagedType.Interface)> Comment


        ''' <summary>
        ''' Adds a comment to a slide.
        ''' </summary>
        ''' <param name="Left">parameter
        ''' Required Single. The left offset of the comment, in points.</param>
        ''' <param name="Top"> parameter
        ''' Required Single. The top offset of the comment, in points.</param>
        ''' <param name="Author">parameter
        ''' Required String. author name of the comment.</param>
        ''' <param name="AuthorInitials">parameter
        ''' Required String. Initials of the comment author.</param>
        ''' <param name="Text">parameter
        ''' Required String. text of the comment.</param>
        <DispId(2003)> _
        Function Add(<[In]()> Left As Single, <[In]()> Top As  _
            Single, <[In]()> <MarshalAs(UnmanagedType.BStr)> Author As  _
            String, <[In]()> <MarshalAs(UnmanagedType.BStr)> AuthorInitials As  _
            String, <[In]()> <MarshalAs(UnmanagedType.BStr)> Text As String) As  _
            <MarshalAs(UnmanagedType.Interface)> Comment
    End Interface
#End Region
End Namespace
