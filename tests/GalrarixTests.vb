Imports GALRARIX.Common
Imports GALRARIX.Options

''' <summary>
''' The option store, key picking, auto-sized text, stretching and window state from GALRARIX.
''' Each test keeps its registry values under its own program name and deletes them afterwards.
''' </summary>
Public Class GalrarixTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test gets its own registry program name.
    ''' </summary>
    Private ReadOnly ProgramName As String = "GalrarixTests " & Guid.NewGuid().ToString("N")

    ''' <summary>
    ''' This runs after each test. The stretching and auto-size tests save nothing, so no key exists
    ''' for them to delete.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            DeleteSetting(ProgramName)
        Catch ex As ArgumentException
            ' Nothing was saved.
        End Try
    End Sub

    ''' <summary>
    ''' Every store adds the same four options, so a saved store and a loaded one line up by name.
    ''' </summary>
    Private Shared Function NewStore() As OptionStore
        Dim Store As New OptionStore
        Store.KeyAdd("Lot", Keys.B, "Main")
        Store.ColorAdd("Back", Color.Navy)
        Store.TextAdd("Bid Text", "Bid")
        Store.SoundAdd("Buzzer", "Buzzer.wav")
        Return Store
    End Function

    <Fact>
    Public Sub OptionStoreSavesToAndLoadsFromTheRegistry()
        Dim Saved As OptionStore = NewStore()
        Saved("Lot") = Keys.F3
        Saved.Color("Back") = Color.FromArgb(255, 10, 20, 30)
        Saved.Text("Bid Text") = "Current bid"
        ' A name that was never added is expected to be ignored; the final Assert.Null checks it
        ' was neither saved nor created.
        Saved.Text("Never Added") = "ignored"
        Saved.SaveToRegistry(ProgramName)

        Dim Loaded As OptionStore = NewStore()
        ' "Ask Text" was never saved, so after loading it should keep its default, "Asking".
        Loaded.TextAdd("Ask Text", "Asking")
        Loaded.LoadFromRegistry(ProgramName)

        Assert.Equal(Keys.F3, Loaded("Lot"))
        Assert.Equal(Color.FromArgb(255, 10, 20, 30).ToArgb, Loaded.Color("Back").ToArgb)
        Assert.Equal("Current bid", Loaded.Text("Bid Text"))
        Assert.Equal("Buzzer.wav", Loaded.Sound("Buzzer"))
        Assert.Equal("Asking", Loaded.Text("Ask Text"))
        Assert.Null(Loaded.Text("Never Added"))
    End Sub

    <Fact>
    Public Sub UnsavedKeyWithADisallowedOrClashingDefaultGetsTheFirstFreeLetter()
        ' Only "Lot" = B is saved, so Bid, Ask and Next have to be settled from their defaults
        ' while loading.
        NewStore().SaveToRegistry(ProgramName)

        Dim Loaded As OptionStore = NewStore()
        ' Traced against the asserts: Bid's default B clashes with Lot in "Main", A is disallowed
        ' and B is taken, so Bid gets C. Ask's F5 is disallowed and "Other" uses no B, so Ask gets
        ' B. Next keeps Home.
        Loaded.KeyAdd("Bid", Keys.B, "Main")
        Loaded.KeyAdd("Ask", Keys.F5, "Other")
        Loaded.KeyAdd("Next", Keys.Home, "Third")
        Loaded.KeyDisallow(Keys.A)
        Loaded.KeyDisallow(Keys.F5)
        Loaded.LoadFromRegistry(ProgramName)

        Assert.Equal(Keys.B, Loaded("Lot"))
        Assert.Equal(Keys.C, Loaded("Bid"))
        Assert.Equal(Keys.B, Loaded("Ask"))
        Assert.Equal(Keys.Home, Loaded("Next"))
    End Sub

    <Fact>
    Public Sub KeyTransferRefusesADisallowedKey()
        Dim Store As OptionStore = NewStore()
        Store.KeyDisallow(Keys.F12)
        Dim Picker As New KeySelect With {.Name = "ksLot"}
        Dim Transfer As New KeyTransfer(Store)
        Transfer.AddKeySelect(Picker, "Lot")
        Transfer.LoadFromStore()

        ' OnKeyDown is protected, so reflection calls it on the picker's text box to stand in for
        ' real key presses.
        Dim PressKey = Sub(Key As Keys) GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Picker.txtKey, {New KeyEventArgs(Key)})
        ' Enter is expected to start capture. F12 is then refused, leaving B in both the picker
        ' and the store.
        PressKey(Keys.Enter)
        PressKey(Keys.F12)
        Assert.Equal(Keys.B, Picker.KeyCode)
        Assert.Equal(Keys.B, Store("Lot"))

        ' Capture stays open after a refusal: the next key is taken.
        PressKey(Keys.G)
        Assert.Equal(Keys.G, Store("Lot"))
    End Sub

    <Fact>
    Public Sub TextAutoSizeGivesTheGroupTheSizeOfItsLongestText()
        ' AutoSize is off and the size is fixed, so only the font can change. Compatible rendering
        ' is off so TextRenderer measures text the way the label draws it.
        Dim MakeLabel = Function(Text As String) New Label With {.AutoSize = False, .Size = New Size(200, 40), .Text = Text, .BorderStyle = BorderStyle.FixedSingle, .UseCompatibleTextRendering = False}
        Dim ShortLabel As Label = MakeLabel("Lot"), LongLabel As Label = MakeLabel("Reserve not met, lot withdrawn")
        Dim ShortAlone As Label = MakeLabel("Lot"), LongAlone As Label = MakeLabel("Reserve not met, lot withdrawn")

        ' The group shares one font size, while the two single instances give the sizes each text
        ' would get on its own for comparison.
        Dim Group As New TextAutoSize(False, ShortLabel, LongLabel)
        Dim Alone1 As New TextAutoSize(False, ShortAlone)
        Dim Alone2 As New TextAutoSize(False, LongAlone)

        Assert.Equal(LongAlone.Font.Size, ShortLabel.Font.Size)
        Assert.Equal(LongAlone.Font.Size, LongLabel.Font.Size)
        Assert.True(ShortAlone.Font.Size > LongAlone.Font.Size)
        ' The text fits inside the border, where it is drawn.
        Assert.True(TextRenderer.MeasureText(ShortAlone.Text, ShortAlone.Font).Height <= ShortAlone.ClientSize.Height)
    End Sub

    <Fact>
    Public Sub StretchScalesAndCentresTheControls()
        Dim Container As New Panel With {.Size = New Size(200, 100)}
        Dim Button As New Button With {.Bounds = New Rectangle(10, 10, 50, 20), .Font = New Font(FontFamily.GenericSansSerif, 8)}
        Container.Controls.Add(Button)
        Dim Stretcher As New Stretch(Container)
        Stretcher.RecordProps()

        ' Width grows 200 to 400 (×2) and height 100 to 300 (×3). At ×2 the button becomes
        ' 20,20,100,40, and the 100 spare pixels give 50 above, so y becomes 70.
        Container.Size = New Size(400, 300)
        Stretcher.StretchProps()

        ' The smaller proportion (2) is used; the 100 pixels left over in height are split.
        Assert.Equal(New Rectangle(20, 70, 100, 40), Button.Bounds)
        Assert.Equal(16, Button.Font.Size)
    End Sub

    <Fact>
    Public Sub WindowStateSavesAndRestoresTheBounds()
        ' A manual start position keeps the restored bounds as set instead of letting Windows
        ' place the form.
        Dim First As New Form With {.StartPosition = FormStartPosition.Manual}
        Dim FirstState As New WindowState(ProgramName, "Board", First)
        First.Bounds = New Rectangle(40, 50, 300, 200)
        ' Save must succeed before a fresh form under the same program and "Board" name can load
        ' these bounds. "Controller" was never saved, so its Load returns False.
        Assert.True(FirstState.Save())

        Dim Second As New Form With {.StartPosition = FormStartPosition.Manual}
        Assert.True(New WindowState(ProgramName, "Board", Second).Load())
        Assert.Equal(New Rectangle(40, 50, 300, 200), Second.Bounds)
        Assert.False(New WindowState(ProgramName, "Controller", New Form).Load())
    End Sub
End Class
