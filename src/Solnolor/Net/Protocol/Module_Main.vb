Imports Solnolor.Net.Definition
Imports Solnolor.Net.Protocol

Namespace Solnolor.Net.Protocol
    ''' <summary>
    ''' Main is empty. SolnolorProtocol is Friend, so only code in this assembly can call it.
    ''' </summary>
    Module Module_Main

        'Main function
        Sub Main()

        End Sub

    End Module
End Namespace
