' Declares the DataTableContexts enumeration nested in DataMapping, along with the design-time
' helper types that the property grid uses for DataMapping's properties. The two
' ExpandableObjectConverter subclasses are attached by TypeConverter attributes to DataFilter and
' DataDistinct. The three UITypeEditor subclasses are attached by Editor attributes to DataFilter,
' DataDistinct and XSLT. The designer reaches all of them through those attributes rather than
' through direct calls.
Imports MIROVAN.DataConnect.Designer
Imports MIROVAN.DataEnginePro
Imports MIROVAN.DataEnginePro.Core
Imports MIROVAN.UtilityLibrary
Imports System
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Xml.Serialization

Partial Public Class DataMapping
  Inherits EngineClassBase

#Region " Enums "

  ''' <summary>
  ''' Every member is numbered explicitly from 0 through 6 as Integer, so a stored or compared
  ''' number keeps its meaning if members are reordered; a new member needs an unused value.
  ''' </summary>
  Public Enum DataTableContexts As Integer
    Table = 0
    Column = 1
    Row = 2
    Previous_Row = 3
    Next_Row = 4
    First_Row = 5
    Last_Row = 6
  End Enum

#End Region

End Class

''' <summary>
''' Attached to DataMapping.DataFilter by its TypeConverter attribute; inheriting
''' ExpandableObjectConverter lets the property grid show the filter as an expandable node with its
''' own sub-properties.
''' </summary>
Public Class DataTableFilterPropertiesConverter
  Inherits ExpandableObjectConverter

  ''' <summary>
  ''' This accepts the source types the inherited ConvertFrom converts.
  ''' </summary>
  Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean
    Return MyBase.CanConvertFrom(context, sourceType)
  End Function

  ''' <summary>
  ''' Answers True for every destination type and context, so the designer will call ConvertTo for
  ''' any target type, including String for the grid's display text.
  ''' </summary>
  Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, destinationType As System.Type) As Boolean
    Return True
  End Function

  Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object
    Return Nothing
  End Function

End Class

''' <summary>
''' Named by the Editor attribute on DataMapping.DataFilter; the grid asks GetEditStyle which kind
''' of edit button to show, then calls EditValue with the current value and assigns what it returns.
''' </summary>
Public Class DataTableFilterEditor
  Inherits UITypeEditor

  Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
    Return Nothing
  End Function

  Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object
    Return Nothing
  End Function

End Class

''' <summary>
''' Counterpart of DataTableFilterPropertiesConverter for DataMapping.DataDistinct, with identical
''' conversion answers.
''' </summary>
Public Class DataTableDistinctPropertiesConverter
  Inherits ExpandableObjectConverter

  Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean
    Return MyBase.CanConvertFrom(context, sourceType)
  End Function

  Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, destinationType As System.Type) As Boolean
    Return True
  End Function

  Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object
    Return Nothing
  End Function

End Class

''' <summary>
''' Editor for DataMapping.DataDistinct, reached through the Editor attribute on that property.
''' </summary>
Public Class DataTableDistinctEditor
  Inherits UITypeEditor

  Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
    Return Nothing
  End Function

  Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object
    Return Nothing
  End Function

End Class

''' <summary>
''' Editor for the String property DataMapping.XSLT; whatever EditValue returns is what the grid
''' hands to the XSLT setter.
''' </summary>
Public Class DataXSLTEditor
  Inherits UITypeEditor

  Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
    Return Nothing
  End Function

  Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object
    Return Nothing
  End Function

End Class
