' Binds MediaSelect controls to named media entries in an OptionStore. Each added control is kept
' in a Collection keyed by its Name. Its MediaChanged and DefaultClicked events write to or read
' from the store. The Load methods push stored or default values back into the controls, and
' Destroy unhooks the events.
Namespace GALRARIX.Options
Friend Class MediaTransfer
    Private m_oOptionStore As OptionStore
    Private m_oMediaSelects As New Collection

    Private Structure MediaInfo
        Public MediaSelect As MediaSelect
        Public MediaName As String
        Public Sub New(ByRef MediaSelect As MediaSelect, ByRef MediaName As String)
            Me.MediaSelect = MediaSelect
            Me.MediaName = MediaName
        End Sub
    End Structure

    Public Sub New(ByRef MyOptionStore As OptionStore)
        m_oOptionStore = MyOptionStore
    End Sub

    Public Sub AddMediaSelect(ByRef NewMediaSelect As MediaSelect, ByRef MediaName As String)
        AddHandler NewMediaSelect.MediaChanged, AddressOf MediaChanged
        AddHandler NewMediaSelect.DefaultClicked, AddressOf DefaultClicked
        ' The control's Name is the key, so it must be unique here and must not change later,
        ' since both handlers look entries up by it.
        m_oMediaSelects.Add(New MediaInfo(NewMediaSelect, MediaName), NewMediaSelect.Name)
    End Sub

    Public Sub LoadFromStore(Optional ByVal GroupName As String = "")
        Dim oSelect As MediaInfo
        For Each oSelect In m_oMediaSelects
            ' An empty GroupName matches every entry; setting Media raises MediaChanged, which
            ' writes the same value back into the store.
            If GroupName = "" Or m_oOptionStore.MediaGroupName(oSelect.MediaName) = GroupName Then
                'Load this one
                oSelect.MediaSelect.Media = m_oOptionStore.Media(oSelect.MediaName)
            End If
        Next
    End Sub

    Public Sub LoadFromDefaults(Optional ByVal GroupName As String = "")
        Dim oSelect As MediaInfo
        For Each oSelect In m_oMediaSelects
            If GroupName = "" Or m_oOptionStore.MediaGroupName(oSelect.MediaName) = GroupName Then
                'Load this one
                m_oOptionStore.Media(oSelect.MediaName) = m_oOptionStore.MediaDefault(oSelect.MediaName)
            End If
        Next
        LoadFromStore(GroupName)
    End Sub

    Private Sub MediaChanged(ByRef sender As MediaSelect, ByVal NewMedia As String)
        Dim MyInfo As MediaInfo
        MyInfo = m_oMediaSelects.Item(sender.Name)
        m_oOptionStore.Media(MyInfo.MediaName) = NewMedia
    End Sub

    Private Sub DefaultClicked(ByRef sender As MediaSelect)
        Dim MyInfo As MediaInfo
        MyInfo = m_oMediaSelects.Item(sender.Name)
        ' Assigning Media triggers MediaChanged, which then stores the default as the current
        ' value.
        sender.Media = m_oOptionStore.MediaDefault(MyInfo.MediaName)
    End Sub

    Public Sub Destroy()
        ' The check lets Destroy run a second time after the collection has been released.
        If m_oMediaSelects IsNot Nothing Then
            For Each Info As MediaInfo In m_oMediaSelects
                RemoveHandler Info.MediaSelect.MediaChanged, AddressOf MediaChanged
                RemoveHandler Info.MediaSelect.DefaultClicked, AddressOf DefaultClicked
            Next
        End If
        m_oOptionStore = Nothing
        m_oMediaSelects = Nothing
    End Sub
End Class
End Namespace
