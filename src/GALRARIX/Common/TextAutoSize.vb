' Fits the text of a group of labels, text boxes and buttons inside their controls by picking one
' font size that every control in the group can use. For each control, a scratch copy is measured,
' and a binary search over font sizes finds about the largest size whose preferred size fits the
' client area. RefreshFont then applies the smallest of these results to every control. Text
' changes refresh at once, but size changes wait for a one-tick timer. A flag stops the refresh's
' own font changes from starting another refresh.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Namespace GALRARIX.Common

	Friend Class TextAutoSize

		Private mAllowWordWrap As Boolean = False
		Private mControlList As New List(Of Control)
		Private mAssignedFonts As New Dictionary(Of Control, Font)
		''' <summary>
		''' Set while RefreshFont assigns fonts, because a new font can resize a control and its
		''' SizeChanged would otherwise queue another refresh.
		''' </summary>
		Private m_IgnoreSizeChange As Boolean = False
		''' <summary>
		''' Delays refreshes caused by resizing, so a burst of SizeChanged events before the next
		''' tick leads to a single refresh.
		''' </summary>
		Private WithEvents m_oRefreshTimer As New Timer()

		Public Sub New(ByVal TextControls() As Control, ByVal AllowWordWrap As Boolean)

			m_oRefreshTimer.Interval = 1

			mControlList.AddRange(TextControls)

			mAllowWordWrap = AllowWordWrap

			For Each aControl As Control In TextControls

				If TypeOf aControl Is Label Then
					Dim lb As Label = CType(aControl, Label)
					' A Label passes only if AutoSize is True exactly when Dock is Fill; any other
					' pairing is rejected.
					If lb.AutoSize <> (lb.Dock = DockStyle.Fill) Then Throw New Exception("TextAutoSize: Labels must have AutoSize set to True when Dock is set to Fill OR have AutoSize set to False when Dock is not set to Fill.")
				End If

				If TypeOf aControl Is TextBox Then
					Dim tb As TextBox = CType(aControl, TextBox)
					If Not tb.Multiline Then Throw New Exception("TextAutoSize: TextBoxes cannot have Multiline set to False")
				End If

				If TypeOf aControl Is Button Then
					If AllowWordWrap Then Throw New Exception("TextAutoSize: Buttons cannot have AllowWordWrap set to True")
				End If

				AddHandler aControl.TextChanged, AddressOf TextChanged

				AddHandler aControl.SizeChanged, AddressOf SizeChanged
			Next

			' Applies the fitting size once, so the controls are right before any event fires.
			RefreshFont()

		End Sub

		Public Sub New(ByVal AllowWordWrap As Boolean, ByVal ParamArray TextControls() As Control)
			Me.New(TextControls, AllowWordWrap)
		End Sub

		Private Sub SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
			If m_IgnoreSizeChange Then Return
			m_oRefreshTimer.Enabled = True
		End Sub

		Private Sub TextChanged(ByVal sender As Object, ByVal e As EventArgs)

			RefreshFont()

		End Sub

		Public Sub RefreshFont()

			m_IgnoreSizeChange = True

			' Starts at the largest Single, so the first control's result always replaces it.
			Dim FontSize As Single = Single.MaxValue

			For Each aControl As Control In mControlList

				Dim NewSize As Single = AutoSizeTextInternal(aControl)

				FontSize = Math.Min(NewSize, FontSize)

			Next

			For Each l As Control In mControlList

				Dim OldFont As Font = Nothing
				' Only fonts this class created are found here, so a control's starting font is
				' never disposed by this loop.
				mAssignedFonts.TryGetValue(l, OldFont)

				l.Font = GetControlFontAtSize(l, FontSize)
				mAssignedFonts(l) = l.Font

				' The earlier font is disposed only after the control holds its new one.
				If OldFont IsNot Nothing AndAlso OldFont IsNot l.Font Then OldFont.Dispose()

			Next

			m_IgnoreSizeChange = False

		End Sub

		Private Function GetControlFontAtSize(ByRef LabelControl As Control, ByVal FontSize As Single)

			Dim f As Font = LabelControl.Font

			Return New Font(f.FontFamily, FontSize, f.Style, f.Unit, f.GdiCharSet, f.GdiVerticalFont)

		End Function

		Private Function AutoSizeTextInternal(ByRef LabelControl As Control) As Single

			Dim TheLabel As Label = Nothing
			Dim TheTextBox As TextBox = Nothing
			Dim TheButton As Button = Nothing

			' The text must fit inside the border: Mono's Label leaves the border out of its
			' preferred size and draws nothing when the line is taller than the client area.
			Dim OrignialControlSize As Size = LabelControl.ClientSize
			' The client height is the upper bound of the search; the lower bound is 1.
			Dim MaxFontSize As Single = OrignialControlSize.Height

			'--------------------------------------------- Create flicker free scratch control:
			Dim ScratchControl As Control = CType(Me.CloneObject(LabelControl), Control)

			Dim ScratchPanel As Control = New Panel()
			ScratchPanel.Controls.Add(ScratchControl)

			' --------------------------------- Calc Max Font Size:
			If TypeOf ScratchControl Is Label Then TheLabel = CType(ScratchControl, Label)

			If TheLabel IsNot Nothing Then

				' With wrapping on, the widest single word cannot be broken across lines, so the
				' size at which it fits caps the search.
				If mAllowWordWrap Then MaxFontSize = Me.GetLabelMaxFontSize(TheLabel, MaxFontSize, OrignialControlSize)

				' Without wrapping, the label sizes itself to one line, so its preferred size
				' shows the full unwrapped width.
				TheLabel.AutoSize = Not (mAllowWordWrap)

			End If

			'--- As an Alternative to word wrap we set control to AutoSize...

			If TypeOf ScratchControl Is Button Then TheButton = CType(ScratchControl, Button)

			If TheButton IsNot Nothing Then

				TheButton.AutoSize = Not (mAllowWordWrap)

				TheButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink

			End If

			' -------------------------------------
			If TypeOf ScratchControl Is TextBox Then

				TheTextBox = CType(ScratchControl, TextBox)

			End If

			If TheTextBox IsNot Nothing Then

				TheTextBox.Multiline = mAllowWordWrap

			End If

			Dim MinFontSize As Single = 1

			'-----------------------------------------------
			Dim result As Single = Me.AutoSizeTextInternal(ScratchControl, MinFontSize, MaxFontSize, OrignialControlSize)

			Return result

		End Function

		Private Function AutoSizeTextInternal(ByRef LabelControl As Control, ByVal FontMin As Single, ByVal FontMax As Single, ByVal OriginalControlSize As Size) As Single

			' The midpoint is tried next; for example, min 1 and max 20 try 10.5 first.
			Dim NewFontSize As Single = (FontMax + FontMin) / 2

			Dim newFont As Font = GetControlFontAtSize(LabelControl, NewFontSize)

			With LabelControl
				.Font = newFont

				Dim labelPrefSize As Size = .GetPreferredSize(.Size)

				' A size fits only if both the preferred width and the preferred height stay
				' within the original client size. Too big moves FontMax down to the midpoint, and
				' fitting moves FontMin up. The search stops once the range is 1 or less. From 1
				' to 3, 2 fits, then 2.5 fails with range 1, so FontMin 2 is returned.
				If Not (labelPrefSize.Width <= OriginalControlSize.Width AndAlso labelPrefSize.Height <= OriginalControlSize.Height) Then
					If (FontMax - FontMin > 1.0F) Then
						Return Me.AutoSizeTextInternal(LabelControl, FontMin, NewFontSize, OriginalControlSize)
					Else
						Return FontMin
					End If
				Else
					If (FontMax - FontMin > 1.0F) Then
						Return Me.AutoSizeTextInternal(LabelControl, NewFontSize, FontMax, OriginalControlSize)
					Else
						Return NewFontSize
					End If
				End If
			End With

		End Function

		''' <summary> Calculate the max font size by looping through each word and setting its size to the max until it wraps. </summary>
		''' <param name="TheLabel">          The label object of which the size should be calculated </param>
		Private Function GetLabelMaxFontSize(ByVal TheLabel As Label, ByVal InitialMaxFontSize As Single, ByVal OriginalControlSize As Size) As Single

			Dim NarrowestWord As String = ""
			Dim WidthOfNarrowestWordTemp As Long = 0
			Dim EntireOriginalString As String = TheLabel.Text
			Dim OriginalAutoSize As Boolean = TheLabel.AutoSize

			' AutoSize makes Width follow the text, so each word's width can be read back.
			TheLabel.AutoSize = True

			Dim words As String() = Split(TheLabel.Text, " ")

			' Words are compared at a fixed size of 100, and NarrowestWord ends up holding the
			' word with the greatest width.
			TheLabel.Font = GetControlFontAtSize(TheLabel, 100)

			For Each word As String In words

				TheLabel.Text = word

				If TheLabel.Width > WidthOfNarrowestWordTemp Then

					WidthOfNarrowestWordTemp = TheLabel.Width
					NarrowestWord = word

				End If

			Next

			TheLabel.Text = NarrowestWord

			' The same binary search runs with only that word as the text.
			Dim MaxFontSize As Single = AutoSizeTextInternal(TheLabel, 1.0F, InitialMaxFontSize, OriginalControlSize)

			' Text and AutoSize are restored, but the font stays at the last trial size; the
			' caller's search sets its own font at each step.
			TheLabel.Text = EntireOriginalString

			TheLabel.AutoSize = OriginalAutoSize

			Return MaxFontSize

		End Function

		Public Property AllowWordWrap As Boolean
			Get
				Return mAllowWordWrap
			End Get
			Set(ByVal Value As Boolean)

				If Value Then

					For Each aControl As Control In mControlList

						' Turning wrapping on is refused if any registered control is a Button,
						' which matches the constructor's rule.
						If TypeOf aControl Is Button Then Throw New Exception("TextAutoSize: Buttons cannot have AllowWordWrap set to True")

					Next

				End If

				mAllowWordWrap = Value

				RefreshFont()

			End Set
		End Property

		Private Function CloneObject(ByRef Original As Object) As Object

			' Needs a parameterless constructor. Then every public property that can be read and
			' written is copied, apart from the skipped names below.
			Dim Clone As Object = Activator.CreateInstance(Original.GetType())

			For Each p In Original.GetType().GetProperties()
				' check if we can read and write to that property
				If p.CanRead AndAlso p.CanWrite Then
					' check of we should skip it
					Select Case p.Name
						' Position, docking, parent and identity are left out, so the copy keeps
						' the original's size and text settings without joining its parent or
						' being laid out by the scratch panel.
						Case "Bounds", "Location", "Top", "Left", "Name", "Dock", "Parent", "Region", "Site", "WindowTarget"
							Continue For
					End Select

					Try
						' A property that throws when it is read or set is skipped, and the copy
						' goes on.
						p.SetValue(Clone, p.GetValue(Original, Nothing), Nothing)
					Catch ex As Exception
						' handle any objects/types you want to ignore here
					End Try
				End If
			Next

			Return Clone
		End Function

		Private Sub m_oRefreshTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_oRefreshTimer.Tick
			' Turned off before refreshing, so each burst of resizes triggers one refresh.
			m_oRefreshTimer.Enabled = False
			RefreshFont()
		End Sub

		Public Sub Destroy()

			For Each aControl As Control In mControlList

				RemoveHandler aControl.TextChanged, AddressOf TextChanged

				RemoveHandler aControl.SizeChanged, AddressOf SizeChanged

			Next

			' After clearing, RefreshFont loops over nothing and changes no font.
			mControlList.Clear()

		End Sub

	End Class

End Namespace
