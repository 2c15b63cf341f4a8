' A reusable control lets the user pick, clear, reset and preview one sound file, and
' SoundTransfer binds several such controls to an OptionStore. Every change of sound, whether from
' the Sound property, the file dialog or the Clear button, passes through SoundChangedInternal,
' which refreshes the label, tooltip and play button and then raises SoundChanged. SoundTransfer
' handles that event by writing the new path into the store under the sound name registered for
' that control. The Default button only raises DefaultClicked, and SoundTransfer answers by
' assigning the stored default back to Sound. Every text or width change re-runs the layout and
' fixes the control's size.
Imports GALRARIX.Common

Namespace GALRARIX.Options

<System.ComponentModel.Designer(GetType(General.NonResizeableDesigner))> _
Friend Class SoundSelect
    Inherits System.Windows.Forms.UserControl
    Implements CommonInterfaces.ISkipChildControls

    ''' <summary>
    ''' Raised on every assignment, including clearing (empty string) and assigning the same path
    ''' again, because no comparison with the old value is made.
    ''' </summary>
    Public Event SoundChanged(ByRef sender As SoundSelect, ByVal NewSound As String)
    ''' <summary>
    ''' The control does not hold its own default, so a handler must set Sound for the button to
    ''' have any effect.
    ''' </summary>
    Public Event DefaultClicked(ByRef sender As SoundSelect)

    Private m_sSelectedSound As String
    Private m_sSoundLabel As String 'Name shown above the two buttons/file name
    Private m_lFileNameWidth As Long
    Private m_sChangeButtonText As String
    Private m_sDefaultButtonText As String
    Private m_sClearButtonText As String
    ''' <summary>
    ''' Set only while UpdateControlSize assigns Me.Size, so the SizeChanged handler can tell its
    ''' own resize from an outside one.
    ''' </summary>
    Private m_ChangingSize As Boolean
    Private m_Loaded As Boolean
    ''' <summary>
    ''' Only the play button and SoundChangedInternal change this, and cmdPlay's caption follows it.
    ''' </summary>
    Private m_Playing As Boolean
    ''' <summary>
    ''' Result of the last UpdateSize layout, which is the right and bottom edge of the furthest
    ''' child.
    ''' </summary>
    Private m_oCurrentSize As Size
    Private m_oScaleFactor As SizeF
    Private m_oPlaySound As New PlaySound

#Region "Public interface"

    Public Property Sound() As String
        Get
            Return m_sSelectedSound
        End Get
        Set(ByVal Value As String)
            ' Going through SoundChangedInternal means that setting the property from code also
            ' raises SoundChanged.
            SoundChangedInternal(Value)
        End Set
    End Property

    Public Property FileNameWidth() As Long
        Get
            Return m_lFileNameWidth
        End Get
        Set(ByVal Value As Long)
            m_lFileNameWidth = Value
            ' A wider label pushes every button to its right, which is why the layout is redone.
            lblFile.Width = m_lFileNameWidth
            UpdateSize()
        End Set
    End Property

    Public Property SoundLabel() As String
        Get
            Return m_sSoundLabel
        End Get
        Set(ByVal value As String)
            m_sSoundLabel = value
            lblName.Text = value
            UpdateSize()
        End Set
    End Property

    Public Property ChangeButtonText() As String
        Get
            Return m_sChangeButtonText
        End Get
        Set(ByVal Value As String)
            m_sChangeButtonText = Value
            cmdChange.Text = m_sChangeButtonText
            UpdateSize()
        End Set
    End Property

    Public Property DefaultButtonText() As String
        Get
            Return m_sDefaultButtonText
        End Get
        Set(ByVal value As String)
            m_sDefaultButtonText = value
            cmdDefault.Text = m_sDefaultButtonText
            UpdateSize()
        End Set
    End Property

    Public Property ClearButtonText() As String
        Get
            Return m_sClearButtonText
        End Get
        Set(ByVal value As String)
            m_sClearButtonText = value
            cmdClear.Text = m_sClearButtonText
            UpdateSize()
        End Set
    End Property

    ''' <summary>
    ''' The dialog opens on the current file, and a picked file is accepted only if IsPlayable
    ''' succeeds. Otherwise the error text is shown and the sound stays as it was. Cancelling
    ''' changes nothing.
    ''' </summary>
    Public Sub ChooseSound()
        Dim oError As Exception = Nothing
        'Load the default file name before opening the dialog
        ofdSound.FileName = m_sSelectedSound
        If ofdSound.ShowDialog() = DialogResult.OK Then
            Dim sFileName As String = ofdSound.FileName
            If m_oPlaySound.IsPlayable(sFileName, oError) Then
                SoundChangedInternal(sFileName)
            Else
                MsgBox("Sound file could not be loaded:" & vbNewLine & oError.Message, MsgBoxStyle.Exclamation, "Error Loading Sound")
            End If
        End If
    End Sub

    Public Sub ClearSound()
        ' An empty path blanks the label, disables Play and reports "" through SoundChanged.
        SoundChangedInternal("")
    End Sub
