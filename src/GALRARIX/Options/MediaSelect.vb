' Options control showing a bold caption above one row with the chosen file's name and play,
' change, default and clear buttons. Every media change, whether from the Media property or from a
' button, goes through MediaChangedInternal. That method lets listeners veto the change via
' MediaChanging, then updates the label, tooltip and play button and raises MediaChanged. Text,
' width, font and scale changes rerun UpdateSize, which lays out the row and fixes the control's
' size, and outside resizes are snapped back to that size.
Imports GALRARIX.Common.MediaPlayer

Namespace GALRARIX.Options
<System.ComponentModel.Designer(GetType(General.NonResizeableDesigner))> _
Partial Friend Class MediaSelect
    Implements CommonInterfaces.ISkipChildControls
    Private m_sSelectedMedia As String
    Private m_sMediaLabel As String
    Private m_lFileNameWidth As Long
    Private m_sChangeButtonText As String
    Private m_sDefaultButtonText As String
    Private m_sClearButtonText As String
    ''' <summary>
    ''' True only while UpdateControlSize assigns Me.Size, so the SizeChanged handler can tell its
    ''' own resize from an outside one.
    ''' </summary>
    Private m_ChangingSize As Boolean
    Private m_Loaded As Boolean
    Private m_Playing As Boolean
    Private m_oCurrentSize As Size
    Private m_oScaleFactor As SizeF

    ''' <summary>
    ''' A handler can set Cancel to True to veto the change; the old media is then kept and
    ''' MediaChanged is not raised.
    ''' </summary>
    Public Event MediaChanging(ByRef sender As MediaSelect, ByVal NewMedia As String, ByRef Cancel As Boolean)
    Public Event MediaChanged(ByRef sender As MediaSelect, ByVal NewMedia As String)
    ''' <summary>
    ''' Only raised; the control does not change its media itself, so a listener must assign Media.
    ''' </summary>
    Public Event DefaultClicked(ByRef sender As MediaSelect)

    Public Property Media() As String
        Get
            Media = m_sSelectedMedia
        End Get
        Set(ByVal NewValue As String)
            MediaChangedInternal(NewValue)
        End Set
    End Property

    Public Property FileNameWidth() As Long
        Get
            FileNameWidth = m_lFileNameWidth
        End Get
        Set(ByVal NewValue As Long)
            m_lFileNameWidth = NewValue
            lblFile.Width = m_lFileNameWidth
            UpdateSize()
        End Set
    End Property

    Public Property MediaLabel() As String
        Get
            MediaLabel = m_sMediaLabel
        End Get
        Set(ByVal NewValue As String)
            m_sMediaLabel = NewValue
            lblName.Text = NewValue
            UpdateSize()
        End Set
    End Property

    Public Property ChangeButtonText() As String
        Get
            ChangeButtonText = m_sChangeButtonText
        End Get
        Set(ByVal NewValue As String)
            m_sChangeButtonText = NewValue
            cmdChange.Text = m_sChangeButtonText
            UpdateSize()
        End Set
    End Property

    Public Property DefaultButtonText() As String
        Get
            DefaultButtonText = m_sDefaultButtonText
        End Get
        Set(ByVal NewValue As String)
            m_sDefaultButtonText = NewValue
            cmdDefault.Text = m_sDefaultButtonText
            UpdateSize()
        End Set
    End Property

    Public Property ClearButtonText() As String
        Get
            ClearButtonText = m_sClearButtonText
        End Get
        Set(ByVal NewValue As String)
            m_sClearButtonText = NewValue
            cmdClear.Text = m_sClearButtonText
            UpdateSize()
        End Set
    End Property

    Public Sub ChooseMedia()
        Dim NewMedia As String
        Dim MyDialog As GALRARIX.Common.MediaPlayer
        MyDialog = New GALRARIX.Common.MediaPlayer
        ' An empty result leaves the current media untouched; any other path goes through the
        ' veto-able change path.
        NewMedia = MyDialog.PromptForFile(m_sSelectedMedia)
        If NewMedia <> "" Then
            MediaChangedInternal(NewMedia)
        End If
    End Sub

    Public Sub ClearMedia()
        MediaChangedInternal("")
    End Sub

    Public Sub PreviewMedia()
        Dim oMediaTest As New MediaSelectPreview
        oMediaTest.ShowPreview(m_sSelectedMedia)
    End Sub

    Private Function MaxSize(ByVal Size1 As Size, ByVal Size2 As Size) As Size
        ' Component-wise maximum, e.g. (120, 20) and (90, 45) give (120, 45).
        MaxSize = Size.Empty
        MaxSize.Width = Math.Max(Size1.Width, Size2.Width)
        MaxSize.Height = Math.Max(Size1.Height, Size2.Height)
    End Function

    ''' <summary>
    ''' The name sits on top; the file name and the buttons follow it in one row, 6 apart.
    ''' </summary>
    Private Sub UpdateSize()
        ' The row starts at the file label's current left edge, and each control goes 6 pixels
        ' after the previous right edge: with lblFile at Left 3 and Width 100, cmdPlay lands at X
        ' 109.
        Dim lX As Integer = lblFile.Left
        ' Starting from the caption's corner lets a caption wider than the row still widen the
        ' control.
        m_oCurrentSize = New Size(lblName.Right, lblName.Bottom)
        For Each oCtrl As Control In New Control() {lblFile, cmdPlay, cmdChange, cmdDefault, cmdClear}
            oCtrl.Location = New Point(lX, lblName.Bottom)
            lX = oCtrl.Right + 6
            m_oCurrentSize = MaxSize(m_oCurrentSize, New Size(oCtrl.Right, oCtrl.Bottom))
        Next
        UpdateControlSize()
    End Sub

    Private Sub UpdateControlSize()
        ' The flag wraps the assignment because setting Me.Size fires SizeChanged, which would
        ' otherwise call back into this method.
        m_ChangingSize = True
        Me.Size = m_oCurrentSize
        m_ChangingSize = False
    End Sub

    Private Sub MediaChangedInternal(ByVal NewMedia As String)
        Dim bCancel As Boolean = False
        RaiseEvent MediaChanging(Me, NewMedia, bCancel)
        If bCancel Then
            Exit Sub
        End If
        m_sSelectedMedia = NewMedia
        ' The label shows only the file name, while the tooltip keeps the full path.
        lblFile.Text = My.Computer.FileSystem.GetName(NewMedia)
        ttToolTip.SetToolTip(lblFile, NewMedia)
        ' Preview is available only when some media is selected.
        If NewMedia <> "" Then
            cmdPlay.Enabled = True
        Else
            cmdPlay.Enabled = False
        End If
        RaiseEvent MediaChanged(Me, NewMedia)
    End Sub

    Private Sub MediaSelect_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        ' The caption uses a bold copy of the control's own font, and its bounds feed the row
        ' position, so the layout is recomputed.
        lblName.Font = New System.Drawing.Font(Font, System.Drawing.FontStyle.Bold)
        UpdateSize()
    End Sub

    Private Sub MediaSelect_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If m_ChangingSize = False Then
            'Someone's trying to change our size
            UpdateControlSize()
        End If
    End Sub

    Private Sub cmdChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChange.Click
        ChooseMedia()
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ClearMedia()
    End Sub

    Private Sub cmdDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefault.Click
        RaiseEvent DefaultClicked(Me)
    End Sub

    Private Sub cmdPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlay.Click
        PreviewMedia()
    End Sub

    Protected Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)
        m_oScaleFactor.Width *= AutoScaleFactor.Width
        m_oScaleFactor.Height *= AutoScaleFactor.Height

        ' ScaleChildren returns False, so the base class leaves children unscaled; the two labels
        ' and the stored file-name width are scaled here, only the location is passed to the base
        ' scaling, and UpdateSize then repositions the buttons and sets the size.
        lblName.Scale(factor)
        lblFile.Scale(factor)
        m_lFileNameWidth *= factor.Width

        MyBase.ScaleControl(factor, specified And System.Windows.Forms.BoundsSpecified.Location)
        UpdateSize()
    End Sub

    Protected Overrides ReadOnly Property ScaleChildren() As Boolean
        Get
            Return False
        End Get
    End Property
End Class
End Namespace
