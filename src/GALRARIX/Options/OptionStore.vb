' Keeps named program settings in one Hashtable per kind of setting and saves them to, and loads
' them from, the per-user registry area that VB's GetSetting and SaveSetting use. Each entry holds
' a current value, a default and a group name. Callers must first register each name with its
' default through an Add method; after that, the typed properties read and change current values,
' and LoadFromRegistry and SaveToRegistry handle only names already registered. Every typed member
' goes through four private helpers that box and unbox an InfoStruct, so an empty or unknown name
' reads as Nothing or a per-type fallback, and writes to it are ignored. Keyboard keys also have a
' shared set of disallowed keys, and on load they get a per-group conflict check that can pick a
' replacement key.
Imports GALRARIX.XKeysCommon

Namespace GALRARIX.Options

''' <summary>
''' A new instance starts empty. The fields are Protected, so derived classes can reach the tables
''' directly, and CopyAll reads them on a second instance.
''' </summary>
Friend Class OptionStore

    ''' <summary>
    ''' Each table below maps a setting name to a boxed InfoStruct. Names are Hashtable keys with
    ''' the default comparer, so they are matched case-sensitively.
    ''' </summary>
    Protected m_KeyTable As New Hashtable
    Protected m_XKeysKeyTable As New Hashtable
    Protected m_ColorTable As New Hashtable
    Protected m_PictureTable As New Hashtable
    Protected m_SoundTable As New Hashtable
    Protected m_TextTable As New Hashtable
    Protected m_TimeTable As New Hashtable
    Protected m_NumLockTable As New Hashtable
    Protected m_ClockDirectionTable As New Hashtable
    Protected m_DigitTypeTable As New Hashtable
    Protected m_MediaTable As New Hashtable
    ''' <summary>
    ''' Unlike the other tables, this one maps a Keys value to itself and serves only as a set for
    ''' KeyIsDisallowed; it holds no InfoStruct entries.
    ''' </summary>
    Protected m_KeysDisallowedTable As New Hashtable

