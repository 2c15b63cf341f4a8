' Declares an empty Protocol class in the Solnolor.Net.Protocol namespace.
Namespace Solnolor.Net.Protocol

    Friend Class Protocol

    End Class

End Namespace
