' Drives one PowerPoint instance that shows a single presentation file in every registered host
' form, and advances those shows together on a half-second timer. Setting SlideShowPath starts
' PowerPoint once, minimized, and reopens each form's show through its PresentationWindow. The
' shows stay paused, so slide changes come from SlideAdvance calling Next on the first live show
' and moving the others to match. Showing only decides whether that timer may advance; turning it
' off also pauses each show and resets the timing state.
Imports System.Drawing
Imports System.Threading
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Microsoft.VisualBasic

Namespace GALRARIX.Common
Partial Class PowerPointSlides
    ''' <summary>
    ''' Ticks every 500 ms once the constructor finds PowerPoint registered; PowerPointStart turns
    ''' it off while a new file loads and back on afterwards.
    ''' </summary>
    Friend WithEvents tmrSlideAdvancer As New Windows.Forms.Timer
    Friend oPPT As Microsoft.Office.Interop.PowerPoint.Application
    Friend objPresSet As Microsoft.Office.Interop.PowerPoint.Presentations
    ''' <summary>
    ''' Show position each window reopens at; set to 1 for a new file and captured from the live
    ''' show on a forced reload.
    ''' </summary>
    Friend CurrentSlide As Long = 1
    ''' <summary>
    ''' Time the current slide was first seen by SlideAdvance; Nothing is the zero DateTime.
    ''' </summary>
    Friend SwitchedToNewSlide As DateTime = Nothing
    ''' <summary>
    ''' Position seen on the previous tick; 0 after hiding, so the next tick sees a different
    ''' position and restarts the clock.
    ''' </summary>
    Friend PrevSlideNumber As Integer
    Private mSlideShowPath As String = ""
    Private mSlideShowRunning As Boolean = False
    Public PresentationWindows As New List(Of PresentationWindow)
    Public Event HideStart()
    Public Event ShowStart()


    Public Sub Reload()
        ' Forces every window to exit and reopen its show at its current position.
        For f As Long = 0 To PresentationWindows.Count - 1
            Dim Form As System.Windows.Forms.Form = PresentationWindows(f).mForm
            ShowWindow(Form, True)
        Next
    End Sub

    Public Sub AddWindow(ByVal mForm As Form)
        Dim NewPres As New PresentationWindow(mForm, Me)
        PresentationWindows.Add(NewPres)
        ' Opens the show at once only if a presentation collection already exists; otherwise the
        ' window waits for SlideShowPath.
        ShowWindow(mForm)
    End Sub

    Public Sub ShowWindow(ByVal mForm As Form, Optional ForceReload As Boolean = False)
        PresentationWindowFromForm(mForm).ShowWindow(ForceReload)
    End Sub

    Public Sub HideWindow(ByVal mForm As Form)
        PresentationWindowFromForm(mForm).HideWindow()
    End Sub

    Private Function PresentationWindowFromForm(ByVal mForm As Windows.Forms.Form) As PresentationWindow
        For f As Long = 0 To PresentationWindows.Count - 1
            Dim Form As System.Windows.Forms.Form = PresentationWindows(f).mForm
            If Form.Equals(mForm) Then Return PresentationWindows(f)
        Next
        Throw New Exception("PresentationWindowFromForm: cannot find form.")
    End Function

    Friend Function SlideShowWinFromForm(ByVal mForm As Windows.Forms.Form) As Microsoft.Office.Interop.PowerPoint.SlideShowWindow
        For f As Long = 0 To PresentationWindows.Count - 1
            Dim Form As System.Windows.Forms.Form = PresentationWindows(f).mForm
            If mForm.Equals(Form) Then Return PresentationWindows(f).SlideShowWin
        Next
        Throw New Exception("SlideShowWinFromForm: cannot find form.")
    End Function

    Public Sub New()
        ' Without PowerPoint the timer is never enabled, so no advancing ever runs.
        If IsPowerPointInstalled() = False Then Exit Sub
        tmrSlideAdvancer.Interval = 500

        tmrSlideAdvancer.Enabled = True
    End Sub

    Public Shared Function IsPowerPointInstalled() As Boolean
        ' Determines if PowerPoint application has 
        ' been installed on the client PC.

        ' Call function that checks registry to make sure that PowerPoint
        ' is installed in a way that supports Automation.
        Return (CheckPowerPointAutomation)
    End Function

    Private Shared Function CheckPowerPointAutomation() As Boolean
        ' Determines if the Automation server for 
        ' PowerPoint application is properly registered in the 
        ' client registry.
        Dim OA As Object
        ' Read-only open of the ProgID key under HKEY_CLASSES_ROOT; a missing key gives Nothing.
        OA = Registry.ClassesRoot.OpenSubKey("PowerPoint.Application", False)

        If (OA Is Nothing) = False Then
            OA.Close()
            Return (True)
        Else
            Return (False)
        End If
    End Function


    Public Sub Show()
        Showing = True
    End Sub

    Public Sub Hide()
        Showing = False
    End Sub

    Public Property Showing As Boolean
        Get
            Return mSlideShowRunning
        End Get
        Set(ByVal value As Boolean)
            If value Then
                ' Listeners hear ShowStart before the flag is set, and HideStart before any window
                ' is touched.
                RaiseEvent ShowStart()
                mSlideShowRunning = True
            Else
                RaiseEvent HideStart()
                For f As Long = 0 To PresentationWindows.Count - 1
                    Dim Form As System.Windows.Forms.Form = PresentationWindows(f).mForm
                    Form.BringToFront()
                Next

                Try
                    For f As Long = 0 To PresentationWindows.Count - 1
                        Dim Form As System.Windows.Forms.Form = PresentationWindows(f).mForm
                        Dim SSW As Microsoft.Office.Interop.PowerPoint.SlideShowWindow = SlideShowWinFromForm(Form)
                        If IsNothing(SSW) = False Then
                            Try
                                ' Reading Active throws if the show behind this window has ended,
                                ' which skips the pause for it.
                                Dim q As Boolean = SSW.Active
                                SSW.View.State = Microsoft.Office.Interop.PowerPoint.PpSlideShowState.ppSlideShowPaused
                            Catch ex As Exception
                            End Try
                        End If
                    Next
                Catch ex As Exception
                    HideSlideShow()
                End Try
                ' Clearing timing state makes the next SlideAdvance tick time the current slide
                ' from scratch.
                SwitchedToNewSlide = Nothing
                PrevSlideNumber = 0
                mSlideShowRunning = False
            End If
        End Set
    End Property

    Public Property SlideShowPath() As String
        Get
            Return mSlideShowPath
        End Get
        Set(ByVal Value As String)
            If IsPowerPointInstalled() = False Then Exit Property
            ' Only a changed path reloads; PowerPointStart hides and reopens each window, and the
            ' ShowWindow calls after it find a show already open and do nothing more.
            If Value <> mSlideShowPath Then
                mSlideShowPath = Value
                PowerPointStart()
                For f As Long = 0 To PresentationWindows.Count - 1
                    Dim Form As System.Windows.Forms.Form = PresentationWindows(f).mForm
                    ShowWindow(Form)
                Next
            End If
        End Set
    End Property

    Friend Shared Function GetPointBounds(ByVal Bounds As Rectangle, ByVal MyForm As Form) As RectangleF
        Dim X As New RectangleF
        Dim Rs As Graphics = MyForm.CreateGraphics()
        ' Converts pixels to points (1/72 inch) with the form's DPI; for example a 960-pixel width
        ' at 96 DPI gives 960*72/96 = 720 points, the unit the slide show window's size and
        ' position use.
        X.Y = Bounds.Top * 72 / Rs.DpiY
        X.X = Bounds.Left * 72 / Rs.DpiX
        X.Width = Bounds.Width * 72 / Rs.DpiX
        X.Height = Bounds.Height * 72 / Rs.DpiY
        Rs.Dispose()
        Return X
    End Function

    Friend Sub PowerPointStart()
        Static LastSlideShowPath As String = ""
        If IsPowerPointInstalled() = False Then Exit Sub
        If My.Computer.FileSystem.FileExists(mSlideShowPath) = True Then
            ' A path different from the remembered one stops the timer and restarts from slide 1.
            If LastSlideShowPath <> mSlideShowPath Then
                tmrSlideAdvancer.Enabled = False
                CurrentSlide = 1
            End If
            If IsNothing(oPPT) Then
                ' PowerPoint is launched once and reused; it is minimized and its Presentations
                ' collection cached for PresentationWindow.ShowWindow.
                oPPT = New Microsoft.Office.Interop.PowerPoint.Application
                Try
                    oPPT.Assistant.On = False
                Catch ex As Exception
                End Try
                oPPT.WindowState = Microsoft.Office.Interop.PowerPoint.PpWindowState.ppWindowMinimized
                objPresSet = oPPT.Presentations
            End If
            For f As Long = 0 To PresentationWindows.Count - 1
                Dim Form As System.Windows.Forms.Form = PresentationWindows(f).mForm
                ' Each window's hide is waited for before reopening, so the old show is closed
                ' before the new file opens.
                PresentationWindowFromForm(Form).HideWindow(True)
                PresentationWindowFromForm(Form).ShowWindow()
            Next
            tmrSlideAdvancer.Enabled = True
        Else
            ' With no file at the path, every window's show is closed on a background thread.
            For f As Long = 0 To PresentationWindows.Count - 1
                Dim Form As System.Windows.Forms.Form = PresentationWindows(f).mForm
                PresentationWindowFromForm(Form).HideWindow()
            Next
        End If
    End Sub

    Friend Sub PowerPointStop()
        If IsNothing(oPPT) = False Then
            objPresSet = Nothing
            oPPT.Quit()
            oPPT = Nothing
        End If
    End Sub

    Friend Sub HideSlideShow()
        If IsPowerPointInstalled() = False Then Exit Sub
    End Sub

    Private Function SlideShowWindowFromRunningSlideShow() As Microsoft.Office.Interop.PowerPoint.SlideShowWindow
        ' Returns the first registered window whose show still answers Active; Nothing if none do,
        ' which makes SlideAdvance skip the tick.
        For f As Long = 0 To PresentationWindows.Count - 1
            Dim Form As System.Windows.Forms.Form = PresentationWindows(f).mForm
            Dim SSW As Microsoft.Office.Interop.PowerPoint.SlideShowWindow = SlideShowWinFromForm(Form)
            If IsNothing(SSW) = False Then
                Try
                    Dim q As Boolean = SSW.Active
                    Return SSW
                Catch ex As Exception
                End Try
            End If
        Next
        Return Nothing
    End Function

    Private Sub tmrSlideAdvancer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSlideAdvancer.Tick
        SlideAdvance()
    End Sub

    Sub SlideAdvance()
        If IsPowerPointInstalled() = False Then Exit Sub
        Dim SlideShowWin = SlideShowWindowFromRunningSlideShow()
        If IsNothing(SlideShowWin) Then
            Return
        End If

        Dim CurrentSlideShowSlideNumber As Integer
        CurrentSlideShowSlideNumber = SlideShowWin.View.CurrentShowPosition

        Dim AdvanceSlideNow As Boolean = False
        If PrevSlideNumber = CurrentSlideShowSlideNumber Then
            Dim d As TimeSpan = Now.Subtract(SwitchedToNewSlide)
            Dim TotalSlideTime As Double = d.TotalSeconds
            ' Elapsed time is reduced by one tick (0.5 s) plus 0.5 s before comparing; with a
            ' 5-second AdvanceTime, 6.2 s elapsed gives 5.2 and advances, while 5.8 s gives 4.8
            ' and waits.
            Dim AllowedSlideTime As Double = TotalSlideTime - (tmrSlideAdvancer.Interval / 1000) - 0.5 ' - 0.5 seconds to counteract some of the inevitable lost time.

            Dim DesiredSlideTime As Single
            Try
                ' The slide's own transition timing is the target; any COM failure here abandons
                ' the tick.
                DesiredSlideTime = SlideShowWin.View.Slide.SlideShowTransition.AdvanceTime
            Catch ex As Exception
                HideSlideShow()
                MsgBox("a2")
                Exit Sub
            End Try

            If AllowedSlideTime > DesiredSlideTime Then
                ' While hidden the clock still restarts each period, but the show does not move.
                If mSlideShowRunning Then
                    Try
                        SlideShowWin.View.Next()
                        AdvanceSlideNow = True
                    Catch ex As Exception
                        HideSlideShow()
                        MsgBox("a3")
                        Exit Sub
                    End Try
                End If
                SwitchedToNewSlide = DateTime.Now
            End If
        Else
            ' A new slide position starts its clock on the tick it is first seen.
            SwitchedToNewSlide = DateTime.Now
        End If
        ' Re-read after Next so the stored position and the sync below use the slide just moved
        ' to.
        CurrentSlideShowSlideNumber = SlideShowWin.View.CurrentShowPosition
        PrevSlideNumber = CurrentSlideShowSlideNumber

        If AdvanceSlideNow Then
            For f As Long = 0 To PresentationWindows.Count - 1
                Dim Form As System.Windows.Forms.Form = PresentationWindows(f).mForm
                Dim SSW As Microsoft.Office.Interop.PowerPoint.SlideShowWindow = SlideShowWinFromForm(Form)
                If IsNothing(SSW) = False Then
                    Try
                        Dim A As Boolean = SSW.Active
                        ' Other windows jump straight to the leader's position, so all shows stay
                        ' on the same slide.
                        If SSW.View.CurrentShowPosition <> CurrentSlideShowSlideNumber Then
                            SSW.View.GotoSlide(CurrentSlideShowSlideNumber)
                        End If
                    Catch ex As Exception
                        ' A window whose show has closed is skipped.
                    End Try
                End If
            Next
        End If
    End Sub
End Class
End Namespace