#Region "StandardKeys"

    ''' <summary>
    ''' Registers a keyboard key with its default, replacing any earlier entry of the same name. If
    ''' the default is already disallowed, the current value becomes Keys.None while KeyCodeDefault
    ''' still reports the original default. Keys disallowed after this call are not rechecked here.
    ''' </summary>
    Public Sub KeyAdd(ByVal KeyName As String, ByVal DefaultKeyCode As System.Windows.Forms.Keys, Optional ByVal GroupName As String = "")
        AddInfo(m_KeyTable, KeyName, DefaultKeyCode, GroupName)
        If KeyIsDisallowed(DefaultKeyCode) Then Me.KeyCode(KeyName) = Keys.None
    End Sub 'KeyAdd

    ''' <summary>
    ''' Default property, so store("Name") reads or writes the key's current code. An unregistered
    ''' name reads as Nothing converted to Keys, which is 0 (Keys.None), and setting it does
    ''' nothing.
    ''' </summary>
    Default Public Property KeyCode(ByVal KeyName As String) As System.Windows.Forms.Keys
        Get
            KeyCode = GetInfoCurVal(m_KeyTable, KeyName)
        End Get
        Set(ByVal Value As Keys)
            SetInfoCurVal(m_KeyTable, KeyName, Value)
        End Set
    End Property 'KeyCode

    Public ReadOnly Property KeyCodeDefault(ByVal KeyName As String) As System.Windows.Forms.Keys
        Get
            KeyCodeDefault = GetInfoDefaultVal(m_KeyTable, KeyName)
        End Get
    End Property 'KeyCodeDefault

    Public ReadOnly Property KeyGroupName(ByVal KeyName As String) As String
        Get
            KeyGroupName = GetInfoGroupName(m_KeyTable, KeyName)
        End Get
    End Property 'KeyGroupName

    ''' <summary>
    ''' Returns the table's live key collection, not a snapshot. Writing entries while enumerating
    ''' it makes the enumeration fail, which is why LoadFromRegistry copies the names out first.
    ''' </summary>
    Public ReadOnly Property KeyNames() As ICollection
        Get
            KeyNames = m_KeyTable.Keys
        End Get
    End Property 'KeyNames

    ''' <summary>
    ''' Uses Hashtable.Add, so disallowing the same key twice throws ArgumentException. Only
    ''' standard keys consult this set, through KeyAdd and the letter search in LoadFromRegistry;
    ''' X-keys codes never do.
    ''' </summary>
    Public Sub KeyDisallow(ByVal DisallowedKey As System.Windows.Forms.Keys)
        m_KeysDisallowedTable.Add(DisallowedKey, DisallowedKey)
    End Sub 'KeyDisallow

    Public Function KeyIsDisallowed(ByVal TheKey As System.Windows.Forms.Keys) As Boolean
        KeyIsDisallowed = m_KeysDisallowedTable.Contains(TheKey)
    End Function 'KeyIsDisallowed

#End Region

#Region "XKeysKeys"

    ''' <summary>
    ''' Works like KeyAdd for X-keys codes, except that there is no disallowed check for this kind.
    ''' </summary>
    Public Sub XKeysKeyAdd(ByVal KeyName As String, ByVal DefaultKeyCode As XKeysGeneral.KeyEnum, Optional ByVal GroupName As String = "")
        AddInfo(m_XKeysKeyTable, KeyName, DefaultKeyCode, GroupName)
    End Sub 'XKeysKeyAdd

    ''' <summary>
    ''' An unregistered name reads as Nothing converted to the enum, which is its zero value.
    ''' </summary>
    Public Property XKeysKeyCode(ByVal KeyName As String) As XKeysGeneral.KeyEnum
        Get
            XKeysKeyCode = GetInfoCurVal(m_XKeysKeyTable, KeyName)
        End Get
        Set(ByVal Value As XKeysGeneral.KeyEnum)
            SetInfoCurVal(m_XKeysKeyTable, KeyName, Value)
        End Set
    End Property 'XKeysKeyCode

    Public ReadOnly Property XKeysKeyCodeDefault(ByVal KeyName As String) As XKeysGeneral.KeyEnum
        Get
            XKeysKeyCodeDefault = GetInfoDefaultVal(m_XKeysKeyTable, KeyName)
        End Get
    End Property 'XKeysKeyCodeDefault

    Public ReadOnly Property XKeysKeyGroupName(ByVal KeyName As String) As String
        Get
            XKeysKeyGroupName = GetInfoGroupName(m_XKeysKeyTable, KeyName)
        End Get
    End Property 'XKeysKeyGroupName

    Public ReadOnly Property XKeysKeyNames() As ICollection
        Get
            XKeysKeyNames = m_XKeysKeyTable.Keys
        End Get
    End Property 'XKeysKeyNames

#End Region

#Region "Colors"

    ''' <summary>
    ''' Colors are persisted as a single ARGB integer by SaveToRegistry.
    ''' </summary>
    Public Sub ColorAdd(ByVal ColorName As String, ByVal DefaultColor As Color, Optional ByVal GroupName As String = "")
        AddInfo(m_ColorTable, ColorName, DefaultColor, GroupName)
    End Sub 'ColorAdd

    ''' <summary>
    ''' Checks for Nothing explicitly, so an empty or unregistered name reads as Color.Empty.
    ''' </summary>
    Public Property Color(ByVal ColorName As String) As Color
        Get
            Dim Temp As Object = GetInfoCurVal(m_ColorTable, ColorName)
            If Temp Is Nothing Then
                Color = System.Drawing.Color.Empty
            Else
                Color = CType(Temp, Color)
            End If
        End Get
        Set(ByVal Value As Color)
            SetInfoCurVal(m_ColorTable, ColorName, Value)
        End Set
    End Property 'Color

    ''' <summary>
    ''' Uses the same Nothing fallback as Color, but reads the registered default instead of the
    ''' current value.
    ''' </summary>
    Public ReadOnly Property ColorDefault(ByVal ColorName As String) As Color
        Get
            Dim Temp As Object = GetInfoDefaultVal(m_ColorTable, ColorName)
            If Temp Is Nothing Then
                ColorDefault = System.Drawing.Color.Empty
            Else
                ColorDefault = CType(Temp, Color)
            End If
        End Get
    End Property 'ColorDefault

    Public ReadOnly Property ColorGroupName(ByVal ColorName As String) As String
        Get
            ColorGroupName = GetInfoGroupName(m_ColorTable, ColorName)
        End Get
    End Property 'ColorGroupName

    Public ReadOnly Property ColorNames() As ICollection
        Get
            ColorNames = m_ColorTable.Keys
        End Get
    End Property 'ColorNames

#End Region

#Region "Pictures"

    ''' <summary>
    ''' The string is kept exactly as given; nothing in this class opens or checks what it names.
    ''' </summary>
    Public Sub PictureAdd(ByVal PictureName As String, ByVal DefaultPicture As String, Optional ByVal GroupName As String = "")
        AddInfo(m_PictureTable, PictureName, DefaultPicture, GroupName)
    End Sub 'PictureAdd

    ''' <summary>
    ''' Unregistered names read as Nothing, and setting them is ignored.
    ''' </summary>
    Public Property Picture(ByVal PictureName As String) As String
        Get
            Picture = GetInfoCurVal(m_PictureTable, PictureName)
        End Get
        Set(ByVal Value As String)
            SetInfoCurVal(m_PictureTable, PictureName, Value)
        End Set
    End Property 'Picture

    Public ReadOnly Property PictureDefault(ByVal PictureName As String) As String
        Get
            PictureDefault = GetInfoDefaultVal(m_PictureTable, PictureName)
        End Get
    End Property 'PictureDefault

    Public ReadOnly Property PictureGroupName(ByVal PictureName As String) As String
        Get
            PictureGroupName = GetInfoGroupName(m_PictureTable, PictureName)
        End Get
    End Property 'PictureGroupName

    Public ReadOnly Property PictureNames() As ICollection
        Get
            PictureNames = m_PictureTable.Keys
        End Get
    End Property 'PictureNames

#End Region

#Region "Sounds"

    ''' <summary>
    ''' Sounds are plain strings, handled the same way as pictures.
    ''' </summary>
    Public Sub SoundAdd(ByVal SoundName As String, ByVal DefaultSound As String, Optional ByVal GroupName As String = "")
        AddInfo(m_SoundTable, SoundName, DefaultSound, GroupName)
    End Sub 'SoundAdd

    Public Property Sound(ByVal SoundName As String) As String
        Get
            Sound = GetInfoCurVal(m_SoundTable, SoundName)
        End Get
        Set(ByVal Value As String)
            SetInfoCurVal(m_SoundTable, SoundName, Value)
        End Set
    End Property 'Sound

    Public ReadOnly Property SoundDefault(ByVal SoundName As String) As String
        Get
            SoundDefault = GetInfoDefaultVal(m_SoundTable, SoundName)
        End Get
    End Property 'SoundDefault

    Public ReadOnly Property SoundGroupName(ByVal SoundName As String) As String
        Get
            SoundGroupName = GetInfoGroupName(m_SoundTable, SoundName)
        End Get
    End Property 'SoundGroupName

    Public ReadOnly Property SoundNames() As ICollection
        Get
            SoundNames = m_SoundTable.Keys
        End Get
    End Property 'SoundNames

