' Stand-in for the parts of the VBA editor interop assembly (Microsoft.Vbe.Interop) that
' src/Microsoft/Vbe/Interop names and nobody declares: the command bar control's click event, its
' delegate and sink helper. Declarations only.
Option Strict Off
Option Explicit On

Namespace Microsoft.Vbe.Interop

    ''' <summary>The Office command bar button, as the editor's events hand it on.</summary>
    Friend Interface CommandBarButton
        Inherits Microsoft.Office.Core.CommandBarButton
    End Interface

    Friend Delegate Sub _dispCommandBarControlEvents_ClickEventHandler(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)
    Friend Interface _dispCommandBarControlEvents_Event
        Event Click As _dispCommandBarControlEvents_ClickEventHandler
    End Interface
    Friend NotInheritable Class _dispCommandBarControlEvents_SinkHelper
        Public m_dwCookie As Integer
        Public m_ClickDelegate As _dispCommandBarControlEvents_ClickEventHandler
    End Class

End Namespace
