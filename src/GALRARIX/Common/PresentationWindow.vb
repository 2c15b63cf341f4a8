' Ties one host form to the PowerPoint kiosk show laid over its client area. Form events drive the
' show: becoming visible or restored opens it, first showing and resizing fit it to the client
' rectangle, minimizing or hiding closes it, and closing the form removes this window from its
' owner and quits PowerPoint after the last one.
Imports System.Threading
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace GALRARIX.Common
Partial Class PowerPointSlides
    Partial Public Class PresentationWindow
        Friend WithEvents mForm As Form
        Public SlideShowWin As Microsoft.Office.Interop.PowerPoint.SlideShowWindow
        Friend PowerPointSlideShow As PowerPointSlides
        Friend objPres As Microsoft.Office.Interop.PowerPoint.Presentation
        Private WithEvents BWHideWindow As BackgroundWorker
        Public Slide As Object

        Public Sub New(ByVal TheForm As Form, ByVal SlideShow As PowerPointSlides)
            mForm = TheForm
            PowerPointSlideShow = SlideShow
        End Sub

        Private Sub mForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles mForm.FormClosed
            ' The hide is waited for, so the show is gone before removing the last window quits
            ' PowerPoint.
            HideWindow(True)
            PowerPointSlideShow.PresentationWindows.Remove(Me)
            If PowerPointSlideShow.PresentationWindows.Count <= 0 Then PowerPointSlideShow.PowerPointStop()
        End Sub

        Private Sub mForm_LocationChanged(sender As Object, e As EventArgs) Handles mForm.LocationChanged
        End Sub

        Private Sub mForm_ResizeEnd(sender As Object, e As EventArgs) Handles mForm.ResizeEnd
            SetPowerPointBounds(SlideShowWin)
        End Sub

        Friend Sub SetPowerPointBounds(ByVal SlideShowWin As Microsoft.Office.Interop.PowerPoint.SlideShowWindow)
            If PowerPointSlides.IsPowerPointInstalled = False Then Exit Sub
            ' Nothing is moved until a presentation is open for this window.
            If IsNothing(objPres) = False Then
                Dim ClientRectangle As Rectangle
                ClientRectangle = mForm.ClientRectangle
                ' The client area is taken in screen coordinates, then converted to points for the
                ' show window.
                ClientRectangle.Location = mForm.PointToScreen(ClientRectangle.Location)
                Dim Pt As RectangleF
                Pt = GetPointBounds(ClientRectangle, mForm)
                If IsNothing(SlideShowWin) = False Then
                    SlideShowWin.Width = Pt.Width
                    SlideShowWin.Height = Pt.Height
                    SlideShowWin.Top = Pt.Top
                    SlideShowWin.Left = Pt.Left
                End If
            End If
        End Sub

        Private Sub mForm_Shown(sender As Object, e As EventArgs) Handles mForm.Shown
            SetPowerPointBounds(SlideShowWin)
        End Sub

        Private Sub mForm_SizeChanged(sender As Object, e As EventArgs) Handles mForm.SizeChanged
            BoundsChanged()
        End Sub

        Private Sub BoundsChanged()
            ' Minimizing closes the show only on forms that offer a minimize box.
            If mForm.WindowState = FormWindowState.Minimized Then
                If mForm.MinimizeBox Then
                    HideWindow()
                End If
            Else
                ' cu holds the state from the previous size change; for example, Minimized then
                ' Normal reopens the show before it is fitted.
                If cu = FormWindowState.Minimized And mForm.WindowState <> FormWindowState.Minimized Then
                    ShowWindow()
                End If
                SetPowerPointBounds(SlideShowWin)
            End If
            cu = mForm.WindowState
        End Sub
        Dim cu As FormWindowState

        Friend Sub ShowWindow(Optional ByVal ForceReload As Boolean = False)
            ' Hidden forms and a PowerPoint not yet started leave the window without a show.
            If mForm.Visible = False Then Exit Sub
            If IsNothing(PowerPointSlideShow.objPresSet) Then Exit Sub
            ' Lets a hide still running finish first, so it cannot clear the show opened here.
            If IsNothing(mHideThread) = False Then mHideThread.Join()
            If ForceReload = True And IsNothing(SlideShowWin) = False Then
                ' A forced reload keeps the current position, so the reopened show resumes on the
                ' same slide.
                PowerPointSlideShow.CurrentSlide = SlideShowWin.View.CurrentShowPosition
                SlideShowWin.View.Exit()
                If IsNothing(objPres) = False Then objPres.Close()
            End If
            If (IsNothing(SlideShowWin) Or ForceReload) And My.Computer.FileSystem.FileExists(PowerPointSlideShow.mSlideShowPath) Then
                ' Open's three flags are ReadOnly, Untitled and WithWindow, all off, so the file
                ' opens with no document window of its own.
                objPres = PowerPointSlideShow.objPresSet.Open(PowerPointSlideShow.mSlideShowPath, _
                                               Microsoft.Office.Core.MsoTriState.msoFalse, _
                                               Microsoft.Office.Core.MsoTriState.msoFalse, _
                                               Microsoft.Office.Core.MsoTriState.msoFalse)
                ' Kiosk, looping and slide timings are set before Run; Run returns the show's
                ' window.
                objPres.SlideShowSettings.AdvanceMode = Microsoft.Office.Interop.PowerPoint.PpSlideShowAdvanceMode.ppSlideShowUseSlideTimings
                objPres.SlideShowSettings.LoopUntilStopped = Microsoft.Office.Core.MsoTriState.msoCTrue
                objPres.SlideShowSettings.ShowType = Microsoft.Office.Interop.PowerPoint.PpSlideShowType.ppShowTypeKiosk
                SlideShowWin = objPres.SlideShowSettings.Run()
                ' The jump is made both before and after fitting the bounds, and the show is left
                ' paused so PowerPointSlides decides when slides change.
                SlideShowWin.View.GotoSlide(PowerPointSlideShow.CurrentSlide)
                SetPowerPointBounds(SlideShowWin)
                SlideShowWin.View.GotoSlide(PowerPointSlideShow.CurrentSlide)
                SlideShowWin.View.State = Microsoft.Office.Interop.PowerPoint.PpSlideShowState.ppSlideShowPaused
                Threading.Thread.Sleep(1)
                ' Focus and z-order are handed back to the host form after the show's window
                ' appears.
                mForm.Activate()
                Threading.Thread.Sleep(1)
                mForm.Activate()
                Threading.Thread.Sleep(1)
                mForm.Focus()
                Threading.Thread.Sleep(1)
                mForm.BringToFront()
                Threading.Thread.Sleep(1)
                mForm.BringToFront()
            End If
        End Sub

        Friend Sub HideWindow(Optional ByVal ForceSynchronous As Boolean = False)
            ' Each call starts a fresh thread; only the latest is kept for ShowWindow to wait on.
            Dim X As Thread = New Thread(AddressOf HideWindowSub)
            mHideThread = X
            X.Start()
            If ForceSynchronous Then X.Join()
        End Sub
        Private mHideThread As Thread

        Private Sub mForm_VisibleChanged(sender As Object, e As EventArgs) Handles mForm.VisibleChanged
            If mForm.Visible Then ShowWindow() Else HideWindow()
        End Sub

        Private Sub HideWindowSub()
            Dim GotActive As Boolean
            Dim SS As Object
            Try
                ' Reading Active fails if the show has ended or was never opened (SlideShowWin
                ' Nothing), and then nothing is cleared.
                SS = SlideShowWin.Active
                GotActive = True
            Catch ex As Exception
            End Try
            If GotActive = True Then
                If IsNothing(objPres) = False AndAlso IsNothing(SlideShowWin) = False Then
                    Try
                        ' Exit and Close are tried separately, so one failing does not stop the
                        ' other or the clearing below.
                        SlideShowWin.View.Exit()
                    Catch ex As Exception
                    End Try
                    Try
                        objPres.Close()
                    Catch ex As Exception
                    End Try
                    ' Clearing both fields makes the next ShowWindow open a new show.
                    objPres = Nothing
                    SlideShowWin = Nothing
                End If
            End If
        End Sub

        Private Sub BWHideWindow_DoWork(sender As Object, e As DoWorkEventArgs) Handles BWHideWindow.DoWork
        End Sub
    End Class
End Class
End Namespace