#End Region

#Region "Texts"

    ''' <summary>
    ''' Texts are plain strings; on load, a missing registry value falls back to this default.
    ''' </summary>
    Public Sub TextAdd(ByVal TextName As String, ByVal DefaultText As String, Optional ByVal GroupName As String = "")
        AddInfo(m_TextTable, TextName, DefaultText, GroupName)
    End Sub 'TextAdd

    Public Property Text(ByVal TextName As String) As String
        Get
            Text = GetInfoCurVal(m_TextTable, TextName)
        End Get
        Set(ByVal Value As String)
            SetInfoCurVal(m_TextTable, TextName, Value)
        End Set
    End Property 'Text

    Public ReadOnly Property TextDefault(ByVal TextName As String) As String
        Get
            TextDefault = GetInfoDefaultVal(m_TextTable, TextName)
        End Get
    End Property 'TextDefault

    Public ReadOnly Property TextGroupName(ByVal TextName As String) As String
        Get
            TextGroupName = GetInfoGroupName(m_TextTable, TextName)
        End Get
    End Property 'TextGroupName

    Public ReadOnly Property TextNames() As ICollection
        Get
            TextNames = m_TextTable.Keys
        End Get
    End Property 'TextNames

#End Region

#Region "Times"

    ''' <summary>
    ''' Times are kept as TimeSpan values and persisted as a tick count.
    ''' </summary>
    Public Sub TimeAdd(ByVal TimeName As String, ByVal DefaultTime As System.TimeSpan, Optional ByVal GroupName As String = "")
        AddInfo(m_TimeTable, TimeName, DefaultTime, GroupName)
    End Sub 'TimeAdd

    ''' <summary>
    ''' A name with no entry reads as a zero TimeSpan rather than Nothing.
    ''' </summary>
    Public Property Time(ByVal TimeName As String) As System.TimeSpan
        Get
            Dim Temp As Object = GetInfoCurVal(m_TimeTable, TimeName)
            If Temp Is Nothing Then
                Time = New TimeSpan
            Else
                Time = CType(Temp, TimeSpan)
            End If
        End Get
        Set(ByVal Value As System.TimeSpan)
            SetInfoCurVal(m_TimeTable, TimeName, Value)
        End Set
    End Property 'Time

    Public ReadOnly Property TimeDefault(ByVal TimeName As String) As System.TimeSpan
        Get
            Dim Temp As Object = GetInfoDefaultVal(m_TimeTable, TimeName)
            If Temp Is Nothing Then
                TimeDefault = New TimeSpan
            Else
                TimeDefault = CType(Temp, TimeSpan)
            End If
        End Get
    End Property 'TimeDefault

    Public ReadOnly Property TimeGroupName(ByVal TimeName As String) As String
        Get
            TimeGroupName = GetInfoGroupName(m_TimeTable, TimeName)
        End Get
    End Property 'TimeGroupName

    Public ReadOnly Property TimeNames() As ICollection
        Get
            TimeNames = m_TimeTable.Keys
        End Get
    End Property 'TimeNames

#End Region

#Region "NumLocks"
    ''' <summary>
    ''' Enum-valued settings like this one are written to the registry as their numeric value and
    ''' read back with Val.
    ''' </summary>
    Public Sub NumLockAdd(ByVal NumLockName As String, ByVal DefaultNumLock As NumLockSelect.NumLockSettingEnum, Optional ByVal GroupName As String = "")
        AddInfo(m_NumLockTable, NumLockName, DefaultNumLock, GroupName)
    End Sub 'NumLockAdd

    Public Property NumLock(ByVal NumLockName As String) As NumLockSelect.NumLockSettingEnum
        Get
            NumLock = GetInfoCurVal(m_NumLockTable, NumLockName)
        End Get
        Set(ByVal Value As NumLockSelect.NumLockSettingEnum)
            SetInfoCurVal(m_NumLockTable, NumLockName, Value)
        End Set
    End Property 'NumLock

    Public ReadOnly Property NumLockDefault(ByVal NumLockName As String) As NumLockSelect.NumLockSettingEnum
        Get
            NumLockDefault = GetInfoDefaultVal(m_NumLockTable, NumLockName)
        End Get
    End Property 'NumLockDefault

    Public ReadOnly Property NumLockGroupName(ByVal NumLockName As String) As String
        Get
            NumLockGroupName = GetInfoGroupName(m_NumLockTable, NumLockName)
        End Get
    End Property 'NumLockGroupName

    Public ReadOnly Property NumLockNames() As ICollection
        Get
            NumLockNames = m_NumLockTable.Keys
        End Get
    End Property 'NumLockNames
#End Region

#Region "ClockDirections"
    ''' <summary>
    ''' Stored and loaded as a number, like NumLock.
    ''' </summary>
    Public Sub ClockDirectionAdd(ByVal ClockDirectionName As String, ByVal DefaultClockDirection As Timing.TimeKeeper.CountDirectionEnum, Optional ByVal GroupName As String = "")
        AddInfo(m_ClockDirectionTable, ClockDirectionName, DefaultClockDirection, GroupName)
    End Sub 'ClockDirectionAdd

    Public Property ClockDirection(ByVal ClockDirectionName As String) As Timing.TimeKeeper.CountDirectionEnum
        Get
            ClockDirection = GetInfoCurVal(m_ClockDirectionTable, ClockDirectionName)
        End Get
        Set(ByVal Value As Timing.TimeKeeper.CountDirectionEnum)
            SetInfoCurVal(m_ClockDirectionTable, ClockDirectionName, Value)
        End Set
    End Property 'ClockDirection

    Public ReadOnly Property ClockDirectionDefault(ByVal ClockDirectionName As String) As Timing.TimeKeeper.CountDirectionEnum
        Get
            ClockDirectionDefault = GetInfoDefaultVal(m_ClockDirectionTable, ClockDirectionName)
        End Get
    End Property 'ClockDirectionDefault

    Public ReadOnly Property ClockDirectionGroupName(ByVal ClockDirectionName As String) As String
        Get
            ClockDirectionGroupName = GetInfoGroupName(m_ClockDirectionTable, ClockDirectionName)
        End Get
    End Property 'ClockDirectionGroupName

    Public ReadOnly Property ClockDirectionNames() As ICollection
        Get
            ClockDirectionNames = m_ClockDirectionTable.Keys
        End Get
    End Property 'ClockDirectionNames
