' Holds five grid-editable settings for a data index: an enabled flag, a start value, a major
' increment, a prefix and a suffix. The TypeConverter attribute on DataItemIndex points the
' property grid at DataItemIndexPropertiesConverter, which as an ExpandableObjectConverter lets
' the grid expand the object into these sub-properties. The Editor attribute points the grid at
' DataItemIndexEditor for the value's edit button. Both helper classes are reached only through
' those attributes and are not called directly here.
Imports System.ComponentModel
Imports MIROVAN.UtilityLibrary

Namespace DataAssetEngine

    ''' <summary>
    ''' Represents a Data Item Index Property.
    ''' </summary>
    <Serializable()> _
    <TypeConverter(GetType(DataItemIndexPropertiesConverter))> _
    <Editor(GetType(DataItemIndexEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Class DataItemIndex
        Inherits MIROVAN.UtilityLibrary.EngineClassBase

        ''' <summary>
        ''' Leaves every auto-property at its type default: Enabled False, Start and MajorIncrement
        ''' 0, and Prefix and Suffix Nothing.
        ''' </summary>
        Public Sub New()

        End Sub

#Region " Public Properties "
        <Description("Enables or Disables the Data Index.")> _
        <DisplayName("Enabled")> _
        <Category("Data Index")> _
        Public Property Enabled() As Boolean

        ''' <summary>
        ''' Single keeps about seven significant digits, so Start and MajorIncrement hold fractional
        ''' values only approximately.
        ''' </summary>
        <Category("Data Index")> _
        <Description("The Start Value for the Data Index.")> _
        <DisplayName("Start Value")> _
        Public Property Start() As Single

        <Category("Data Index")> _
        <Description("The Major Increment Value for the Data Index.")> _
        <DisplayName("Major Increment")> _
        Public Property MajorIncrement() As Single

        <Category("Data Index")> _
        <DisplayName("Prefix")> _
        <Description("The Prefix for the Data Index.")> _
        Public Property Prefix() As String

        <DisplayName("Suffix")> _
        <Description("The Suffix for the Data Index.")> _
        <Category("Data Index")> _
        Public Property Suffix() As String
#End Region

#Region " Public Methods "
        Public Overrides Function ToString() As String
            Return Nothing
        End Function
#End Region

    End Class

    ''' <summary>
    ''' Represents the Type Converter for the DataItemIndex Class.
    ''' </summary>
    Public Class DataItemIndexPropertiesConverter
        Inherits ExpandableObjectConverter

        Public Sub New()
            MyBase.New()
        End Sub

#Region " Public Methods "
        Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function ConvertTo( _
            ByVal context As System.ComponentModel.ITypeDescriptorContext, _
            ByVal culture As System.Globalization.CultureInfo, _
            ByVal value As Object, _
            ByVal destinationType As System.Type _
        ) As Object
            Return Nothing
        End Function
#End Region

    End Class

    ''' <summary>
    ''' Represents the Editor for the DataItemIndex Class.
    ''' </summary>
    Public Class DataItemIndexEditor
        Inherits System.Drawing.Design.UITypeEditor

        Public Sub New()
            MyBase.New()
        End Sub

#Region " Public Methods "
        ''' <summary>
        ''' The grid calls GetEditStyle to decide which button to offer. For Modal or DropDown it
        ''' calls EditValue with the current value and takes the returned object as the new value.
        ''' </summary>
        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return Nothing
        End Function

        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
            Return Nothing
        End Function
#End Region

    End Class
End Namespace
