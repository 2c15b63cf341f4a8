Option Infer On

Imports GALRARIX.CommonInterfaces

Namespace GALRARIX.Options
''' <summary>
''' Links each ClockDirectionSelect to a named clock-direction option; edits in a control are
''' written straight to the store.
''' </summary>
Friend Class ClockDirectionTransfer

    ''' <summary>
    ''' Pairs a control with the option name that the store uses to read and write its value.
    ''' </summary>
    Private Structure ClockDirectionInfo
        Public ClockDirectionSelect As ClockDirectionSelect
        Public ClockDirectionName As String

        Public Sub New(ByRef ClockDirectionSelect As ClockDirectionSelect, ByRef ClockDirectionName As String)
            Me.ClockDirectionSelect = ClockDirectionSelect
            Me.ClockDirectionName = ClockDirectionName
        End Sub
    End Structure


    Private m_oOptionStore As OptionStore
    ''' <summary>
    ''' Keyed by each control's Name. Its values are ClockDirectionInfo records, which are read back
    ''' by For Each and by Item lookups.
    ''' </summary>
    Private m_oClockDirectionSelects As New Collection

    Public Sub New(ByRef MyOptionStore As OptionStore)
        m_oOptionStore = MyOptionStore
    End Sub

    ''' <summary>
    ''' The control's Name becomes the collection key, so adding a second control with the same Name
    ''' makes Collection.Add raise an error. Keys in a Collection are not case-sensitive.
    ''' </summary>
    Public Sub AddClockDirectionSelect(ByRef NewClockDirectionSelect As ClockDirectionSelect, ByRef ClockDirectionName As String)
        AddHandler NewClockDirectionSelect.ClockDirectionChanged, AddressOf ClockDirectionChanged

        ' Add to list
        m_oClockDirectionSelects.Add(New ClockDirectionInfo(NewClockDirectionSelect, ClockDirectionName), NewClockDirectionSelect.Name)
    End Sub

    ''' <summary>
    ''' GroupName restricts the reload to options that the store places in that group.
    ''' </summary>
    Public Sub LoadFromStore(Optional ByVal GroupName As String = "")
        For Each oClockDirectionInfo As ClockDirectionInfo In m_oClockDirectionSelects
            ' An empty GroupName matches every control.
            If GroupName = "" Or m_oOptionStore.ClockDirectionGroupName(oClockDirectionInfo.ClockDirectionName) = GroupName Then
                ' The setter raises ClockDirectionChanged, which writes the same value back to the
                ' store.
                oClockDirectionInfo.ClockDirectionSelect.ClockDirectionSetting = _
                    m_oOptionStore.ClockDirection(oClockDirectionInfo.ClockDirectionName)
            End If
        Next
    End Sub

    Public Sub LoadFromDefaults(Optional ByVal GroupName As String = "")
        For Each oClockDirectionInfo As ClockDirectionInfo In m_oClockDirectionSelects
            ' Uses the same group filter as LoadFromStore, so only the matching options are reset.
            If GroupName = "" Or m_oOptionStore.ClockDirectionGroupName(oClockDirectionInfo.ClockDirectionName) = GroupName Then
                m_oOptionStore.ClockDirection(oClockDirectionInfo.ClockDirectionName) = m_oOptionStore.ClockDirectionDefault(oClockDirectionInfo.ClockDirectionName)
            End If
        Next
        ' Defaults go into the store first; reloading then pushes them to the controls.
        LoadFromStore(GroupName)
    End Sub

    ''' <summary>
    ''' Finds the record by sender.Name, so this works only while the control's Name still matches
    ''' the key used in AddClockDirectionSelect.
    ''' </summary>
    Private Sub ClockDirectionChanged(ByRef sender As ClockDirectionSelect, ByVal NewClockDirectionSetting As Timing.TimeKeeper.CountDirectionEnum)
        Dim oClockDirectionInfo As ClockDirectionInfo = m_oClockDirectionSelects.Item(sender.Name)
        Dim ClockDirectionName As String = oClockDirectionInfo.ClockDirectionName
        m_oOptionStore.ClockDirection(ClockDirectionName) = NewClockDirectionSetting
    End Sub


    ''' <summary>
    ''' Detaches every handler, so the controls stop writing to the store, and then drops both
    ''' references. After this, the other methods would fail on Nothing.
    ''' </summary>
    Public Sub Destroy()
        ' The check lets a second Destroy call pass without looping over Nothing.
        If m_oClockDirectionSelects IsNot Nothing Then
            For Each Info As ClockDirectionInfo In m_oClockDirectionSelects
                RemoveHandler Info.ClockDirectionSelect.ClockDirectionChanged, AddressOf ClockDirectionChanged
            Next
        End If
        m_oOptionStore = Nothing
        m_oClockDirectionSelects = Nothing
    End Sub


End Class
End Namespace
