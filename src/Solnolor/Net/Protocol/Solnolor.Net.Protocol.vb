' Declares the tag values for each channel type.
Imports Solnolor.Net.ErrorHandler

Namespace Solnolor.Net.Protocol

    Friend Enum enmChannelType
        Securate = &H81
        ''' <summary>
        ''' Bracketed because Public is a keyword.
        ''' </summary>
        [Public] = &H80
        Diagnosis = &H0
    End Enum
End Namespace
