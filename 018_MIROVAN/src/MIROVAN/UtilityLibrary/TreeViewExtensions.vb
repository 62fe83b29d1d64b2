' Groups Sort overloads that take either a TreeNodeCollection or a TreeNode together with a
' SortOrder or a Boolean, plus a private SortNodes helper that takes an object and a SortOrder.
' The module's constructor runs the library's license bootstrap and then validates the module's
' license, as the other utility types do. A missing license therefore raises an error on first use
' of any member.
Namespace MIROVAN.UtilityLibrary
<System.ComponentModel.LicenseProviderAttribute(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Module TreeViewExtensions

   Sub New()
      Bootstrap.LicenseBootstrap.Initialize()
      System.ComponentModel.LicenseManager.Validate(GetType(TreeViewExtensions))
   End Sub

   Public Sub Sort(ByVal e As TreeNodeCollection, ByVal p As SortOrder)

   End Sub

   '******************************************************************************
   'Routine:      Sort
   'Description:  Sorts child nodes of the parent

   Public Sub Sort(ByVal e As TreeNode, Optional ByVal p As Boolean = True)
   End Sub

   Public Sub Sort(ByVal e As TreeNode, ByVal p As SortOrder, Optional ByVal s As Boolean = True)

   End Sub

#Region "Sort"
   '****************************************************************************
   ' TreeView SORT
   '****************************************************************************
   Private Sub SortNodes(ByVal e As Object, ByVal p As SortOrder)


   End Sub

#End Region

End Module
End Namespace
