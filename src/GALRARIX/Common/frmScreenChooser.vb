' Shows one button per screen option, with its description beside it when it has one, and records
' the clicked option in ScreenChosen. Initialize must run before the form is shown: it fills the
' table row by row, then gives all buttons one shared size. ScreenChosen stays Nothing when the
' form is closed with the none button. That button only exists when choosing none is allowed;
' otherwise the user cannot close the form without picking an option.
Namespace GALRARIX.Common
Friend Class frmScreenChooser

    Private m_oScreenChosen As ScreenChooserOption = Nothing
    Private m_CanChooseNone As Boolean

    Public ReadOnly Property ScreenChosen As ScreenChooserOption
        Get
            Return m_oScreenChosen
        End Get
    End Property

    Friend Sub Initialize(ByVal Title As String, ByVal Heading As String, ByVal CanChooseNone As Boolean, ByVal NoneText As String, ByVal ScreenOptions As ScreenChooserOptionList)
        Dim oButtons As New List(Of Button)
        Dim bHaveAnyDescriptions As Boolean = False
        Me.Text = Title
        lblHeading.Text = Heading
        lblHeading.Visible = (Heading <> "")
        m_CanChooseNone = CanChooseNone
        btnClose.Visible = CanChooseNone
        Me.ControlBox = CanChooseNone
        btnClose.Text = NoneText
        tlpOptions.RowCount = ScreenOptions.Count
        For X As Integer = 0 To ScreenOptions.Count - 1
            Dim oScreenOption As ScreenChooserOption = ScreenOptions(X)
            InitializeScreenOption(X, oScreenOption, oButtons, bHaveAnyDescriptions)
        Next
        SizeButtons(oButtons)
        ' With no description in any row, the label column is dropped and the table holds only the
        ' buttons.
        If Not bHaveAnyDescriptions Then tlpOptions.ColumnCount = 1
    End Sub

    Private Sub InitializeScreenOption(ByVal RowIndex As Integer, ByVal ScreenOption As ScreenChooserOption, ByVal ButtonList As List(Of Button), ByRef HaveAnyDescriptions As Boolean)
        Dim eCallback As ButtonCallback

        ' Clears any earlier choice, so a form that is initialized again starts with nothing
        ' chosen.
        m_oScreenChosen = Nothing
        Dim oButton As New Button()
        Me.tlpOptions.Controls.Add(oButton, 0, RowIndex)
        With oButton
            .Text = ScreenOption.Name
            .Padding = New System.Windows.Forms.Padding(8, 5, 5, 6)
            .Margin = New System.Windows.Forms.Padding(0, 10, 0, 10)
            .Anchor = AnchorStyles.None
            .AutoSize = True
            .Font = btnClose.Font
        End With
        ButtonList.Add(oButton)

        ' Each button gets its own callback object holding its option, because the Click handler's
        ' arguments do not say which option the button stands for.
        eCallback = New ButtonCallback(ScreenOption, Me)
        AddHandler oButton.Click, AddressOf eCallback.ButtonClick

        Dim bHaveDescription As Boolean = (ScreenOption.Description <> "")
        HaveAnyDescriptions = HaveAnyDescriptions Or bHaveDescription
        If bHaveDescription Then
            Dim oLabel As New Label()
            Me.tlpOptions.Controls.Add(oLabel, 1, RowIndex)
            With oLabel
                .Text = ScreenOption.Description
                .AutoSize = True
                .Anchor = AnchorStyles.Left
                .Margin = New System.Windows.Forms.Padding(10, 10, 0, 10)
                .Font = btnClose.Font
            End With
        End If
    End Sub

    ''' <summary>
    ''' As a nested class, it can call the form's private OptionSelected.
    ''' </summary>
    Private Class ButtonCallback

        Private m_oScreenOption As ScreenChooserOption
        Private m_oChooserForm As frmScreenChooser

        Public Sub New(ByVal ScreenOption As ScreenChooserOption, ByVal ChooserForm As frmScreenChooser)
            m_oScreenOption = ScreenOption
            m_oChooserForm = ChooserForm
        End Sub

        Public Sub ButtonClick(ByVal sender As Object, ByVal e As EventArgs)
            m_oChooserForm.OptionSelected(m_oScreenOption)
        End Sub

    End Class

    ''' <summary>
    ''' Reads the auto-sized width and height of each button and takes the largest of each. It then
    ''' turns AutoSize off and applies that size to all of them, so the widest and tallest captions
    ''' set the size of every button.
    ''' </summary>
    Private Sub SizeButtons(ByVal ButtonList As List(Of Button))
        Dim oSize As Size = Size.Empty
        For Each oButton As Button In ButtonList
            If oButton.Width > oSize.Width Then oSize.Width = oButton.Width
            If oButton.Height > oSize.Height Then oSize.Height = oButton.Height
        Next
        For Each oButton As Button In ButtonList
            With oButton
                .AutoSize = False
                .Size = oSize
            End With
        Next
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub OptionSelected(ByVal ScreenOption As ScreenChooserOption)
        ' The choice is stored before Close, so the FormClosing check sees it and does not cancel.
        m_oScreenChosen = ScreenOption
        Me.Close()
    End Sub

    Private Sub frmScreenChooser_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only user closes are blocked; closes for other reasons, such as Windows shutting down,
        ' go through even with nothing chosen.
        If Not m_CanChooseNone AndAlso (m_oScreenChosen Is Nothing) AndAlso (e.CloseReason = CloseReason.UserClosing) Then
            e.Cancel = True
        End If
    End Sub

End Class
End Namespace
