' Stand-in for PowerPoint automation (Microsoft.Office.Interop.PowerPoint; PowerPoint is a host
' program that cannot be had here). A plain, windowless stand-in for what
' GALRARIX/Common/PowerPointShow.vb, PowerPointSlides.vb and PresentationWindow.vb call: it keeps
' the open presentations, their slide show settings and each show's position, state and bounds.
' It reads no slide content, so an opened file shows as one slide. Below it, the declarations
' that src/Microsoft/Office/Interop/PowerPoint names and nobody declares.
Option Strict On
Option Explicit On

Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.PowerPoint

    ''' <summary>
    ''' Members take 0 and 1 here, whereas PowerPoint numbers ppWindowNormal 1 and ppWindowMinimized
    ''' 2, so a value cast to or from Integer does not match PowerPoint's.
    ''' </summary>
    Friend Enum PpWindowState
        ppWindowNormal
        ppWindowMinimized
    End Enum
    Friend Enum PpSlideShowAdvanceMode
        ppSlideShowManualAdvance
        ppSlideShowUseSlideTimings
    End Enum
    Friend Enum PpSlideShowType
        ppShowTypeWindow
        ppShowTypeKiosk
    End Enum
    Friend Enum PpSlideShowState
        ppSlideShowRunning
        ppSlideShowPaused
        ppSlideShowDone
    End Enum

    Friend Class Application
        Public ReadOnly Presentations As New Presentations
        Public ReadOnly Assistant As New Assistant
        Public WindowState As PpWindowState = PpWindowState.ppWindowNormal
        ''' <summary>The stand-in has no window of its own, so its handle is 0.</summary>
        Public ReadOnly HWND As Integer = 0

        Public Sub Quit()
            For Each oPresentation As Presentation In Presentations.ToArray()
                oPresentation.Close()
            Next
        End Sub
    End Class

    Friend Class Assistant
        Public [On] As Boolean
    End Class

    Friend Class Presentations
        Implements IEnumerable
        Private ReadOnly m_oOpen As New List(Of Presentation)

        ''' <summary>
        ''' ReadOnly, Untitled and WithWindow are ignored here, and a missing file gives
        ''' FileNotFoundException, whereas PowerPoint honours those arguments and reports a failed
        ''' open as a COMException.
        ''' </summary>
        Public Function Open(ByVal FileName As String, Optional ByVal [ReadOnly] As MsoTriState = MsoTriState.msoFalse, Optional ByVal Untitled As MsoTriState = MsoTriState.msoFalse, Optional ByVal WithWindow As MsoTriState = MsoTriState.msoTrue) As Presentation
            If Not IO.File.Exists(FileName) Then Throw New IO.FileNotFoundException("PowerPoint could not open the file.", FileName)
            Dim oPresentation As New Presentation(Me, FileName)
            m_oOpen.Add(oPresentation)
            Return oPresentation
        End Function

        Friend Sub Remove(ByVal oPresentation As Presentation)
            m_oOpen.Remove(oPresentation)
        End Sub

        Friend Function ToArray() As Presentation()
            Return m_oOpen.ToArray()
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_oOpen.ToArray().GetEnumerator()
        End Function
    End Class

    Friend Class Presentation
        Private ReadOnly m_oOwner As Presentations
        Public ReadOnly FullName As String
        Public ReadOnly Slides As New Slides
        Public ReadOnly SlideShowSettings As SlideShowSettings

        Friend Sub New(ByVal Owner As Presentations, ByVal FileName As String)
            m_oOwner = Owner
            FullName = FileName
            Slides.Add(New Slide)
            SlideShowSettings = New SlideShowSettings(Me)
        End Sub

        Public Sub Close()
            SlideShowSettings.ExitShow()
            m_oOwner.Remove(Me)
        End Sub
    End Class

    ''' <summary>
    ''' Indexed from 0 as a List, whereas PowerPoint's Slides collection starts at 1;
    ''' SlideShowView.Slide subtracts 1 from the show position for this reason.
    ''' </summary>
    Friend Class Slides
        Inherits List(Of Slide)
    End Class

    Friend Class Slide
        Public ReadOnly SlideShowTransition As New SlideShowTransition
    End Class

    Friend Class SlideShowTransition
        ''' <summary>Seconds the slide stays before the show advances on timings.</summary>
        Public AdvanceTime As Single
    End Class

    Friend Class SlideShowSettings
        Private ReadOnly m_oPresentation As Presentation
        Private m_oWindow As SlideShowWindow
        Public AdvanceMode As PpSlideShowAdvanceMode = PpSlideShowAdvanceMode.ppSlideShowManualAdvance
        Public LoopUntilStopped As MsoTriState = MsoTriState.msoFalse
        Public ShowType As PpSlideShowType = PpSlideShowType.ppShowTypeWindow
        Public ShowScrollbar As MsoTriState = MsoTriState.msoTrue

        Friend Sub New(ByVal oPresentation As Presentation)
            m_oPresentation = oPresentation
        End Sub

        ''' <summary>Starts the show on slide 1; a show already running is ended first.</summary>
        Public Function Run() As SlideShowWindow
            ExitShow()
            m_oWindow = New SlideShowWindow(m_oPresentation)
            Return m_oWindow
        End Function

        Friend Sub ExitShow()
            If m_oWindow IsNot Nothing Then m_oWindow.View.Exit()
            m_oWindow = Nothing
        End Sub
    End Class

    Friend Class SlideShowWindow
        Public ReadOnly Presentation As Presentation
        Public ReadOnly View As SlideShowView
        Public ReadOnly HWND As Integer = 0
        ''' <summary>
        ''' Plain fields: setting them moves or resizes nothing, unlike the bounds of PowerPoint's
        ''' slide show window.
        ''' </summary>
        Public Left, Top, Width, Height As Single

        Friend Sub New(ByVal oPresentation As Presentation)
            Presentation = oPresentation
            View = New SlideShowView(Me)
        End Sub

        ''' <summary>Reading it fails once the show has ended, as for a closed window.</summary>
        Public ReadOnly Property Active() As MsoTriState
            Get
                If View.Ended Then Throw New InvalidOperationException("The slide show window has closed.")
                Return MsoTriState.msoTrue
            End Get
        End Property
    End Class

    Friend Class SlideShowView
        Private ReadOnly m_oWindow As SlideShowWindow
        Private m_iPosition As Integer = 1
        Public State As PpSlideShowState = PpSlideShowState.ppSlideShowRunning
        Friend Ended As Boolean

        Friend Sub New(ByVal oWindow As SlideShowWindow)
            m_oWindow = oWindow
        End Sub

        Public ReadOnly Property CurrentShowPosition() As Integer
            Get
                Return m_iPosition
            End Get
        End Property

        Public ReadOnly Property Slide() As Slide
            Get
                Return m_oWindow.Presentation.Slides(m_iPosition - 1)
            End Get
        End Property

        Public Sub GotoSlide(ByVal Index As Integer, Optional ByVal ResetSlide As MsoTriState = MsoTriState.msoTrue)
            If Index < 1 OrElse Index > m_oWindow.Presentation.Slides.Count Then Throw New ArgumentOutOfRangeException("Index")
            m_iPosition = Index
        End Sub

        ''' <summary>After the last slide the show starts again when it loops, else it is done.</summary>
        Public Sub [Next]()
            If m_iPosition < m_oWindow.Presentation.Slides.Count Then
                m_iPosition += 1
            ElseIf m_oWindow.Presentation.SlideShowSettings.LoopUntilStopped <> MsoTriState.msoFalse Then
                m_iPosition = 1
            Else
                State = PpSlideShowState.ppSlideShowDone
            End If
        End Sub

        Public Sub [Exit]()
            Ended = True
            State = PpSlideShowState.ppSlideShowDone
        End Sub
    End Class

    ' Declarations the interop files name (PowerPoint.vb, Mysc.vb, the event providers).
    Friend Enum PpColorSchemeIndex
        Unknown
    End Enum
    Friend Interface CellRange
    End Interface
    Friend Interface TabStops
    End Interface
    Friend Interface PublishObject
    End Interface
    Friend Interface PresEvents
    End Interface
    Friend Interface PresEvents_Event
    End Interface
    Friend Interface OCXExtenderEvents
        Sub LostFocus()
        Sub GotFocus()
    End Interface
    Friend Delegate Sub OCXExtenderEvents_LostFocusEventHandler()
    Friend Delegate Sub OCXExtenderEvents_GotFocusEventHandler()
    Friend Interface OCXExtenderEvents_Event
        Event LostFocus As OCXExtenderEvents_LostFocusEventHandler
        Event GotFocus As OCXExtenderEvents_GotFocusEventHandler
    End Interface

End Namespace
