' Connects a set of KeySelect controls to an OptionStore, registering each control under its
' control Name together with the option name it edits. When a control proposes a key, KeyChanging
' rejects keys the store disallows and looks for another holder of that key in the same key group.
' It searches the registered controls first and then asks through the KeyInUseCheck event, and the
' user may take the key away from the holder. KeyChanged writes accepted keys to the store, while
' LoadFromStore and LoadFromDefaults push store values back into the controls.
Imports GALRARIX.Common.CommonFunctions

Namespace GALRARIX.Options
Friend Class KeyTransfer
    ''' <summary>
    ''' Raised only when no registered control in the same group holds the key; a handler reports an
    ''' outside holder by setting the ByRef KeyUser.
    ''' </summary>
    Public Event KeyInUseCheck(ByVal sender As KeyTransfer, ByVal Requestor As KeySelect, ByVal NewKey As Keys, ByRef KeyUser As IKeyUser)

    Private m_oOptionStore As OptionStore
    Private m_oKeySelects As New Collection

    Public Sub New(ByRef MyOptionStore As OptionStore)
        MyBase.New()
        m_oOptionStore = MyOptionStore
    End Sub

    Public Sub AddKeySelect(ByRef NewKeySelect As KeySelect, ByRef KeyName As String)
        AddHandler NewKeySelect.KeyChanging, AddressOf KeyChanging
        AddHandler NewKeySelect.KeyChanged, AddressOf KeyChanged
        ' The control's Name is the collection key, so each registered control needs a distinct
        ' Name; a repeated Name makes Collection.Add throw.
        m_oKeySelects.Add(New KeyInfo(NewKeySelect, KeyName), NewKeySelect.Name)
    End Sub

    ''' <summary>
    ''' An empty GroupName loads every control. Setting KeyCode raises KeyChanged, which writes the
    ''' same value back into the store.
    ''' </summary>
    Public Sub LoadFromStore(Optional ByVal GroupName As String = "")
        For Each TheKeySelectInfo As KeyInfo In m_oKeySelects
            With TheKeySelectInfo
                If GroupName = "" Or m_oOptionStore.KeyGroupName(.KeyName) = GroupName Then
                    .KeySelect.KeyCode = m_oOptionStore(.KeyName)
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Defaults are written to the store first and then copied into the controls by LoadFromStore,
    ''' using the same group filter.
    ''' </summary>
    Public Sub LoadFromDefaults(Optional ByVal GroupName As String = "")
        For Each TheKeySelectInfo As KeyInfo In m_oKeySelects
            With TheKeySelectInfo
                If GroupName = "" Or m_oOptionStore.KeyGroupName(.KeyName) = GroupName Then
                    m_oOptionStore(.KeyName) = m_oOptionStore.KeyCodeDefault(.KeyName)
                End If
            End With
        Next
        LoadFromStore(GroupName)
    End Sub

    Private Structure KeyInfo
        Dim KeySelect As KeySelect
        Dim KeyName As String
        Sub New(ByRef KeySelect As KeySelect, ByRef KeyName As String)
            Me.KeySelect = KeySelect
            Me.KeyName = KeyName
        End Sub
    End Structure

    Private Sub KeyChanged(ByRef sender As KeySelect, ByVal NewKey As Keys)
        With CType(m_oKeySelects(sender.Name), KeyInfo)
            m_oOptionStore(.KeyName) = NewKey
        End With
    End Sub

    ''' <summary>
    ''' Rejects keys the store disallows; otherwise, if another holder is found, the user chooses
    ''' between taking the key from it and cancelling.
    ''' </summary>
    Private Sub KeyChanging(ByRef sender As KeySelect, ByVal NewKey As Keys, ByRef Cancel As Boolean)
        If m_oOptionStore.KeyIsDisallowed(NewKey) Then
            Cancel = True
        Else
            Dim WhoHasKey As IKeyUser = KeyInUseBy(sender, NewKey)
            If WhoHasKey IsNot Nothing Then
                If MsgBox("Do you want to grab the key from " & WhoHasKey.KeyName & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' When the holder is a registered KeySelect, this raises its KeyChanged, so
                    ' the old holder's store entry is cleared as well.
                    WhoHasKey.KeyCode = 0 'Set to none'
                Else
                    Cancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only keys in the requestor's own group count as conflicts; the event is consulted only after
    ''' the registered controls give no match.
    ''' </summary>
    Private Function KeyInUseBy(ByRef Requestor As KeySelect, ByRef NewKey As Keys) As IKeyUser
        Dim WhoHasKey As IKeyUser = Nothing
        With CType(m_oKeySelects(Requestor.Name), KeyInfo)
            Dim KeyGroup As String = m_oOptionStore.KeyGroupName(.KeyName)

            WhoHasKey = GetKeyUserWithRequestor(Requestor, NewKey, KeyGroup)
            If WhoHasKey IsNot Nothing Then Return WhoHasKey
            RaiseEvent KeyInUseCheck(Me, Requestor, NewKey, WhoHasKey)
        End With
        Return WhoHasKey
    End Function

    ''' <summary>
    ''' Skips the requestor and the controls of other groups, then returns the first remaining
    ''' control whose KeyCode equals NewKey, or Nothing if none does.
    ''' </summary>
    Private Function GetKeyUserWithRequestor(ByVal Requestor As KeySelect, ByVal NewKey As Keys, Optional ByVal KeyGroup As String = "") As IKeyUser
        For Each TheKeySelectInfo As KeyInfo In m_oKeySelects
            With TheKeySelectInfo
                'Get the keyselect'
                Dim TheKeySelect As KeySelect = .KeySelect
                'We've already done us...
                If TheKeySelect Is Requestor Then Continue For
                If m_oOptionStore.KeyGroupName(.KeyName) <> KeyGroup Then Continue For
                If TheKeySelect.KeyCode = NewKey Then Return TheKeySelect
            End With
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' With no requestor nothing is skipped, and only controls whose group name equals KeyGroup are
    ''' searched.
    ''' </summary>
    Public Function GetKeyUser(ByVal NewKey As Keys, Optional ByVal KeyGroup As String = "") As IKeyUser
        GetKeyUser = GetKeyUserWithRequestor(Nothing, NewKey, KeyGroup)
    End Function

    ''' <summary>
    ''' Afterwards m_oKeySelects is Nothing, so the load and lookup methods can no longer run on
    ''' this instance.
    ''' </summary>
    Public Sub Destroy()
        If m_oKeySelects IsNot Nothing Then
            For Each Info As KeyInfo In m_oKeySelects
                RemoveHandler Info.KeySelect.KeyChanging, AddressOf KeyChanging
                RemoveHandler Info.KeySelect.KeyChanged, AddressOf KeyChanged
            Next
        End If
        m_oOptionStore = Nothing
        m_oKeySelects = Nothing
    End Sub
End Class
End Namespace
