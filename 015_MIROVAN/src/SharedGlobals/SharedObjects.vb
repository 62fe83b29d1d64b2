' Holds two late-bound Object references, MainOwner and ActiveContext, that any code can read or
' replace.
Imports MIROVAN
Namespace Global.SharedGlobals
Module SharedObjects
  Public MainOwner As Object
  Public ActiveContext As Object
End Module
End Namespace
