' Shows at most one of a list of fill-docked panels at a time, like a stack of pages. Assigning
' Panels replaces both the tracked list and the child controls, then reshows the current panel.
' Assigning CurrentPanel raises CurrentPanelChanging, switches visibility, and then raises
' CurrentPanelChanged. Scaling is done panel by panel in ScaleControl instead of through the base
' class's child-scaling pass.
Option Strict On
Option Explicit On
Imports System.Windows.Forms

Namespace GALRARIX.Common
Partial Friend Class PanelStack

#Region "Private Members"
    Private mCurrentPanel As PanelStackPanel
    'flat array to hold the stack list
    Private mPanelList As New List(Of PanelStackPanel)
#End Region

#Region "Events"

    Public Event CurrentPanelChanging(ByVal PreviousPanel As PanelStackPanel, ByVal NewPanel As PanelStackPanel)
    Public Event CurrentPanelChanged(ByVal PreviousPanel As PanelStackPanel, ByVal NewPanel As PanelStackPanel)

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' The chosen panel is made visible in a first pass and the others are hidden in a second, so
    ''' the listed panels are never all hidden in between. Passing Nothing, or a panel not in the
    ''' list, hides every listed panel.
    ''' </summary>
    Private Sub ShowPanel(ByVal NewPanel As PanelStackPanel)
        For Each oPanel As PanelStackPanel In mPanelList
            If oPanel Is NewPanel Then
                oPanel.Visible = True
            End If
        Next
        For Each oPanel As PanelStackPanel In mPanelList
            If Not oPanel Is NewPanel Then
                oPanel.Visible = False
            End If
        Next
    End Sub

#End Region

#Region "Public Member Functions"

#Region "Constructors"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region "Panel Maintenance Properties and Methods"

    ''' <summary>
    ''' The getter returns a new array, so changing it does not change the stack. The setter clears
    ''' every child control, not only earlier panels. It then docks each new panel to fill the stack
    ''' so they overlap, and if no current panel is set, all of them are hidden.
    ''' </summary>
    Public Property Panels() As PanelStackPanel()
        Get
            Return mPanelList.ToArray
        End Get
        Set(ByVal Value As PanelStackPanel())
            'clear any current panels from the collection and then clear the actual controls.
            mPanelList.Clear()
            'add the new panels.
            mPanelList.AddRange(Value)
            Me.Controls.Clear()
            Me.Controls.AddRange(Value)
            For Each oPanel As PanelStackPanel In mPanelList
                oPanel.Dock = DockStyle.Fill
            Next
            'finally show the panel assigned.
            ShowPanel(CurrentPanel)
        End Set
    End Property

#End Region

#Region "Panel Usage Properties"

    ''' <summary>
    ''' Assigning Nothing, or the panel that is already current, changes nothing and raises no
    ''' events, so once a panel is set it cannot be cleared this way. Both events receive the same
    ''' previous and new panels. CurrentPanelChanging fires before the field and visibility change.
    ''' </summary>
    Public Property CurrentPanel() As PanelStackPanel
        Get
            Return mCurrentPanel
        End Get
        Set(ByVal Value As PanelStackPanel)
            Dim oPreviousPanel As PanelStackPanel = mCurrentPanel
            Dim oNewPanel As PanelStackPanel = Value
            Dim bChanged As Boolean = (Value IsNot mCurrentPanel)
            If bChanged = True AndAlso IsNothing(Value) = False Then
                RaiseEvent CurrentPanelChanging(oPreviousPanel, oNewPanel)
                mCurrentPanel = Value
                ShowPanel(oNewPanel)
                RaiseEvent CurrentPanelChanged(oPreviousPanel, oNewPanel)
            End If
        End Set
    End Property

#End Region

#End Region

    ''' <summary>
    ''' Because ScaleChildren returns False, the base class does not scale the children. Each panel
    ''' is therefore scaled here by the same factor before the stack scales itself.
    ''' </summary>
    Protected Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)
        For Each oPanel As PanelStackPanel In mPanelList
            oPanel.Scale(factor)
        Next
        MyBase.ScaleControl(factor, specified)
    End Sub

    Protected Overrides ReadOnly Property ScaleChildren() As Boolean
        Get
            Return False
        End Get
    End Property

End Class


''' <summary>
''' Re-exposes the protected DoubleBuffered property as public, so code outside a panel can turn
''' double buffering on or off.
''' </summary>
Friend Class PanelStackPanel
    Inherits Panel
    Public Shadows Property DoubleBuffered() As Boolean
        Get
            Return MyBase.DoubleBuffered
        End Get
        Set(ByVal Value As Boolean)
            MyBase.DoubleBuffered = Value
        End Set
    End Property
End Class
End Namespace