#End Region

#Region "DigitTypes"
    ''' <summary>
    ''' Stored and loaded as a number, like NumLock.
    ''' </summary>
    Public Sub DigitTypeAdd(ByVal DigitTypeName As String, ByVal DefaultDigitType As LED.LEDTypeEnum, Optional ByVal GroupName As String = "")
        AddInfo(m_DigitTypeTable, DigitTypeName, DefaultDigitType, GroupName)
    End Sub 'DigitTypeAdd

    Public Property DigitType(ByVal DigitTypeName As String) As LED.LEDTypeEnum
        Get
            DigitType = GetInfoCurVal(m_DigitTypeTable, DigitTypeName)
        End Get
        Set(ByVal Value As LED.LEDTypeEnum)
            SetInfoCurVal(m_DigitTypeTable, DigitTypeName, Value)
        End Set
    End Property 'DigitType

    Public ReadOnly Property DigitTypeDefault(ByVal DigitTypeName As String) As LED.LEDTypeEnum
        Get
            DigitTypeDefault = GetInfoDefaultVal(m_DigitTypeTable, DigitTypeName)
        End Get
    End Property 'DigitTypeDefault

    Public ReadOnly Property DigitTypeGroupName(ByVal DigitTypeName As String) As String
        Get
            DigitTypeGroupName = GetInfoGroupName(m_DigitTypeTable, DigitTypeName)
        End Get
    End Property 'DigitTypeGroupName

    Public ReadOnly Property DigitTypeNames() As ICollection
        Get
            DigitTypeNames = m_DigitTypeTable.Keys
        End Get
    End Property 'DigitTypeNames
#End Region

#Region "Medias"

    ''' <summary>
    ''' Media entries are plain strings, handled the same way as pictures and sounds.
    ''' </summary>
    Public Sub MediaAdd(ByVal MediaName As String, ByVal DefaultMedia As String, Optional ByVal GroupName As String = "")
        AddInfo(m_MediaTable, MediaName, DefaultMedia, GroupName)
    End Sub 'MediaAdd

    Public Property Media(ByVal MediaName As String) As String
        Get
            Media = GetInfoCurVal(m_MediaTable, MediaName)
        End Get
        Set(ByVal Value As String)
            SetInfoCurVal(m_MediaTable, MediaName, Value)
        End Set
    End Property 'Media

    Public ReadOnly Property MediaDefault(ByVal MediaName As String) As String
        Get
            MediaDefault = GetInfoDefaultVal(m_MediaTable, MediaName)
        End Get
    End Property 'MediaDefault

    Public ReadOnly Property MediaGroupName(ByVal MediaName As String) As String
        Get
            MediaGroupName = GetInfoGroupName(m_MediaTable, MediaName)
        End Get
    End Property 'MediaGroupName

    Public ReadOnly Property MediaNames() As ICollection
        Get
            MediaNames = m_MediaTable.Keys
        End Get
    End Property 'MediaNames

