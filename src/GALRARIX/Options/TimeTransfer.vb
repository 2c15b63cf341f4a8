' Connects TimeSelect controls to named times held in an OptionStore, so edits flow into the store
' and stored values flow back into the controls. AddTimeSelect registers a control under its Name
' and subscribes to its TimeChanged event, which writes each edit into the store. LoadFromStore
' and LoadFromDefaults push store values into the registered controls, optionally limited to one
' time group. Destroy unsubscribes every control and drops the references.
Namespace GALRARIX.Options
Friend Class TimeTransfer

    ' A nice wrapper to commonly used "Time in OptionStore" to TimeSelect ("UI")
    ' handling.

    ' When you add a TimeSelect, you tell it the name of the time in the OptionStore.

    Private Structure TimeInfo
        Dim TimeSelect As TimeSelect
        Dim TimeName As String
        Public Sub New(ByRef TimeSelect As TimeSelect, ByRef TimeName As String)
            Me.TimeSelect = TimeSelect
            Me.TimeName = TimeName
        End Sub
    End Structure

    Private m_oOptionStore As OptionStore
    ''' <summary>
    ''' A VB Collection keyed by control Name. TimeChanged finds entries by sender.Name, so each
    ''' added control needs a distinct Name.
    ''' </summary>
    Private m_oTimeSelects As New Collection

    Public Sub New(ByRef MyOptionStore As OptionStore)
        m_oOptionStore = MyOptionStore
    End Sub

    Public Sub AddTimeSelect(ByRef NewTimeSelect As TimeSelect, ByRef TimeName As String)

        AddHandler NewTimeSelect.TimeChanged, AddressOf TimeChanged
        ' A second control with the same Name makes Collection.Add throw, after the handler has
        ' already been attached.
        m_oTimeSelects.Add(New TimeInfo(NewTimeSelect, TimeName), NewTimeSelect.Name)

    End Sub

    ' ------------------------------------------------------------------------

    Public Sub LoadFromStore(Optional ByVal GroupName As String = "")
        Dim oTimeInfo As TimeInfo

        For Each oTimeInfo In m_oTimeSelects
            ' Or does not short-circuit, so TimeGroupName is looked up even when no group filter
            ' is given.
            If GroupName = "" Or _
                    m_oOptionStore.TimeGroupName(oTimeInfo.TimeName) = GroupName Then
                ' Setting Time may change the boxes and raise TimeChanged, which can write a
                ' clamped value back to the store.
                oTimeInfo.TimeSelect.Time = m_oOptionStore.Time(oTimeInfo.TimeName)
            End If
        Next
    End Sub

    ' ------------------------------------------------------------------------

    Public Sub LoadFromDefaults(Optional ByVal GroupName As String = "")
        Dim oTimeInfo As TimeInfo
        For Each oTimeInfo In m_oTimeSelects
            If GroupName = "" Or _
                    m_oOptionStore.TimeGroupName(oTimeInfo.TimeName) = GroupName Then
                ' The defaults are written into the store first, and the reload below then shows
                ' them in the controls.
                m_oOptionStore.Time(oTimeInfo.TimeName) = m_oOptionStore.TimeDefault(oTimeInfo.TimeName)
            End If
        Next
        LoadFromStore(GroupName)
    End Sub

    ' ------------------------------------------------------------------------

    Private Sub TimeChanged(ByRef sender As TimeSelect, ByVal NewTime As TimeSpan)
        Dim oTimeInfo As TimeInfo = m_oTimeSelects(sender.Name)
        Dim sTimeName As String = oTimeInfo.TimeName
        m_oOptionStore.Time(sTimeName) = sender.Time
    End Sub

    ' ------------------------------------------------------------------------

    Public Sub Destroy()
        If Me.m_oTimeSelects IsNot Nothing Then
            Dim oTimeInfo As TimeInfo
            For Each oTimeInfo In Me.m_oTimeSelects
                ' RemoveHandler needs the same delegate target as AddHandler, which holds here
                ' because both use this instance's TimeChanged.
                RemoveHandler oTimeInfo.TimeSelect.TimeChanged, AddressOf TimeChanged
            Next
        End If
        Me.m_oOptionStore = Nothing
        ' Clearing the collection makes the IsNot Nothing check above let a second Destroy call
        ' return without doing anything.
        Me.m_oTimeSelects = Nothing
    End Sub

End Class
End Namespace
