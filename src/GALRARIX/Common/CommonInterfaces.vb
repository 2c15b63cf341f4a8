Namespace GALRARIX.CommonInterfaces
''' <summary>
''' Marks a control that lays out and scales its own children. The control walks in
''' CommonFunctions, Stretch and StretchForm do not descend into it.
''' </summary>
Friend Interface ISkipChildControls
End Interface

''' <summary>
''' The properties Stretch records and scales for a control that implements IStretchControlStandard.
''' </summary>
<Flags()> Friend Enum StretchControlProperties
    None = 0
    Width = 1
    Height = 2
    MarginLeft = 4
    MarginTop = 8
    MarginRight = 16
    MarginBottom = 32
    PaddingLeft = 64
    PaddingTop = 128
    PaddingRight = 256
    PaddingBottom = 512
    FontSize = 1024
End Enum

''' <summary>
''' A control whose location and chosen properties Stretch records and scales for it.
''' </summary>
Friend Interface IStretchControlStandard
    ReadOnly Property AutomaticProperties() As StretchControlProperties
End Interface

''' <summary>
''' A control that records its own properties and scales them itself by the proportion given.
''' </summary>
Friend Interface IStretchControlCustom
    Sub RecordProps()
    Sub StretchProps(ByVal Proportion As Double)
End Interface
End Namespace
