' Declares GeneralModule in the EmptyGlobals namespace; it has no members.
Imports MIROVAN
Namespace Global.EmptyGlobals
Module GeneralModule
End Module
End Namespace
