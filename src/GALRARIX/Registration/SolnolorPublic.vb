' Holds two public integer constants shared across the namespace.
Namespace GALRARIX.Registration
Module SolnolorPublic
	Public Const SOLNOLOR_P1 = 4029
	Public Const SOLNOLOR_P2 = 35433
End Module
End Namespace
