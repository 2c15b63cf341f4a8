' Typed list of options that ScreenChooser passes to its dialog.
Namespace GALRARIX.Common
Class ScreenChooserOptionList
    Inherits Collections.Generic.List(Of ScreenChooserOption)

End Class
End Namespace
