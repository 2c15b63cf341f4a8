' Stand-in for the parts of the Excel interop assembly that src/Microsoft/Office/Interop/Excel
' names and nobody declares: the application and refresh event interfaces, their delegates and
' sink helpers. Declarations only. The provider files say nothing of the application events'
' arguments, so those delegates take none; the refresh ones follow the RaiseEvent lists.
' (The workbook automation stand-in used by the import is stubs/ExcelAutomation.vb.)
Option Strict Off
Option Explicit On

Namespace Microsoft.Office.Interop.Excel

    ''' <summary>The add_/remove_ pairs AppEvents_EventProvider implements, one pair per event.</summary>
    Friend Interface AppEvents_Event
        Sub add_WorkbookAfterXmlExport(ByVal param0 As AppEvents_WorkbookAfterXmlExportEventHandler)
        Sub remove_WorkbookAfterXmlExport(ByVal param0 As AppEvents_WorkbookAfterXmlExportEventHandler)
        Sub add_WorkbookBeforeXmlExport(ByVal param0 As AppEvents_WorkbookBeforeXmlExportEventHandler)
        Sub remove_WorkbookBeforeXmlExport(ByVal param0 As AppEvents_WorkbookBeforeXmlExportEventHandler)
        Sub add_WorkbookAfterXmlImport(ByVal param0 As AppEvents_WorkbookAfterXmlImportEventHandler)
        Sub remove_WorkbookAfterXmlImport(ByVal param0 As AppEvents_WorkbookAfterXmlImportEventHandler)
        Sub add_WorkbookBeforeXmlImport(ByVal param0 As AppEvents_WorkbookBeforeXmlImportEventHandler)
        Sub remove_WorkbookBeforeXmlImport(ByVal param0 As AppEvents_WorkbookBeforeXmlImportEventHandler)
        Sub add_WorkbookSync(ByVal param0 As AppEvents_WorkbookSyncEventHandler)
        Sub remove_WorkbookSync(ByVal param0 As AppEvents_WorkbookSyncEventHandler)
        Sub add_WorkbookPivotTableOpenConnection(ByVal param0 As AppEvents_WorkbookPivotTableOpenConnectionEventHandler)
        Sub remove_WorkbookPivotTableOpenConnection(ByVal param0 As AppEvents_WorkbookPivotTableOpenConnectionEventHandler)
        Sub add_WorkbookPivotTableCloseConnection(ByVal param0 As AppEvents_WorkbookPivotTableCloseConnectionEventHandler)
        Sub remove_WorkbookPivotTableCloseConnection(ByVal param0 As AppEvents_WorkbookPivotTableCloseConnectionEventHandler)
        Sub add_SheetPivotTableUpdate(ByVal param0 As AppEvents_SheetPivotTableUpdateEventHandler)
        Sub remove_SheetPivotTableUpdate(ByVal param0 As AppEvents_SheetPivotTableUpdateEventHandler)
        Sub add_SheetFollowHyperlink(ByVal param0 As AppEvents_SheetFollowHyperlinkEventHandler)
        Sub remove_SheetFollowHyperlink(ByVal param0 As AppEvents_SheetFollowHyperlinkEventHandler)
        Sub add_WindowDeactivate(ByVal param0 As AppEvents_WindowDeactivateEventHandler)
        Sub remove_WindowDeactivate(ByVal param0 As AppEvents_WindowDeactivateEventHandler)
        Sub add_WindowActivate(ByVal param0 As AppEvents_WindowActivateEventHandler)
        Sub remove_WindowActivate(ByVal param0 As AppEvents_WindowActivateEventHandler)
        Sub add_WindowResize(ByVal param0 As AppEvents_WindowResizeEventHandler)
        Sub remove_WindowResize(ByVal param0 As AppEvents_WindowResizeEventHandler)
        Sub add_WorkbookAddinUninstall(ByVal param0 As AppEvents_WorkbookAddinUninstallEventHandler)
        Sub remove_WorkbookAddinUninstall(ByVal param0 As AppEvents_WorkbookAddinUninstallEventHandler)
        Sub add_WorkbookAddinInstall(ByVal param0 As AppEvents_WorkbookAddinInstallEventHandler)
        Sub remove_WorkbookAddinInstall(ByVal param0 As AppEvents_WorkbookAddinInstallEventHandler)
        Sub add_WorkbookNewSheet(ByVal param0 As AppEvents_WorkbookNewSheetEventHandler)
        Sub remove_WorkbookNewSheet(ByVal param0 As AppEvents_WorkbookNewSheetEventHandler)
        Sub add_WorkbookBeforePrint(ByVal param0 As AppEvents_WorkbookBeforePrintEventHandler)
        Sub remove_WorkbookBeforePrint(ByVal param0 As AppEvents_WorkbookBeforePrintEventHandler)
        Sub add_WorkbookBeforeSave(ByVal param0 As AppEvents_WorkbookBeforeSaveEventHandler)
        Sub remove_WorkbookBeforeSave(ByVal param0 As AppEvents_WorkbookBeforeSaveEventHandler)
        Sub add_WorkbookBeforeClose(ByVal param0 As AppEvents_WorkbookBeforeCloseEventHandler)
        Sub remove_WorkbookBeforeClose(ByVal param0 As AppEvents_WorkbookBeforeCloseEventHandler)
        Sub add_WorkbookDeactivate(ByVal param0 As AppEvents_WorkbookDeactivateEventHandler)
        Sub remove_WorkbookDeactivate(ByVal param0 As AppEvents_WorkbookDeactivateEventHandler)
        Sub add_WorkbookActivate(ByVal param0 As AppEvents_WorkbookActivateEventHandler)
        Sub remove_WorkbookActivate(ByVal param0 As AppEvents_WorkbookActivateEventHandler)
        Sub add_WorkbookOpen(ByVal param0 As AppEvents_WorkbookOpenEventHandler)
        Sub remove_WorkbookOpen(ByVal param0 As AppEvents_WorkbookOpenEventHandler)
        Sub add_SheetChange(ByVal param0 As AppEvents_SheetChangeEventHandler)
        Sub remove_SheetChange(ByVal param0 As AppEvents_SheetChangeEventHandler)
        Sub add_SheetCalculate(ByVal param0 As AppEvents_SheetCalculateEventHandler)
        Sub remove_SheetCalculate(ByVal param0 As AppEvents_SheetCalculateEventHandler)
        Sub add_SheetDeactivate(ByVal param0 As AppEvents_SheetDeactivateEventHandler)
        Sub remove_SheetDeactivate(ByVal param0 As AppEvents_SheetDeactivateEventHandler)
        Sub add_SheetActivate(ByVal param0 As AppEvents_SheetActivateEventHandler)
        Sub remove_SheetActivate(ByVal param0 As AppEvents_SheetActivateEventHandler)
        Sub add_SheetBeforeRightClick(ByVal param0 As AppEvents_SheetBeforeRightClickEventHandler)
        Sub remove_SheetBeforeRightClick(ByVal param0 As AppEvents_SheetBeforeRightClickEventHandler)
        Sub add_SheetBeforeDoubleClick(ByVal param0 As AppEvents_SheetBeforeDoubleClickEventHandler)
        Sub remove_SheetBeforeDoubleClick(ByVal param0 As AppEvents_SheetBeforeDoubleClickEventHandler)
        Sub add_SheetSelectionChange(ByVal param0 As AppEvents_SheetSelectionChangeEventHandler)
        Sub remove_SheetSelectionChange(ByVal param0 As AppEvents_SheetSelectionChangeEventHandler)
        Sub add_NewWorkbook(ByVal param0 As AppEvents_NewWorkbookEventHandler)
        Sub remove_NewWorkbook(ByVal param0 As AppEvents_NewWorkbookEventHandler)
    End Interface

    ''' <summary>
    ''' Unlike Excel's interop, these delegates take no arguments: there the workbook events pass
    ''' the Workbook, and the sheet events pass the sheet, so handlers written against these
    ''' signatures will not match the real ones.
    ''' </summary>
    Friend Delegate Sub AppEvents_WorkbookAfterXmlExportEventHandler()
    Friend Delegate Sub AppEvents_WorkbookBeforeXmlExportEventHandler()
    Friend Delegate Sub AppEvents_WorkbookAfterXmlImportEventHandler()
    Friend Delegate Sub AppEvents_WorkbookBeforeXmlImportEventHandler()
    Friend Delegate Sub AppEvents_WorkbookSyncEventHandler()
    Friend Delegate Sub AppEvents_WorkbookPivotTableOpenConnectionEventHandler()
    Friend Delegate Sub AppEvents_WorkbookPivotTableCloseConnectionEventHandler()
    Friend Delegate Sub AppEvents_SheetPivotTableUpdateEventHandler()
    Friend Delegate Sub AppEvents_SheetFollowHyperlinkEventHandler()
    Friend Delegate Sub AppEvents_WindowDeactivateEventHandler()
    Friend Delegate Sub AppEvents_WindowActivateEventHandler()
    Friend Delegate Sub AppEvents_WindowResizeEventHandler()
    Friend Delegate Sub AppEvents_WorkbookAddinUninstallEventHandler()
    Friend Delegate Sub AppEvents_WorkbookAddinInstallEventHandler()
    Friend Delegate Sub AppEvents_WorkbookNewSheetEventHandler()
    Friend Delegate Sub AppEvents_WorkbookBeforePrintEventHandler()
    Friend Delegate Sub AppEvents_WorkbookBeforeSaveEventHandler()
    ''' <summary>
    ''' In Excel's interop this handler gets the closing Workbook and a ByRef Cancel flag that can
    ''' stop the close; here it gets neither.
    ''' </summary>
    Friend Delegate Sub AppEvents_WorkbookBeforeCloseEventHandler()
    Friend Delegate Sub AppEvents_WorkbookDeactivateEventHandler()
    Friend Delegate Sub AppEvents_WorkbookActivateEventHandler()
    Friend Delegate Sub AppEvents_WorkbookOpenEventHandler()
    ''' <summary>
    ''' In Excel's interop this handler gets the changed sheet and the Range that changed; here it
    ''' gets nothing.
    ''' </summary>
    Friend Delegate Sub AppEvents_SheetChangeEventHandler()
    Friend Delegate Sub AppEvents_SheetCalculateEventHandler()
    Friend Delegate Sub AppEvents_SheetDeactivateEventHandler()
    Friend Delegate Sub AppEvents_SheetActivateEventHandler()
    Friend Delegate Sub AppEvents_SheetBeforeRightClickEventHandler()
    Friend Delegate Sub AppEvents_SheetBeforeDoubleClickEventHandler()
    Friend Delegate Sub AppEvents_SheetSelectionChangeEventHandler()
    Friend Delegate Sub AppEvents_NewWorkbookEventHandler()

    ''' <summary>
    ''' This stub has fields only. Excel's interop sink helper also has one method per event that
    ''' calls the matching delegate when it is set, so nothing here ever invokes these delegates.
    ''' </summary>
    Friend NotInheritable Class AppEvents_SinkHelper
        Public m_dwCookie As Integer
        Public m_WorkbookAfterXmlExportDelegate As AppEvents_WorkbookAfterXmlExportEventHandler
        Public m_WorkbookBeforeXmlExportDelegate As AppEvents_WorkbookBeforeXmlExportEventHandler
        Public m_WorkbookAfterXmlImportDelegate As AppEvents_WorkbookAfterXmlImportEventHandler
        Public m_WorkbookBeforeXmlImportDelegate As AppEvents_WorkbookBeforeXmlImportEventHandler
        Public m_WorkbookSyncDelegate As AppEvents_WorkbookSyncEventHandler
        Public m_WorkbookPivotTableOpenConnectionDelegate As AppEvents_WorkbookPivotTableOpenConnectionEventHandler
        Public m_WorkbookPivotTableCloseConnectionDelegate As AppEvents_WorkbookPivotTableCloseConnectionEventHandler
        Public m_SheetPivotTableUpdateDelegate As AppEvents_SheetPivotTableUpdateEventHandler
        Public m_SheetFollowHyperlinkDelegate As AppEvents_SheetFollowHyperlinkEventHandler
        Public m_WindowDeactivateDelegate As AppEvents_WindowDeactivateEventHandler
        Public m_WindowActivateDelegate As AppEvents_WindowActivateEventHandler
        Public m_WindowResizeDelegate As AppEvents_WindowResizeEventHandler
        Public m_WorkbookAddinUninstallDelegate As AppEvents_WorkbookAddinUninstallEventHandler
        Public m_WorkbookAddinInstallDelegate As AppEvents_WorkbookAddinInstallEventHandler
        Public m_WorkbookNewSheetDelegate As AppEvents_WorkbookNewSheetEventHandler
        Public m_WorkbookBeforePrintDelegate As AppEvents_WorkbookBeforePrintEventHandler
        Public m_WorkbookBeforeSaveDelegate As AppEvents_WorkbookBeforeSaveEventHandler
        Public m_WorkbookBeforeCloseDelegate As AppEvents_WorkbookBeforeCloseEventHandler
        Public m_WorkbookDeactivateDelegate As AppEvents_WorkbookDeactivateEventHandler
        Public m_WorkbookActivateDelegate As AppEvents_WorkbookActivateEventHandler
        Public m_WorkbookOpenDelegate As AppEvents_WorkbookOpenEventHandler
        Public m_SheetChangeDelegate As AppEvents_SheetChangeEventHandler
        Public m_SheetCalculateDelegate As AppEvents_SheetCalculateEventHandler
        Public m_SheetDeactivateDelegate As AppEvents_SheetDeactivateEventHandler
        Public m_SheetActivateDelegate As AppEvents_SheetActivateEventHandler
        Public m_SheetBeforeRightClickDelegate As AppEvents_SheetBeforeRightClickEventHandler
        Public m_SheetBeforeDoubleClickDelegate As AppEvents_SheetBeforeDoubleClickEventHandler
        Public m_SheetSelectionChangeDelegate As AppEvents_SheetSelectionChangeEventHandler
        Public m_NewWorkbookDelegate As AppEvents_NewWorkbookEventHandler
    End Class

    Friend Interface RefreshEvents_Event
        Event BeforeRefresh As RefreshEvents_BeforeRefreshEventHandler
        Event AfterRefresh As RefreshEvents_AfterRefreshEventHandler
    End Interface
    Friend Delegate Sub RefreshEvents_BeforeRefreshEventHandler(ByRef Cancel As Boolean)
    Friend Delegate Sub RefreshEvents_AfterRefreshEventHandler(ByVal Success As Boolean)
    ''' <summary>
    ''' The delegate signatures above match Excel's refresh events. This helper, though, has no
    ''' methods to forward BeforeRefresh and AfterRefresh, unlike the interop's, so its delegates
    ''' are never called.
    ''' </summary>
    Friend NotInheritable Class RefreshEvents_SinkHelper
        Public m_dwCookie As Integer
        Public m_BeforeRefreshDelegate As RefreshEvents_BeforeRefreshEventHandler
        Public m_AfterRefreshDelegate As RefreshEvents_AfterRefreshEventHandler
    End Class

End Namespace
