' Links NumLockSelect controls to named Num Lock entries in an OptionStore. Each registered
' control's NumLockChanged event writes the new setting to the store under that control's entry
' name. LoadFromStore and LoadFromDefaults push values back into the controls, limited to one
' group when a group name is given. Controls are keyed by their control Name.
Namespace GALRARIX.Options
Class NumLockTransfer
    Private Structure NumLockInfo
        Public NumLockSelect As NumLockSelect
        Public NumLockName As String
        Public Sub New(ByRef NumLockSelect As NumLockSelect, ByRef NumLockName As String)
            Me.NumLockSelect = NumLockSelect
            Me.NumLockName = NumLockName
        End Sub
    End Structure
    Private m_oOptionStore As OptionStore
    Private m_oNumLockSelects As New Collection
    Public Sub New(ByRef MyOptionStore As OptionStore)
        m_oOptionStore = MyOptionStore
    End Sub
    Public Sub AddNumLockSelect(ByRef NewNumLockSelect As NumLockSelect, ByRef NumLockName As String)
        AddHandler NewNumLockSelect.NumLockChanged, AddressOf NumLockChanged
        ' The control's Name is the collection key, so registering two controls with the same Name
        ' makes Collection.Add throw.
        m_oNumLockSelects.Add(New NumLockInfo(NewNumLockSelect, NumLockName), NewNumLockSelect.Name)
    End Sub
    Public Sub LoadFromStore(Optional ByVal GroupName As String = "")
        For Each MyNumLock As NumLockInfo In m_oNumLockSelects
            ' Or evaluates both sides, so the group name is looked up even when no group is given;
            ' assigning the setting raises NumLockChanged, which writes the same value back to the
            ' store.
            If GroupName = "" Or m_oOptionStore.NumLockGroupName(MyNumLock.NumLockName) = GroupName Then MyNumLock.NumLockSelect.NumLockSetting = m_oOptionStore.NumLock(MyNumLock.NumLockName)
        Next
    End Sub
    Public Sub LoadFromDefaults(Optional ByVal GroupName As String = "")
        For Each MyNumLock As NumLockInfo In m_oNumLockSelects
            ' Defaults are copied into the store first, and LoadFromStore then shows them in the
            ' matching controls.
            If GroupName = "" Or m_oOptionStore.NumLockGroupName(MyNumLock.NumLockName) = GroupName Then m_oOptionStore.NumLock(MyNumLock.NumLockName) = m_oOptionStore.NumLockDefault(MyNumLock.NumLockName)
        Next
        LoadFromStore(GroupName)
    End Sub
    Private Sub NumLockChanged(ByRef sender As NumLockSelect, ByVal NewNumLockSetting As NumLockSelect.NumLockSettingEnum)
        ' The entry is found by the sender's control Name, the same key used in AddNumLockSelect.
        Dim MyNumLock As NumLockInfo = m_oNumLockSelects.Item(sender.Name)
        Dim MyNumLockName As String = MyNumLock.NumLockName
        m_oOptionStore.NumLock(MyNumLockName) = NewNumLockSetting
    End Sub
    Public Sub Destroy()
        If m_oNumLockSelects IsNot Nothing Then
            For Each Info As NumLockInfo In m_oNumLockSelects
                RemoveHandler Info.NumLockSelect.NumLockChanged, AddressOf NumLockChanged
            Next
        End If
        m_oOptionStore = Nothing
        m_oNumLockSelects = Nothing
    End Sub

End Class
End Namespace