#End Region

#Region "Sizing of the control"
    ''' <summary>
    ''' Component-wise maximum, for example (100,20) and (80,35) give (100,35).
    ''' </summary>
    Private Function MaxSize(ByVal Size1 As Size, ByVal Size2 As Size) As Size
        Dim lRet As New Size
        lRet.Width = Math.Max(Size1.Width, Size2.Width)
        lRet.Height = Math.Max(Size1.Height, Size2.Height)
        Return lRet
    End Function

    ''' <summary>
    ''' The name sits on top; the file name and the buttons follow it in one row, 6 apart.
    ''' </summary>
    Private Sub UpdateSize()
        ' The row keeps lblFile's current indent and sits directly under the name label. Each
        ' control starts 6 pixels past the previous one's right edge, so a 150-wide lblFile at
        ' Left 0 puts cmdPlay at 156. The control size has no padding.
        Dim lX As Integer = lblFile.Left
        m_oCurrentSize = New Size(lblName.Right, lblName.Bottom)
        For Each oCtrl As Control In New Control() {lblFile, cmdPlay, cmdChange, cmdDefault, cmdClear}
            oCtrl.Location = New Point(lX, lblName.Bottom)
            lX = oCtrl.Right + 6
            m_oCurrentSize = MaxSize(m_oCurrentSize, New Size(oCtrl.Right, oCtrl.Bottom))
        Next
        UpdateControlSize()
    End Sub

    Private Sub UpdateControlSize()
        ' Without the flag, the SizeChanged handler would react to this assignment as if it were
        ' an outside resize.
        m_ChangingSize = True
        Me.Size = m_oCurrentSize
        m_ChangingSize = False
    End Sub
#End Region

    Private Sub SoundChangedInternal(ByVal NewSound As String)
        m_sSelectedSound = NewSound
        ' Only the file name part is displayed, and the full path goes into the tooltip.
        lblFile.Text = My.Computer.FileSystem.GetName(NewSound)
        ttToolTip.SetToolTip(lblFile, NewSound)
        'Update the play button to play this sound instead of the old one
        m_oPlaySound.StopPlaying()
        m_Playing = False
        cmdPlay.Text = "Play"
        ' SoundLocation is left untouched for an empty path, and Play is simply disabled.
        If NewSound <> "" Then
            m_oPlaySound.SoundLocation = NewSound
            cmdPlay.Enabled = True
        Else
            cmdPlay.Enabled = False
        End If
        RaiseEvent SoundChanged(Me, NewSound)
    End Sub

    Private Sub SoundSelect_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FontChanged
        lblName.Font = New Font(Me.Font, FontStyle.Bold)
        UpdateSize()
    End Sub

    Private Sub SoundSelect_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Any outside resize (designer, docking, anchoring) is undone by reapplying the computed
        ' layout size.
        If Not m_ChangingSize Then
            UpdateControlSize()
        End If
    End Sub

    Private Sub cmdChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChange.Click
        ChooseSound()
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ClearSound()
    End Sub

    Private Sub cmdDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefault.Click
        RaiseEvent DefaultClicked(Me)
    End Sub

    Private Sub cmdPlay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPlay.Click
        ' Toggles between playing once and stopping, with the caption showing the next action.
        If m_Playing Then
            m_oPlaySound.StopPlaying()
            m_Playing = False
            cmdPlay.Text = "Play"
        Else
            m_oPlaySound.PlayOnce()
            m_Playing = True
            cmdPlay.Text = "Stop"
        End If
    End Sub

    Protected Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)
        'Scale the keep track of the scale factor so we know when to resize
        m_oScaleFactor.Width = m_oScaleFactor.Width * Me.AutoScaleFactor.Width
        m_oScaleFactor.Height = m_oScaleFactor.Height * Me.AutoScaleFactor.Height
        'Also scale the labels because if this component is huge and small at once the default font sizes look horrible
        lblName.Scale(factor)
        ' Only the two labels are scaled here because ScaleChildren returns False, so the buttons
        ' keep their size.
        lblFile.Scale(factor)
        ' With a factor of 1.5, a width of 200 becomes 300, assigned back into the Long field.
        m_lFileNameWidth = m_lFileNameWidth * factor.Width

        'Scale the entire component
        MyBase.ScaleControl(factor, specified And BoundsSpecified.Location)
        UpdateSize()
    End Sub

    Protected Overrides ReadOnly Property ScaleChildren() As Boolean
        Get
            Return False
        End Get
    End Property

