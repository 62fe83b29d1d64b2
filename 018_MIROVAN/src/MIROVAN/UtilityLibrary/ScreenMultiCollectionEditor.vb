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
Public Class ScreenMultiCollectionEditor
  Inherits ScreenCollectionEditor
  ''' <summary>
  ''' Uses the shared IncludedTypes rather than this instance's Types, so every editor offers the
  ''' same list.
  ''' </summary>
  Protected Overrides Function CreateNewItemTypes() As Type()
    Return ScreenMultiCollectionEditor.IncludedTypes
  End Function 'CreateNewItemTypes


  ''' <summary>
  ''' This value is shared by all instances and by ScreenMultiCollectionEditor2. Assign it before an
  ''' editor creates items.
  ''' </summary>
  Public Shared Property IncludedTypes() As Type()
    Get
    Return m_IncludedTypes
    End Get
    Set
    m_IncludedTypes = Value
    End Set
  End Property
  Private Shared m_IncludedTypes As Type() = Nothing
  Private _Types As Type()

#Region "properties"
  ''' <summary>
  ''' Gets or sets the array of types that can be used in this collection.
  ''' </summary>
  Public Property Types() As Type()
    Get
      Return _Types
    End Get
    Set(value As Type())
      _Types = value
    End Set
  End Property
#End Region

#Region "constructor"
  Public Sub New(ByVal type As Type)
    MyBase.New(type)
  End Sub

  ''' <summary>
  ''' The license is checked once, before the type is first used. A failure here makes the type
  ''' unusable.
  ''' </summary>
  Shared Sub New()
    System.ComponentModel.LicenseManager.Validate(GetType(ScreenMultiCollectionEditor))
  End Sub


#End Region

End Class
End Namespace
