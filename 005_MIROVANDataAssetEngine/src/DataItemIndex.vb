Imports System.Xml.Serialization
Imports System.Data.OleDb
Imports System.Data.Common

Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.Drawing.Design

Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataEngine
Imports MIROVAN.UtilityLibrary

''' <summary>
''' Data Item Index for Execution Plans and Reports
''' </summary>
''' <remarks></remarks>
<LicenseProvider(GetType(MIROVAN_LicenseProvider))> <Editor(GetType(DataItemIndexEditor), GetType(UITypeEditor)), _
    TypeConverter(GetType(DataItemIndexPropertiesConverter))> <Serializable()> Public Class DataItemIndex

    Inherits EngineClassBase

#Region " Constructor "

    Public Sub New()

        MyBase.New()

    End Sub

    ''' <summary>
    ''' Validates once per type. A failure here leaves the type unusable for the rest of the
    ''' application domain.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(DataItemIndex))
    End Sub

#End Region

#Region " Class Variables "

    ''' <summary>
    ''' Unset fields give Enabled False, Start and MajorIncrement 0, and Prefix and Suffix
    ''' Nothing.
    ''' </summary>
    Private _Enabled As Boolean
    ''' <summary>
    ''' Single keeps about seven significant digits. Whole numbers above 16,777,216 are not all
    ''' exact, so a Start of 16,777,217 is stored as 16,777,216.
    ''' </summary>
    Private _Start As Single
    Private _MajorIncrement As Single
    Private _Prefix As String
    Private _Suffix As String

#End Region

#Region " Properties "
    <Category("Data Index"), Description("Enables or Disables the Data Index."), DisplayName("Enabled")> Public Property Enabled() As Boolean
        Get
            Return _Enabled
        End Get
        Set(ByVal value As Boolean)
            _Enabled = value
        End Set
    End Property

    <Category("Data Index"), Description("The Start Value for the Data Index."), DisplayName("Start Value")> Public Property Start() As Single
        Get
            Return _Start
        End Get
        Set(ByVal value As Single)
            _Start = value
        End Set
    End Property

    <Category("Data Index"), Description("The Major Increment Value for the Data Index."), DisplayName("Major Increment")> Public Property MajorIncrement() As Single
        Get
            Return _MajorIncrement
        End Get
        Set(ByVal value As Single)
            _MajorIncrement = value
        End Set
    End Property

    <Category("Data Index"), Description("The Prefix for the Data Index."), DisplayName("Prefix")> Public Property Prefix() As String
        Get
            Return _Prefix
        End Get
        Set(ByVal value As String)
            _Prefix = value
        End Set
    End Property

    <Category("Data Index"), Description("The Suffix for the Data Index."), DisplayName("Suffix")> Public Property Suffix() As String
        Get
            Return _Suffix
        End Get
        Set(ByVal value As String)
            _Suffix = value
        End Set
    End Property

#End Region

#Region " Explicit Code "
    Public Overrides Function ToString() As String
        ' Enabled and MajorIncrement are not part of the text. A Nothing Prefix or Suffix
        ' joins as empty, so a new instance gives "0-_", and Start 10 with Prefix "A" and
        ' Suffix "B" gives "10-A_B". Start is formatted with the current culture, so 1.5
        ' appears as "1,5" where the comma is the decimal separator.
        Return Start & "-" & Prefix & "_" & Suffix
    End Function

#End Region


End Class

''' <summary>
''' Deriving from ExpandableObjectConverter lets a property grid expand a DataItemIndex and show
''' its own properties as child rows. DataItemIndex names this converter in its TypeConverter
''' attribute.
''' </summary>
<LicenseProvider(GetType(MIROVAN_LicenseProvider))> Public Class DataItemIndexPropertiesConverter

    Inherits ExpandableObjectConverter

#Region " Constructor "
    Public Sub New()

        MyBase.New()

    End Sub

    Shared Sub New()
        LicenseManager.Validate(GetType(DataItemIndexPropertiesConverter))
    End Sub
#End Region

#Region " Class Functions "
    ''' <summary>Gets determines if you can convert from the Type.</summary>
    ''' <param name="context"></param>
    ''' <param name="sourceType"></param>
    ''' <returns>The Boolean value.</returns>
    ''' <remarks>Must return True if can convert to target type.</remarks>
    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean

        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    ''' <summary>Gets determines if you can convert to the Type.</summary>
    ''' <param name="context"></param>
    ''' <param name="destinationType"></param>
    ''' <returns>The Boolean value.</returns>
    ''' <remarks>Must return True if can convert to target type.</remarks>
    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean

        Return True
    End Function

    ''' <summary>Gets the ConvertTo result.</summary>
    ''' <param name="context"></param>
    ''' <param name="culture"></param>
    ''' <param name="value"></param>
    ''' <param name="destType"></param>
    ''' <returns></returns>
    ''' <remarks> Must return an instance of type.</remarks>
    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destType As System.Type) As Object

        Return Nothing
    End Function

#End Region

End Class


''' <summary>Provides a specialized <see cref="UITypeEditor"/> for <see cref="DataItemIndex"/>.</summary>
''' <remarks></remarks>
<LicenseProvider(GetType(MIROVAN_LicenseProvider))> Public Class DataItemIndexEditor

    Inherits UITypeEditor

#Region " Constructor "
    Public Sub New()

        MyBase.New()
    End Sub

    Shared Sub New()
        LicenseManager.Validate(GetType(DataItemIndexEditor))
    End Sub

#End Region

#Region " Overrided Item Functions "
    ''' <summary>Gets the editor style to be used.</summary>
    ''' <param name="context"></param>
    ''' <returns>The Edit Type.</returns>
    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle

        ' Modal makes the property grid show an ellipsis button for the value, and clicking
        ' that button calls EditValue.
        Return UITypeEditorEditStyle.Modal

    End Function

    ''' <summary>Gets the requested editor value.</summary>
    ''' <param name="context"></param>
    ''' <param name="provider"></param>
    ''' <param name="value"></param>
    ''' <returns>The newly updated object.</returns>
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

        Return Nothing
    End Function

#End Region

End Class
