Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.ComponentModel.Design
Namespace MIROVAN.UtilityLibrary
''' <summary>
''' Allows multiple types to be specified and displayed in a property grid in the designer for a control.
''' </summary>
<LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class ScreenMultiCollectionEditor2
  Inherits ScreenMultiCollectionEditor

  ''' <summary>
  ''' This returns the same shared list as the base editor.
  ''' </summary>
  Protected Overrides Function CreateNewItemTypes() As Type()
    Return ScreenMultiCollectionEditor2.IncludedTypes
  End Function 'CreateNewItemTypes


  ''' <summary>
  ''' Shadows only the name. Reads and writes go to the base class storage, so setting the list
  ''' through either class changes both.
  ''' </summary>
  Public Shared Shadows Property IncludedTypes() As Type()
    Get
      Return ScreenMultiCollectionEditor.IncludedTypes
    End Get
    Set
      ScreenMultiCollectionEditor.IncludedTypes = Value
    End Set
  End Property

#Region "constructor"
  Public Sub New(ByVal type As Type)
    MyBase.New(type)
  End Sub

  ''' <summary>
  ''' The license is checked once for this type, independently of the base class check.
  ''' </summary>
  Shared Sub New()
    System.ComponentModel.LicenseManager.Validate(GetType(ScreenMultiCollectionEditor2))
  End Sub

#End Region

End Class
End Namespace
