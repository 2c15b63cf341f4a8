' A user control for picking an image file: it shows a bold caption, a preview of the picture, and
' Change and Clear buttons to its right. The Picture setter, the Change button (through an
' open-file dialog) and the Clear button all go through PicChanged, which stores the path, loads
' the preview, sets the tooltip and raises PictureChanged. Every property setter and font change
' re-runs UpdateSize, which lays out the children and fixes the control's own size to their
' bounds. Any resize from outside is undone, and DPI scaling is done by hand rather than by the
' framework.
Namespace GALRARIX.Options
<System.ComponentModel.Designer(GetType(GALRARIX.General.NonResizeableDesigner))> Partial Friend Class PictureSelect
    Inherits System.Windows.Forms.UserControl
    Implements GALRARIX.CommonInterfaces.ISkipChildControls

    ''' <summary>
    ''' Path of the current picture; ClearPicture sets it to an empty string rather than Nothing.
    ''' </summary>
    Private m_sSelectedPicture As String
    Private m_sPictureLabel As String

    Private m_PictureSize As System.Drawing.Size
    Private m_sChangeButtonText As String
    Private m_sClearButtonText As String

    ''' <summary>
    ''' Bounds computed by UpdateSize; the control's Size is always forced back to this value.
    ''' </summary>
    Private m_oCurrentSize As System.Drawing.Size

#Region "Properties"

    ''' <summary>
    ''' Raised on every PicChanged call, including when the same path is set again and when the
    ''' picture is cleared to an empty string.
    ''' </summary>
    Public Event PictureChanged(ByRef sender As PictureSelect, _
                                ByVal NewPicture As String)

    Public Property Picture() As String
        Get
            Return m_sSelectedPicture
        End Get
        Set(ByVal value As String)
            ' Setting Picture from code raises PictureChanged just as a choice made by the user
            ' does.
            PicChanged(value)
        End Set
    End Property

    Public Property PictureSize() As System.Drawing.Size
        Get
            Return m_PictureSize
        End Get
        Set(ByVal value As System.Drawing.Size)
            m_PictureSize = value
            ' The picture box is resized before the layout runs, because UpdateSize places the
            ' buttons from its Right and Top and takes the height from its Bottom.
            Me.picPicture.Size = m_PictureSize
            UpdateSize()
        End Set
    End Property

    Public Property PictureLabel() As String
        Get
            Return m_sPictureLabel
        End Get
        Set(ByVal value As String)
            m_sPictureLabel = value
            Me.lblName.Text = value
            UpdateSize()
        End Set
    End Property

    Public Property ChangeButtonText() As String
        Get
            Return m_sChangeButtonText
        End Get
        Set(ByVal value As String)
            m_sChangeButtonText = value
            Me.cmdChange.Text = m_sChangeButtonText
            UpdateSize()
        End Set
    End Property

    Public Property ClearButtonText() As String
        Get
            Return m_sClearButtonText
        End Get
        Set(ByVal value As String)
            m_sClearButtonText = value
            Me.cmdClear.Text = m_sClearButtonText
            UpdateSize()
        End Set
    End Property

#End Region

#Region "Methods"

    Public Sub ChoosePicture()
        ' Starts the dialog at the current path; if the user cancels, the picture stays unchanged
        ' and no event is raised.
        ofdPicture.FileName = m_sSelectedPicture
        If ofdPicture.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PicChanged(ofdPicture.FileName)
        End If
    End Sub

    Public Sub ClearPicture()
        PicChanged("")
    End Sub

    ''' <summary>
    ''' True only while UpdateControlSize assigns Size, so the SizeChanged handler does not call it
    ''' again from inside itself.
    ''' </summary>
    Private m_ChangingSize As Boolean

    Private Sub UpdateSize()
        ' The name on top, the picture under it, and Change above Clear to its right.
        picPicture.Top = lblName.Bottom + 3
        cmdChange.Location = New Point(picPicture.Right + 6, picPicture.Top)
        cmdClear.Location = New Point(cmdChange.Left, cmdChange.Bottom + 6)
        ' Example: the label's Right is 80, and the picture is 64x64 at top 18, giving Right 64
        ' and Bottom 82; with 75x23 buttons, Change sits at x 70, Clear spans y 47 to 70, the
        ' width is max(80, 145) = 145 and the height is max(82, 70) = 82.
        m_oCurrentSize = New Size(Math.Max(lblName.Right, Math.Max(cmdChange.Right, cmdClear.Right)), Math.Max(picPicture.Bottom, cmdClear.Bottom))
        UpdateControlSize()
    End Sub

    Private Sub UpdateControlSize()
        m_ChangingSize = True
        Me.Size = m_oCurrentSize
        m_ChangingSize = False
    End Sub

    Private Sub PicChanged(ByVal NewPicture As String)
        m_sSelectedPicture = NewPicture
        ' An empty path leaves the picture box showing no image.
        Me.picPicture.ImageLocation = NewPicture
        ttToolTip.SetToolTip(picPicture, m_sSelectedPicture)

        RaiseEvent PictureChanged(Me, NewPicture)
    End Sub

    Private Sub PictureSelect_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        ' The caption is always a bold copy of the control's font; its new size changes the
        ' layout, so UpdateSize runs again.
        Me.lblName.Font = New Font(Me.Font, FontStyle.Bold)
        UpdateSize()
    End Sub

    Private Sub PictureSelect_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' A resize from the designer, from docking or from a parent is reversed by applying the
        ' computed size again.
        If Not m_ChangingSize Then UpdateControlSize()
    End Sub

    Private Sub cmdChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChange.Click
        ChoosePicture()
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ClearPicture()
    End Sub

    Private m_oScaleFactor As System.Drawing.SizeF

    ''' <summary>
    ''' Because ScaleChildren is False, only the caption and the picture box are scaled here; the
    ''' buttons are placed again by UpdateSize afterwards. Only the location bits of specified reach
    ''' the base call, so the control's own size always comes from the layout.
    ''' </summary>
    Protected Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)
        m_oScaleFactor.Width = m_oScaleFactor.Width * AutoScaleFactor().Width
        m_oScaleFactor.Height = m_oScaleFactor.Height * AutoScaleFactor().Height

        Me.lblName.Scale(factor)
        Me.picPicture.Scale(factor)

        ' Keeps the stored PictureSize in step with the scaled box; for example, a factor of 1.25
        ' turns 64x64 into 80x80.
        m_PictureSize.Width *= factor.Width
        m_PictureSize.Height *= factor.Height

        MyBase.ScaleControl(factor, specified And BoundsSpecified.Location)

        UpdateSize()
    End Sub

    Protected Overrides ReadOnly Property ScaleChildren() As Boolean
        Get
            Return False
        End Get
    End Property

#End Region

End Class
End Namespace
