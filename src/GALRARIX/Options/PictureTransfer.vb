' Links PictureSelect controls to named picture options in an OptionStore. Each registered control
' is stored with its option name, keyed by the control's Name, and its PictureChanged event writes
' the new path straight into the store. LoadFromStore pushes stored paths into the controls, for
' every control or for a single group. LoadFromDefaults first resets the store entries to their
' defaults and then reloads them. Destroy unhooks the handlers and drops all references.
Namespace GALRARIX.Options
Friend Class PictureTransfer

    Private m_oOptionStore As OptionStore

    Public Sub New(ByRef MyOptionStore As OptionStore)
        m_oOptionStore = MyOptionStore
    End Sub

    Private m_oPictureSelects As New Microsoft.VisualBasic.Collection

    Private Structure PictureInfo
        Dim PictureSelect As PictureSelect
        Dim PictureName As String

        Sub New(ByRef PictureSelect As PictureSelect, _
                ByRef PictureName As String)
            Me.PictureSelect = PictureSelect
            Me.PictureName = PictureName
        End Sub
    End Structure

    Public Sub AddPictureSelect(ByRef NewPictureSelect As PictureSelect, _
                                ByRef PictureName As String)
        AddHandler NewPictureSelect.PictureChanged, AddressOf PictureChanged
        ' The control's Name is the key, so two controls with the same Name cannot both be added;
        ' Collection.Add throws on a duplicate key.
        m_oPictureSelects.Add(New PictureInfo(NewPictureSelect, _
         PictureName), NewPictureSelect.Name)
    End Sub

    Public Sub LoadFromStore(Optional ByVal GroupName As String = "")
        For Each Selection As PictureInfo In m_oPictureSelects
            ' An empty group name matches every registered control.
            If GroupName = "" Or _
                m_oOptionStore.PictureGroupName(Selection.PictureName) = _
                GroupName Then
                ' Setting Picture raises PictureChanged, so the same value is written back to the
                ' store through the handler below.
                Selection.PictureSelect.Picture = _
                    m_oOptionStore.Picture(Selection.PictureName)
            End If
        Next
    End Sub

    Public Sub LoadFromDefaults(Optional ByVal GroupName As String = "")
        For Each Selection As PictureInfo In m_oPictureSelects
            If GroupName = "" Or _
                m_oOptionStore.PictureGroupName(Selection.PictureName) = _
                GroupName Then
                m_oOptionStore.Picture(Selection.PictureName) = _
                    m_oOptionStore.PictureDefault(Selection.PictureName)
            End If
        Next

        ' Reloads the same group so the controls show the defaults that were just written.
        LoadFromStore(GroupName)
    End Sub

    Private Sub PictureChanged(ByRef sender As PictureSelect, _
                               ByVal NewPicture As String)
        ' Finds the entry by the sender's Name, the key used in AddPictureSelect.
        With CType(m_oPictureSelects(sender.Name), PictureInfo)
            Dim sPictureName As String = .PictureName

            m_oOptionStore.Picture(sPictureName) = NewPicture
        End With
    End Sub

    Public Sub Destroy()
        If m_oPictureSelects IsNot Nothing Then
            For Each Info As PictureInfo In m_oPictureSelects
                ' After this, the controls no longer write to the store; the collection and the
                ' store are cleared, so this object cannot be used again.
                RemoveHandler Info.PictureSelect.PictureChanged, AddressOf PictureChanged
            Next
        End If
        m_oOptionStore = Nothing
        m_oPictureSelects = Nothing
    End Sub

End Class
End Namespace