End Class

Friend Class SoundTransfer
    Private m_oOptionStore As OptionStore
    ''' <summary>
    ''' SoundInfo values keyed by control Name. A Visual Basic Collection rejects a duplicate key,
    ''' ignoring case, so each registered control needs a distinct Name.
    ''' </summary>
    Private m_oSoundSelects As New Collection

    Public Sub New(ByRef MyOptionStore As OptionStore)
        m_oOptionStore = MyOptionStore
    End Sub

    Public Sub AddSoundSelect(ByRef NewSoundSelect As SoundSelect, ByRef SoundName As String)
        AddHandler NewSoundSelect.SoundChanged, AddressOf SoundChanged
        AddHandler NewSoundSelect.DefaultClicked, AddressOf DefaultClicked

        ' The handlers are attached before the entry is stored, and both handlers later find the
        ' entry through sender.Name.
        m_oSoundSelects.Add(New SoundInfo(NewSoundSelect, SoundName), NewSoundSelect.Name)
    End Sub

    ''' <summary>
    ''' An empty GroupName loads every control. Setting Sound raises SoundChanged, which writes the
    ''' same value straight back into the store.
    ''' </summary>
    Public Sub LoadFromStore(Optional ByVal GroupName As String = "")
        Dim oInfo As SoundInfo
        For Each oInfo In m_oSoundSelects
            If GroupName = "" Or m_oOptionStore.SoundGroupName(oInfo.SoundName) = GroupName Then
                oInfo.SoundSelect.Sound = m_oOptionStore.Sound(oInfo.SoundName)
            End If
        Next
    End Sub

    Public Sub LoadFromDefaults(Optional ByVal GroupName As String = "")
        Dim oInfo As SoundInfo
        For Each oInfo In m_oSoundSelects
            If GroupName = "" Or m_oOptionStore.SoundGroupName(oInfo.SoundName) = GroupName Then
                ' The store is overwritten first, and the controls are then refreshed from it.
                m_oOptionStore.Sound(oInfo.SoundName) = m_oOptionStore.SoundDefault(oInfo.SoundName)
            End If
        Next
        LoadFromStore(GroupName)
    End Sub

    Private Sub SoundChanged(ByRef sender As SoundSelect, ByVal NewSound As String)
        ' A sender never registered through AddSoundSelect has no entry, so the lookup fails.
        Dim oInfo As SoundInfo = m_oSoundSelects(sender.Name)

        m_oOptionStore.Sound(oInfo.SoundName) = NewSound
    End Sub

    Private Sub DefaultClicked(ByRef sender As SoundSelect)
        Dim oInfo As SoundInfo = m_oSoundSelects(sender.Name)
        ' This assignment fires SoundChanged, which saves the default into the store through the
        ' handler above.
        sender.Sound = m_oOptionStore.SoundDefault(oInfo.SoundName)
    End Sub

    Public Sub Destroy()
        ' Clearing the collection reference makes a second Destroy call skip the loop. Any later
        ' Load or event call would find no collection.
        If m_oSoundSelects IsNot Nothing Then
            For Each Info As SoundInfo In m_oSoundSelects
                RemoveHandler Info.SoundSelect.SoundChanged, AddressOf SoundChanged
                RemoveHandler Info.SoundSelect.DefaultClicked, AddressOf DefaultClicked
            Next
        End If
        m_oOptionStore = Nothing
        m_oSoundSelects = Nothing
    End Sub

    ''' <summary>
    ''' Pairs a control with its option-store key, and its fields are only read after construction.
    ''' </summary>
    Private Structure SoundInfo
        Public SoundSelect As SoundSelect
        Public SoundName As String
        Public Sub New(ByRef SoundSelect As SoundSelect, ByRef SoundName As String)
            Me.SoundSelect = SoundSelect
            Me.SoundName = SoundName
        End Sub
    End Structure
End Class

End Namespace