#End Region

#Region "Copy and Clone"

    ''' <summary>
    ''' Creates an empty store, then replaces all of its tables with copies of this store's tables.
    ''' The clone therefore has the same names, defaults, groups, current values and disallowed
    ''' keys.
    ''' </summary>
    Public Function Clone() As OptionStore
        Clone = New OptionStore
        CopyAll(Me, Clone)
    End Function 'Clone

    ''' <summary>
    ''' Replaces every table of this store with a copy of SourceStore's tables, so names registered
    ''' only in this store are dropped rather than merged.
    ''' </summary>
    Public Sub Copy(ByRef SourceStore As OptionStore)
        CopyAll(SourceStore, Me)
    End Sub 'Copy

    ''' <summary>
    ''' Hashtable.Clone is shallow, but SetInfoCurVal always stores a newly boxed InfoStruct rather
    ''' than changing one in place. A value set through either store's properties afterwards
    ''' therefore does not show in the other.
    ''' </summary>
    Private Sub CopyAll(ByRef SourceStore As OptionStore, ByRef DestinationStore As OptionStore)
        DestinationStore.m_KeyTable = CType(SourceStore.m_KeyTable.Clone, Hashtable)
        DestinationStore.m_XKeysKeyTable = CType(SourceStore.m_XKeysKeyTable.Clone, Hashtable)
        DestinationStore.m_KeysDisallowedTable = CType(SourceStore.m_KeysDisallowedTable.Clone, Hashtable)
        DestinationStore.m_ColorTable = CType(SourceStore.m_ColorTable.Clone, Hashtable)
        DestinationStore.m_PictureTable = CType(SourceStore.m_PictureTable.Clone, Hashtable)
        DestinationStore.m_SoundTable = CType(SourceStore.m_SoundTable.Clone, Hashtable)
        DestinationStore.m_TextTable = CType(SourceStore.m_TextTable.Clone, Hashtable)
        DestinationStore.m_TimeTable = CType(SourceStore.m_TimeTable.Clone, Hashtable)
        DestinationStore.m_NumLockTable = CType(SourceStore.m_NumLockTable.Clone, Hashtable)
        DestinationStore.m_ClockDirectionTable = CType(SourceStore.m_ClockDirectionTable.Clone, Hashtable)
        DestinationStore.m_DigitTypeTable = CType(SourceStore.m_DigitTypeTable.Clone, Hashtable)
        DestinationStore.m_MediaTable = CType(SourceStore.m_MediaTable.Clone, Hashtable)
    End Sub 'CopyALL

