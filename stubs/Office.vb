' Stand-in for the parts of the Office core interop assembly (Microsoft.Office.Core) that
' src/Microsoft/Office/Core, the PowerPoint interop files and the PowerPoint stand-in name and
' nobody declares: the command bar button and its events, the command bars' update event, and the
' Mso enums. Declarations only.
Option Strict Off
Option Explicit On

Namespace Microsoft.Office.Core

    ''' <summary>Office's three-state flag; msoTrue is -1 so that it converts to Boolean True.</summary>
    Friend Enum MsoTriState
        msoTrue = -1
        msoFalse = 0
        msoCTrue = 1
    End Enum
    Friend Enum MsoColorType
        Unknown
    End Enum
    Friend Enum MsoThemeColorIndex
        Unknown
    End Enum
    Friend Enum MsoAnimCommandType
        Unknown
    End Enum

    Friend Interface CommandBarButton
    End Interface

    Friend Interface _CommandBarButtonEvents
        Sub Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)
    End Interface
    Friend Delegate Sub _CommandBarButtonEvents_ClickEventHandler(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)
    Friend Interface _CommandBarButtonEvents_Event
        Event Click As _CommandBarButtonEvents_ClickEventHandler
    End Interface

    Friend Interface _CommandBarsEvents
        Sub OnUpdate()
    End Interface
    Friend Delegate Sub _CommandBarsEvents_OnUpdateEventHandler()
    Friend Interface _CommandBarsEvents_Event
        Event OnUpdate As _CommandBarsEvents_OnUpdateEventHandler
    End Interface

End Namespace
