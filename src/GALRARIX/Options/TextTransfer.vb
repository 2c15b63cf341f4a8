' Binds TextSelect controls to named text options in an OptionStore. Each control is registered
' with its option name, and its TextChanged edits are written straight into the store. The load
' methods push stored or default values back into the controls, optionally limited to one option
' group. The expected order is construct with the store, register the controls, load, and finally
' call Destroy, which detaches the handlers and drops all references.
Option Strict On
Option Explicit On

Imports System.Windows.Forms

Namespace GALRARIX.Options
Friend Class TextTransfer

    Private m_oOptionStore As OptionStore
    Private m_oTextSelects As New Collection

    Private Structure TextInfo
        Public TextSelect As TextSelect
        Public TextName As String

        Public Sub New(ByRef TextSelect As Options.TextSelect, ByRef TextName As String)
            Me.TextSelect = TextSelect
            Me.TextName = TextName
        End Sub
    End Structure

    Public Sub New(ByRef MyOptionStore As Options.OptionStore)
        m_oOptionStore = MyOptionStore
    End Sub

    Public Sub AddTextSelect(ByRef NewTextSelect As TextSelect, ByRef TextName As String)

        AddHandler NewTextSelect.TextChanged, AddressOf TextChanged
        ' Entries are keyed by the control's Name, which TextChanged uses to find the option; two
        ' controls with the same Name make Collection.Add throw.
        m_oTextSelects.Add(New TextInfo(NewTextSelect, TextName), NewTextSelect.Name)

    End Sub

    Public Sub LoadFromStore(Optional ByVal GroupName As String = "")

        Dim oInfo As TextInfo

        For Each oInfo In m_oTextSelects
            ' An empty GroupName means every registered control is loaded.
            If GroupName = "" Or m_oOptionStore.TextGroupName(oInfo.TextName) = GroupName Then
                ' Assigning Text raises TextChanged, which writes the same value back into the
                ' store through the handler below.
                oInfo.TextSelect.Text = m_oOptionStore.Text(oInfo.TextName)
            End If
        Next

    End Sub

    Public Sub LoadFromDefaults(Optional ByVal GroupName As String = "")
        Dim oInfo As TextInfo

        For Each oInfo In m_oTextSelects
            If GroupName = "" Or m_oOptionStore.TextGroupName(oInfo.TextName) = GroupName Then
                ' Defaults overwrite the stored values first, and LoadFromStore then copies them
                ' into the matching controls with the same group filter.
                m_oOptionStore.Text(oInfo.TextName) = m_oOptionStore.TextDefault(oInfo.TextName)
            End If
        Next

        LoadFromStore(GroupName)
    End Sub

    Private Sub TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim oSelect As TextSelect
        Dim oInfo As TextInfo
        Dim sName As String

        oSelect = DirectCast(sender, TextSelect)

        ' The lookup returns a copy of the TextInfo structure; only its TextName is read.
        oInfo = CType(m_oTextSelects(oSelect.Name), TextInfo)
        sName = oInfo.TextName

        m_oOptionStore.Text(sName) = oSelect.Text
    End Sub

    Public Sub Destroy()
        If m_oTextSelects IsNot Nothing Then
            For Each Info As TextInfo In m_oTextSelects
                RemoveHandler Info.TextSelect.TextChanged, AddressOf TextChanged
            Next
        End If
        m_oOptionStore = Nothing
        m_oTextSelects = Nothing
    End Sub
End Class
End Namespace