#End Region

    ''' <summary>
    ''' Reads every registered setting under ProgramName, with one section per kind. Names are only
    ''' looked up, never discovered, so a value stored for an unregistered name is ignored. Values
    ''' are the text that SaveToRegistry writes, parsed back with Val, CLng or FromArgb.
    ''' </summary>
    Public Sub LoadFromRegistry(ByVal ProgramName As String)
        Dim KeysExist As Collection = New Collection, KeysDontExist As Collection = New Collection
        Dim TempNames As String
        Dim TempValue As String, FoundValue As Boolean
        Dim TempKeyCode As Keys, TempXKeysCode As XKeysGeneral.KeyEnum

        ' The names are copied out first because later loops write into m_KeyTable, and changing a
        ' Hashtable while enumerating its Keys collection makes the enumerator throw.
        With KeysExist
            .Clear()
            For Each TempNames In KeyNames
                .Add(TempNames)
            Next TempNames
        End With

        With KeysDontExist
            .Clear()
            For Each TempNames In KeysExist

                ' An empty result means the name was never saved. Such names are set aside for the
                ' default-and-conflict handling below instead of getting a value now.
                TempValue = GetSetting(ProgramName, "Keys", TempNames, "")

                If TempValue = "" Then
                    .Add(TempNames)
                Else
                    ' Val reads the leading number of the stored text, so "65" gives Keys.A and
                    ' text with no leading number gives 0 (Keys.None). A saved Keys.None is "0",
                    ' not empty, so it loads as None and is not replaced by the default.
                    KeyCode(TempNames) = Val(TempValue)
                End If

            Next TempNames
        End With

        ' This runs after all saved keys are loaded, so conflicts are checked against the loaded
        ' codes. Unsaved names are handled one at a time in the hashtable's enumeration order;
        ' each sees the codes chosen for earlier ones, while later unsaved names still hold the
        ' current value they had before the load.
        For Each TempNames In KeysDontExist
            TempKeyCode = KeyCodeDefault(TempNames)
            If KeyIsDisallowed(TempKeyCode) Or KeyInUse(TempNames, TempKeyCode) Then
                FoundValue = False
                ' Tries Keys.A through Keys.Z (codes 65 to 90) and takes the first letter that is
                ' neither disallowed nor used in the same group. Example: two unsaved keys in one
                ' group both default to A, and no key there holds B. The first one processed finds
                ' A held by the other and takes B; the second then finds A free and keeps it.
                TempKeyCode = Keys.A
                Do
                    If (Not KeyIsDisallowed(TempKeyCode)) Then
                        If (Not KeyInUse(TempNames, TempKeyCode)) Then
                            Me.KeyCode(TempNames) = TempKeyCode
                            FoundValue = True
                            Exit Do
                        End If
                    End If
                    TempKeyCode += 1
                Loop Until TempKeyCode > Keys.Z
                ' If all 26 letters are taken or disallowed, the key is left unassigned.
                If Not FoundValue Then Me.KeyCode(TempNames) = Keys.None
            Else
                KeyCode(TempNames) = TempKeyCode
            End If

            'if the default keycode is disallowed or in use, find the first unused one
            'if there is no unused one, set to None

        Next TempNames

        ' The same two Collections are reused for X-keys names; names are snapshotted before
        ' writing, for the same reason as above.
        With KeysExist
            .Clear()
            For Each TempNames In XKeysKeyNames
                .Add(TempNames)
            Next TempNames
        End With

        With KeysDontExist
            .Clear()
            For Each TempNames In KeysExist

                TempValue = GetSetting(ProgramName, "XKeysKeys", TempNames, "")

                If TempValue = "" Then
                    .Add(TempNames)
                Else
                    XKeysKeyCode(TempNames) = Val(TempValue)
                End If

            Next TempNames
        End With

        ' An unsaved X-keys key gets its default unless another X-keys key in the same group
        ' already holds that code. In that case it gets None, with no search for a free code.
        For Each TempNames In KeysDontExist
            TempXKeysCode = XKeysKeyCodeDefault(TempNames)
            If XKeysKeyInUse(TempNames, TempXKeysCode) Then
                Me.XKeysKeyCode(TempNames) = XKeysGeneral.KeyEnum.None
            Else
                XKeysKeyCode(TempNames) = TempXKeysCode
            End If
        Next TempNames

        With KeysExist
            .Clear()
            For Each TempNames In ColorNames
                .Add(TempNames)
            Next TempNames
        End With

        ' Missing colors take their default; saved ones are ARGB integers. Example: opaque red
        ' saves as -65536 (&HFFFF0000). Val keeps the minus sign, and FromArgb rebuilds the color
        ' from that value.
        For Each TempNames In KeysExist

            TempValue = GetSetting(ProgramName, "Colors", TempNames, "")
            If TempValue = "" Then
                Color(TempNames) = ColorDefault(TempNames)
            Else
                Color(TempNames) = System.Drawing.Color.FromArgb(Val(TempValue))
            End If

        Next TempNames

        With KeysExist
            .Clear()
            For Each TempNames In PictureNames
                .Add(TempNames)
            Next TempNames
        End With

        ' GetSetting returns its last argument when nothing is stored, so a missing picture gets
        ' PictureDefault without a separate check. Sounds, text and media below follow the same
        ' pattern.
        For Each TempNames In KeysExist

            Picture(TempNames) = GetSetting(ProgramName, "Pictures", TempNames, PictureDefault(TempNames))

        Next TempNames

        With KeysExist
            .Clear()
            For Each TempNames In SoundNames
                .Add(TempNames)
            Next TempNames
        End With

        For Each TempNames In KeysExist

            Sound(TempNames) = GetSetting(ProgramName, "Sounds", TempNames, SoundDefault(TempNames))

        Next TempNames

        With KeysExist
            .Clear()
            For Each TempNames In TextNames
                .Add(TempNames)
            Next TempNames
        End With

        For Each TempNames In KeysExist

            Text(TempNames) = GetSetting(ProgramName, "Text", TempNames, TextDefault(TempNames))

        Next TempNames

        With KeysExist
            .Clear()
            For Each TempNames In TimeNames
                .Add(TempNames)
            Next TempNames
        End With

        Dim TempTimeSpan As TimeSpan, DefaultTimeSpan As TimeSpan

        ' Times are stored as tick counts, 10,000,000 per second, so one minute is saved as
        ' "600000000".
        For Each TempNames In KeysExist

            TempValue = GetSetting(ProgramName, "Time", TempNames, "")
            If TempValue = "" Then
                Time(TempNames) = TimeDefault(TempNames)
            Else
                ' Starting from a zero TimeSpan means that if CLng cannot parse the text, On Error
                ' Resume Next skips the assignment and the setting becomes zero, not the default.
                TempTimeSpan = New TimeSpan
                'EXP: in case the value is invalid
                On Error Resume Next
                TempTimeSpan = New TimeSpan(CLng(TempValue))
                On Error GoTo 0
                If TempTimeSpan = DefaultTimeSpan Then TempTimeSpan = New TimeSpan(0)
                Time(TempNames) = TempTimeSpan
            End If

        Next TempNames

        With KeysExist
            .Clear()
            For Each TempNames In NumLockNames
                .Add(TempNames)
            Next TempNames
        End With

        For Each TempNames In KeysExist

            ' The default enum is passed to GetSetting as an integer, so missing and saved entries
            ' both come back as numeric text for Val. A default whose value is 1, for example,
            ' reads back as "1" and then 1.
            NumLock(TempNames) = Val(GetSetting(ProgramName, "NumLock", TempNames, CInt(NumLockDefault(TempNames))))

        Next

        With KeysExist
            .Clear()
            For Each TempNames In ClockDirectionNames
                .Add(TempNames)
            Next TempNames
        End With

        For Each TempNames In KeysExist

            ' Uses the same numeric round trip as NumLock; an unparsable stored value gives 0.
            ClockDirection(TempNames) = Val(GetSetting(ProgramName, "ClockDirection", TempNames, CInt(ClockDirectionDefault(TempNames))))

        Next

        With KeysExist
            .Clear()
            For Each TempNames In DigitTypeNames
                .Add(TempNames)
            Next TempNames
        End With

        For Each TempNames In KeysExist

            ' Uses the same numeric round trip as NumLock.
            DigitType(TempNames) = Val(GetSetting(ProgramName, "DigitType", TempNames, CInt(DigitTypeDefault(TempNames))))

        Next

        With KeysExist
            .Clear()
            For Each TempNames In MediaNames
                .Add(TempNames)
            Next TempNames
        End With

        For Each TempNames In KeysExist

            ' A missing entry falls back to MediaDefault through GetSetting's default argument.
            Media(TempNames) = GetSetting(ProgramName, "Media", TempNames, MediaDefault(TempNames))

        Next TempNames
    End Sub 'LoadFromRegistry

    ''' <summary>
    ''' Writes the current value of every registered name, overwriting what is stored, in the
    ''' sections and formats that LoadFromRegistry reads. The tables can be enumerated directly here
    ''' because nothing writes to them during these loops.
    ''' </summary>
    Public Sub SaveToRegistry(ByVal ProgramName As String)
        Dim RegValue As String, Temp As System.Drawing.Color

        For Each RegKeyName As String In KeyNames
            ' CStr on an enum gives its number, so Keys.A becomes "65", which Val reads back on
            ' load.
            RegValue = CStr(KeyCode(RegKeyName))
            SaveSetting(ProgramName, "Keys", RegKeyName, RegValue)
        Next RegKeyName

        For Each RegKeyName As String In XKeysKeyNames
            RegValue = CStr(XKeysKeyCode(RegKeyName))
            SaveSetting(ProgramName, "XKeysKeys", RegKeyName, RegValue)
        Next RegKeyName


        For Each RegKeyName As String In ColorNames
            Temp = Color(RegKeyName)
            ' ToArgb packs alpha, red, green and blue into one Integer, so opaque colors are saved
            ' as negative numbers.
            RegValue = CStr(Temp.ToArgb)
            SaveSetting(ProgramName, "Colors", RegKeyName, RegValue)
        Next RegKeyName

        For Each RegKeyName As String In PictureNames
            RegValue = Picture(RegKeyName)
            SaveSetting(ProgramName, "Pictures", RegKeyName, RegValue)
        Next RegKeyName

        For Each RegKeyName As String In SoundNames
            RegValue = Sound(RegKeyName)
            SaveSetting(ProgramName, "Sounds", RegKeyName, RegValue)
        Next RegKeyName

        For Each RegKeyName As String In TextNames
            RegValue = CStr(Text(RegKeyName))
            SaveSetting(ProgramName, "Text", RegKeyName, RegValue)
        Next RegKeyName

        For Each RegKeyName As String In TimeNames
            Dim TempTime As TimeSpan = Time(RegKeyName)
            ' Saving the tick count keeps full TimeSpan precision; LoadFromRegistry rebuilds the
            ' value with CLng and New TimeSpan.
            RegValue = CStr(TempTime.Ticks)
            SaveSetting(ProgramName, "Time", RegKeyName, RegValue)
        Next RegKeyName

        For Each RegKeyName As String In NumLockNames
            RegValue = CStr(NumLock(RegKeyName))
            SaveSetting(ProgramName, "NumLock", RegKeyName, RegValue)
        Next RegKeyName

        For Each RegKeyName As String In ClockDirectionNames
            RegValue = CStr(ClockDirection(RegKeyName))
            SaveSetting(ProgramName, "ClockDirection", RegKeyName, RegValue)
        Next RegKeyName

        For Each RegKeyName As String In DigitTypeNames
            RegValue = CStr(DigitType(RegKeyName))
            SaveSetting(ProgramName, "DigitType", RegKeyName, RegValue)
        Next RegKeyName

        For Each RegKeyName As String In MediaNames
            RegValue = Media(RegKeyName)
            SaveSetting(ProgramName, "Media", RegKeyName, RegValue)
        Next RegKeyName
    End Sub 'SaveToRegistry

    ''' <summary>
    ''' Returns True when another registered key in the same group currently holds CurKeyCode. The
    ''' key itself is skipped, and keys in different groups may share a code. When nothing matches,
    ''' the Function returns its default value, False.
    ''' </summary>
    Private Function KeyInUse(ByVal CurKeyName As String, ByVal CurKeyCode As Keys) As Boolean
        Dim GroupName As String

        GroupName = KeyGroupName(CurKeyName)

        For Each TempKeyName As String In KeyNames
            If TempKeyName <> CurKeyName Then
                ' VB string equality treats Nothing as an empty string, so an empty group name and
                ' a Nothing group name count as the same group.
                If KeyGroupName(TempKeyName) = GroupName Then
                    If Me.KeyCode(TempKeyName) = CurKeyCode Then
                        Return True
                    End If
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Applies the same per-group rule as KeyInUse to X-keys codes; LoadFromRegistry uses it only
    ''' for X-keys names that were never saved.
    ''' </summary>
    Private Function XKeysKeyInUse(ByVal CurKeyName As String, ByVal CurKeyCode As XKeysGeneral.KeyEnum) As Boolean
        Dim GroupName As String

        GroupName = XKeysKeyGroupName(CurKeyName)

        For Each TempKeyName As String In XKeysKeyNames
            If TempKeyName <> CurKeyName Then
                If XKeysKeyGroupName(TempKeyName) = GroupName Then
                    If XKeysKeyCode(TempKeyName) = CurKeyCode Then
                        Return True
                    End If
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Stores a new InfoStruct whose current value starts equal to the default. Assigning through
    ''' the indexer replaces an existing entry of the same name instead of throwing.
    ''' </summary>
    Private Sub AddInfo(ByRef TheHashTable As Hashtable, ByRef InfoName As String, ByRef DefaultVal As Object, Optional ByVal GroupName As String = "")
        Dim TempInfoStruct As InfoStruct

        ' In VB, a comparison with Nothing is also true for an empty string, so empty names are
        ' silently not registered.
        If InfoName = Nothing Then Exit Sub

        TempInfoStruct = New InfoStruct
        TempInfoStruct.CurVal = DefaultVal
        TempInfoStruct.DefaultVal = DefaultVal
        TempInfoStruct.GroupName = GroupName
        TheHashTable(InfoName) = TempInfoStruct
    End Sub

    Private Function GetInfoCurVal(ByRef TheHashTable As Hashtable, ByRef InfoName As String) As Object
        ' Empty or unregistered names give Nothing, and each typed property turns that into its
        ' own fallback.
        If InfoName = Nothing Then GetInfoCurVal = Nothing : Exit Function
        If Not TheHashTable.Contains(InfoName) Then Return Nothing
        Dim TempInfoStruct As InfoStruct = CType(TheHashTable(InfoName), InfoStruct)
        Return TempInfoStruct.CurVal
    End Function

    Private Sub SetInfoCurVal(ByRef TheHashTable As Hashtable, ByRef InfoName As String, ByRef NewVal As Object)
        If InfoName = Nothing Then Exit Sub
        ' Unknown names are ignored rather than added, so a value can only be set after the
        ' matching Add call.
        If Not TheHashTable.Contains(InfoName) Then Exit Sub
        Dim TempInfoStruct As InfoStruct = CType(TheHashTable(InfoName), InfoStruct)
        TempInfoStruct.CurVal = NewVal
        ' Required because TempInfoStruct is an unboxed copy of the structure; without this line
        ' the change to CurVal would be lost.
        TheHashTable(InfoName) = TempInfoStruct
    End Sub

    Private Function GetInfoDefaultVal(ByRef TheHashTable As Hashtable, ByRef InfoName As String) As Object
        If InfoName = Nothing Then Return Nothing
        If Not TheHashTable.Contains(InfoName) Then Return Nothing
        Dim TempInfoStruct As InfoStruct = CType(TheHashTable(InfoName), InfoStruct)
        Return TempInfoStruct.DefaultVal
    End Function

    ''' <summary>
    ''' Declared As Object but returns the stored String or Nothing; the GroupName properties
    ''' convert it implicitly.
    ''' </summary>
    Private Function GetInfoGroupName(ByRef TheHashTable As Hashtable, ByRef InfoName As String) As Object
        If InfoName = Nothing Then Return Nothing
        If Not TheHashTable.Contains(InfoName) Then Return Nothing
        Dim TempInfoStruct As InfoStruct = CType(TheHashTable(InfoName), InfoStruct)
        Return TempInfoStruct.GroupName
    End Function

    ''' <summary>
    ''' Value type stored boxed in the tables, which is why SetInfoCurVal must store it back after a
    ''' change. CurVal and DefaultVal are Object so that one structure serves every kind of setting.
    ''' </summary>
    Private Structure InfoStruct
        Public CurVal As Object
        Public DefaultVal As Object
        Public GroupName As String
    End Structure

End Class

End Namespace
