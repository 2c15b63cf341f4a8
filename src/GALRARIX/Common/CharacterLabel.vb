' Shows only the longest leading part of a stored full string that fits in the label's width.
' TextFull holds the full string, and each set of it, and each change to size, font, padding,
' region or style, reruns the truncation. The truncation copies this label's properties onto
' lblSizing, binary-searches a prefix length by measuring lblSizing's PreferredWidth, and writes
' that prefix to the base Text. AutoSize is forced off so the width stays fixed.
Option Explicit On
Option Strict On
Imports System.Windows.Forms

Namespace GALRARIX.Common
Class CharacterLabel
    Inherits Label

    ''' <summary>
    ''' Full, untruncated text; the base Text only ever receives a prefix of it.
    ''' </summary>
    Private m_sText As String = "CharacterLabel"
    Public Property TextFull() As String
        Get
            Return m_sText
        End Get
        Set(ByVal value As String)
            m_sText = value
            SetLimitedBaseText()
        End Set
    End Property


    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            MyBase.Text = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overrides Property AutoSize() As Boolean
        Get
            Return MyBase.AutoSize
        End Get
        Set(ByVal value As Boolean)
            ' The incoming value is ignored and False stored, since growing to fit the text would
            ' make truncation pointless.
            MyBase.AutoSize = False
        End Set
    End Property

    Private Sub SetLimitedBaseText()
        Dim CharacterLength As Integer = FindNumberOfCharacters()
        Dim NewText As String

        ' Mid$ with a length of 0 yields an empty string, so a label too narrow for one character
        ' shows nothing.
        NewText = Mid$(m_sText, 1, CharacterLength)

        MyBase.Text = NewText
    End Sub

    ''' <summary>
    ''' Binary search over prefix lengths, with minimum starting at 0. Example: 10 characters where
    ''' 6 fit: guess 5 fits (minimum 5), guess 7 fails (maximum 6), the loop stops, and 6 fits, so 6
    ''' is returned.
    ''' </summary>
    Private Function FindNumberOfCharacters() As Integer
        Dim minimum As Integer = 0
        Dim maximum As Integer = m_sText.Length
        ' Copying first makes lblSizing measure with this label's font, padding and other
        ' settings.
        CloneLabelProperties()

        While maximum - minimum > 1
            Dim newguess As Integer = (minimum + maximum) \ 2
            If CharacterLengthFits(newguess) Then
                minimum = newguess
            Else
                ' newguess is known not to fit, so it is excluded from the range.
                maximum = newguess - 1
            End If

        End While

        If CharacterLengthFits(maximum) Then
            Return maximum
        End If

        Return minimum
    End Function

    Private Function CharacterLengthFits(ByVal CharacterLength As Integer) As Boolean
        lblSizing.Text = Mid$(m_sText, 1, CharacterLength)
        Return lblSizing.PreferredWidth <= Width
    End Function

    Public Sub New()
        InitializeComponent()
        Me.AutoSize = False
        Me.Size = New Drawing.Size(100, 30)
        SetLimitedBaseText()
    End Sub

    Private Sub CharacterLabel_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ClientSizeChanged
        SetLimitedBaseText()
    End Sub

    Private Sub CharacterLabel_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        SetLimitedBaseText()
    End Sub

    Private Sub CharacterLabel_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PaddingChanged
        SetLimitedBaseText()
    End Sub

    Private Sub CharacterLabel_RegionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.RegionChanged
        SetLimitedBaseText()
    End Sub

    Private Sub CharacterLabel_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        SetLimitedBaseText()
    End Sub

    Private Sub CloneLabelProperties()
        Dim colPropArray As System.Reflection.PropertyInfo() = GetType(System.Windows.Forms.Label).GetProperties
        For Each MyPropertyInfo As System.Reflection.PropertyInfo In colPropArray
            If MyPropertyInfo.CanRead AndAlso _
                MyPropertyInfo.CanWrite Then
                Select Case MyPropertyInfo.Name
                    ' Position, docking, parent, name and site-related properties are not copied
                    ' onto lblSizing.
                    Case "Bounds", "Location", "Top", "Left", "Name", "Dock", "Parent", "Region", "Site", "WindowTarget"

                    Case Else
                        ' Any property whose get or set throws is skipped, keeping lblSizing's
                        ' existing value.
                        Try
                            MyPropertyInfo.SetValue(lblSizing, MyPropertyInfo.GetValue(Me, Nothing), Nothing)
                        Catch ex As Exception

                        End Try
                End Select
            End If
        Next
    End Sub

    Private Sub CharacterLabel_StyleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.StyleChanged
        SetLimitedBaseText()
    End Sub
End Class
End Namespace
