' Binds ColorSelect controls to named colors in an OptionStore, in both directions. AddColorSelect
' registers a control under its Name and subscribes to its change event, so SelectedColorChanged
' writes each newly picked color straight into the store. LoadFromStore pushes stored colors into
' the controls, optionally limited to one color group. LoadFromDefaults first resets those store
' entries to their defaults and then loads them. Destroy unhooks every handler and drops both the
' store and the collection.
Namespace GALRARIX.Options
Friend Class ColorTransfer
    Private m_oOptionStore As OptionStore
    Private m_oColorSelects As New Collection
    Private Structure ColorInfo
        Public ColorSelect As ColorSelect
        Public ColorName As String
        Public Sub New(ByRef ColorSelect As ColorSelect, ByRef ColorName As String)
            Me.ColorSelect = ColorSelect
            Me.ColorName = ColorName
        End Sub
    End Structure
    Public Sub New(ByRef MyOptionStore As OptionStore)
        m_oOptionStore = MyOptionStore
    End Sub
    Public Sub AddColorSelect(ByRef NewColorSelect As ColorSelect, ByRef ColorName As String)
        AddHandler NewColorSelect.SelectedColorChanged, AddressOf SelectedColorChanged
        ' The entry is keyed by the control's Name, so a second control with the same Name makes
        ' Collection.Add throw, and the handler later finds its entry by that same Name.
        m_oColorSelects.Add(New ColorInfo(NewColorSelect, ColorName), NewColorSelect.Name)
    End Sub
    Public Sub LoadFromStore(Optional ByVal GroupName As String = "")
        For Each Info As ColorInfo In m_oColorSelects
            If GroupName = "" Or m_oOptionStore.ColorGroupName(Info.ColorName) = GroupName Then
                ' Setting SelectedColor raises SelectedColorChanged, so each loaded color is also
                ' written back into the store under the same name.
                Info.ColorSelect.SelectedColor = m_oOptionStore.Color(Info.ColorName)
            End If
        Next
    End Sub
    Public Sub LoadFromDefaults(Optional ByVal GroupName As String = "")
        For Each Info As ColorInfo In m_oColorSelects
            If GroupName = "" Or m_oOptionStore.ColorGroupName(Info.ColorName) = GroupName Then
                m_oOptionStore.Color(Info.ColorName) = m_oOptionStore.ColorDefault(Info.ColorName)
            End If
        Next
        ' The reload pushes the reset values into the controls.
        LoadFromStore(GroupName)
    End Sub
    Private Sub SelectedColorChanged(ByRef sender As ColorSelect, ByVal NewColor As System.Drawing.Color)
        ' The lookup uses the sender's current Name, so a control renamed after registration is no
        ' longer found in the collection.
        Dim oInfo As ColorInfo = m_oColorSelects(sender.Name)
        Dim sColorName As String = oInfo.ColorName
        m_oOptionStore.Color(sColorName) = NewColor
    End Sub
    Public Sub Destroy()
        If m_oColorSelects IsNot Nothing Then
            For Each Info As ColorInfo In m_oColorSelects
                ' The AddressOf target must match the one used in AddColorSelect for the handler
                ' to be removed.
                RemoveHandler Info.ColorSelect.SelectedColorChanged, AddressOf SelectedColorChanged
            Next
        End If
        m_oOptionStore = Nothing
        m_oColorSelects = Nothing
    End Sub
End Class
End Namespace
