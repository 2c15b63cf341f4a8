' Keeps a form above other windows while StayOnTop is True. It sets the form's TopMost flag and
' runs a background loop that calls BringToFront on the UI thread about every 10 ms. Setting
' StayOnTop to False cancels the loop. The completed handler restarts it if StayOnTop was set back
' to True while the old loop was still ending. Closing the form turns StayOnTop off.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace GALRARIX.Common

	Friend Class TopMost

		Delegate Sub SetForegroundDelegate()
		Dim WithEvents mForm As Form
		Dim WithEvents MyBG As New BackgroundWorker

		Dim MyForeGroundDelegate As SetForegroundDelegate
		Dim mStayOnTop As Boolean

		Public Sub New(ByVal TheForm As Form, ByVal StayOnTop As Boolean)
			mForm = TheForm
			mStayOnTop = StayOnTop

			MyForeGroundDelegate = New SetForegroundDelegate(AddressOf SetForeground)
			mForm.TopMost = mStayOnTop
			MyBG.WorkerSupportsCancellation = True

			If mStayOnTop Then MyBG.RunWorkerAsync()
		End Sub

		Public Property StayOnTop() As Boolean
			Get
				Return mStayOnTop
			End Get
			Set(ByVal value As Boolean)
				If (mStayOnTop <> value) Then
					mStayOnTop = value
					mForm.TopMost = mStayOnTop

					Select Case value
						Case True
							' If the old loop is still ending, it is not started here;
							' RunWorkerCompleted restarts it.
							If Not MyBG.IsBusy Then MyBG.RunWorkerAsync()
						Case False
							MyBG.CancelAsync()
					End Select

				End If
			End Set
		End Property

		Public Sub SetForeground()
			mForm.BringToFront()
			Application.DoEvents()
		End Sub

		Private Sub MyBG_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles MyBG.DoWork

			While (mStayOnTop And Not (MyBG.CancellationPending))
				If mForm.Created Then

					Try
						' Invoke runs BringToFront on the form's UI thread. A form disposed during
						' the loop throws ObjectDisposedException, which is ignored.
						mForm.Invoke(Me.MyForeGroundDelegate)
					Catch ex As ObjectDisposedException

					End Try

					Application.DoEvents()
					System.Threading.Thread.Sleep(10)
				End If
			End While

		End Sub

		Private Sub MyBG_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles MyBG.RunWorkerCompleted
			If mStayOnTop AndAlso Not MyBG.IsBusy Then MyBG.RunWorkerAsync()
		End Sub

		Private Sub mForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles mForm.FormClosed
			Me.StayOnTop = False
		End Sub

		Private Sub mForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mForm.Load
			mForm.TopMost = mStayOnTop
		End Sub

	End Class

End Namespace
