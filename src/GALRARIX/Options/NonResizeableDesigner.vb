Imports System.Windows.Forms.Design

Namespace GALRARIX.General
''' <summary>
''' Form designer for the option pickers, which size themselves: it offers no resize handles.
''' </summary>
Friend Class NonResizeableDesigner
    Inherits ControlDesigner

    Public Overrides ReadOnly Property SelectionRules() As SelectionRules
        Get
            Return MyBase.SelectionRules And Not SelectionRules.AllSizeable
        End Get
    End Property
End Class
End Namespace

Namespace GALRARIX.Options.General
Friend Class NonResizeableDesigner
    Inherits GALRARIX.General.NonResizeableDesigner
End Class
End Namespace
