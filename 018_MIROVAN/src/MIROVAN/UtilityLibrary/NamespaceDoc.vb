Namespace MIROVAN.UtilityLibrary

End Namespace
