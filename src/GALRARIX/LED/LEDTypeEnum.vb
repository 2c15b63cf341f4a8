Namespace GALRARIX.LED
''' <summary>
''' How a digit is drawn. The first three follow the item order of DigitTypeSelect's list and are
''' saved to the registry by number.
''' </summary>
Friend Enum LEDTypeEnum As Integer
    Segments = 0
    Dots59 = 1
    SegmentsThicker = 2
    FontDigit = 3
End Enum
End Namespace
