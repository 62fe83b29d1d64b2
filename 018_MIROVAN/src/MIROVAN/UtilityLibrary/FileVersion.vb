Imports System.IO
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Globalization
Imports System.Windows.Forms.Design

Namespace MIROVAN.UtilityLibrary
''' <summary>
''' Stores the File Version to allow easy file upgrading, maintenance and logging.
''' </summary>
<Serializable()> _
<XmlRoot("FileVersion")> _
<XmlType(TypeName:="FileVersion")> _
 <System.ComponentModel.TypeConverter(GetType(FileVersionPropertiesConverter))> _
Public Class FileVersion

  ''' <summary>
  ''' The fields start as empty strings, so a new FileVersion returns "" from ToString and from each
  ''' part rather than Nothing.
  ''' </summary>
  Private FMajor As String = ""
  Private FMinor As String = ""
  Private FSpecial As String = ""
  Private FVersion As String = ""

#Region "Properties"

#Region "Public Properties"

  ''' <summary>
  ''' Version and the three parts are stored separately, and setting one does not update the others.
  ''' Only Parse fills all four together. RefreshProperties.All makes the property grid re-read
  ''' every property after an edit.
  ''' </summary>
  <Category("File")> _
  <DisplayName("Version")> _
  <RefreshProperties(RefreshProperties.All)> _
  <Editor(GetType(UpDownValueEditor), GetType(System.Drawing.Design.UITypeEditor)) > _
  <Description("The File Version.")> Public Property Version() As String
    Get
      Return FVersion
    End Get
    Set(ByVal value As String)
      FVersion = value
    End Set
  End Property

  <Category("File")> _
  <DisplayName("Major")> _
  <Editor(GetType(UpDownValueEditor), GetType(System.Drawing.Design.UITypeEditor)) > _
  <RefreshProperties(RefreshProperties.All)> _
  <Description("The File Major Version.")> Public Property Major() As String
    Get
      Return FMajor
    End Get
    Set(ByVal value As String)
      FMajor = value
    End Set
  End Property

  <Category("File")> _
  <DisplayName("Minor")> _
  <Editor(GetType(UpDownValueEditor), GetType(System.Drawing.Design.UITypeEditor)) > _
  <RefreshProperties(RefreshProperties.All)> _
  <Description("The File Minor Version.")> Public Property Minor() As String
    Get
      Return FMinor
    End Get
    Set(ByVal value As String)
      FMinor = value
    End Set
  End Property

  <Category("File")> _
  <DisplayName("Special")> _
  <Editor(GetType(UpDownValueEditor), GetType(System.Drawing.Design.UITypeEditor))> _
   <RefreshProperties(RefreshProperties.All)> _
  <Description("The File Special Version.")> Public Property Special() As String
    Get
      Return FSpecial
    End Get
    Set(ByVal value As String)
      FSpecial = value
    End Set
  End Property

#End Region 'Public Properties

#End Region  'Properties

#Region "Public Methods"

  ''' <summary>
  ''' Parses The Version String, and returns a FileVersion object
  ''' </summary>
  Public Shared Function Parse(ByVal VersionString As String) As FileVersion
    Dim s() As String
    Dim FV As New FileVersion()

    FV.Version = VersionString
    s = VersionString.Split(".")

    FV.Major = s(0)
    If s.Length > 1 Then FV.Minor = s(1)
    If s.Length > 2 Then FV.Special = s(2)

    Return FV
  End Function

  ''' <summary>
  ''' Returns the File Version as a String.
  ''' </summary>
  Public Overrides Function ToString() As String

    ' This returns the stored Version text, not a join of Major, Minor and Special.
    Return FVersion

  End Function

#End Region 'Public Methods

End Class

''' <summary>
''' ExpandableObjectConverter lets the property grid show the parts as child rows under the Version
''' text.
''' </summary>
Public Class FileVersionPropertiesConverter
  Inherits ExpandableObjectConverter

  ''' <summary>
  ''' Returns whether this converter can convert the object to the specified type, 
  ''' using the specified context.
  ''' </summary>
  Public Overrides Function _
   CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
     ByVal destinationType As System.Type) As Boolean
    Return True
  End Function

  ''' <summary>
  ''' Returns whether this converter can convert an object of one type to the type 
  ''' of this converter, using the specified context.
  ''' </summary>
  Public Overrides Function _
   CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
     ByVal sourceType As System.Type) As Boolean
    Return True
  End Function

  ''' <summary>
  ''' Converts the given value object to the specified type, using the specified context 
  ''' and culture information.
  ''' </summary>
  Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, _
   ByVal culture As CultureInfo, ByVal value As Object) As Object
    Dim s As String

    ' Only String and System.Version sources are parsed. Any other source type goes to the base
    ' converter.
    If TypeOf value Is String Then
      s = CStr(value)
      Return FileVersion.Parse(s)
    ElseIf TypeOf value Is Version Then
      s = CType(value, Version).ToString
      Return FileVersion.Parse(s)
    End If

    Return MyBase.ConvertFrom(context, culture, value)
  End Function

  ''' <summary>
  ''' Converts the given value object to the specified type, using the specified context 
  ''' and culture information.
  ''' </summary>
  Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, _
    ByVal culture As CultureInfo, _
    ByVal value As Object, _
    ByVal destinationType As Type) As Object
    Dim s As String

    ' Only String is produced here. Other destination types go to the base converter.
    If destinationType Is GetType(String) Then
      s = CType(value, FileVersion).ToString
      Return s
    End If

    Return MyBase.ConvertTo(context, culture, value, destinationType)
  End Function

End Class

Public Class UpDownValueEditor
  Inherits UITypeEditor

  Public Sub New()
  End Sub 'New

  Public Overrides Function _
   GetEditStyle(ByVal context As ITypeDescriptorContext) _
    As UITypeEditorEditStyle
    ' DropDown makes the grid show an arrow button that opens the up-down control under the
    ' property.
    Return UITypeEditorEditStyle.DropDown
  End Function 'GetEditStyle

  Public Overrides Function EditValue( _
    ByVal context As ITypeDescriptorContext, _
    ByVal provider As IServiceProvider, _
    ByVal value As Object) As Object

    Dim editorService As IWindowsFormsEditorService
    ' IWindowsFormsEditorService provides methods that 
    ' permit an editor to interact with the Properties Window.
    ' Try to get a reference to the IWindowsFormsEditorService.
    editorService = CType(provider.GetService( _
        GetType(IWindowsFormsEditorService)), _
            IWindowsFormsEditorService)

    ' Without the editor service, such as outside a designer, the incoming value is returned
    ' unchanged.
    If Not editorService Is Nothing Then
      Using upDownControl As New UpDownContainerControl
        ' DropDownControl blocks until the drop-down closes, so the read that follows gets the
        ' user's final choice.
        editorService.DropDownControl(upDownControl)
        ' Reassign the value to the current value of the 
        ' UpDown control, after the control loses focus.
        value = upDownControl.UpDown.Value.ToString()
      End Using
    End If

    Return value
  End Function
End Class 'UpDownValueEditor

''' <summary>
''' This list is shared by every property that uses this converter, so assigning Values changes the
''' choices for all of them.
''' </summary>
Public Class FormatStringList
  Inherits StringConverter


  <System.Xml.Serialization.XmlIgnore()> _
  Public Shared Property Values() As String()
    Get
      Return _Values
    End Get
    Set(ByVal value As String())
      _Values = value
    End Set
  End Property
  Private Shared _Values As String()

  ''' <summary>   
  ''' Returns a value that indicates whether a standard set of values can be retrieved from this type converter.   
  ''' </summary>   
  Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection

    Return New StandardValuesCollection(_Values)

  End Function

  ''' <summary>   
  ''' Returns whether the collection of standard values returned from GetStandardValues should be exclusive of the collection.
  ''' </summary>
  Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean

    Return True

  End Function

  Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean

    ' Returning True here means the grid offers only the listed entries and does not accept free
    ' text.
    Return True

  End Function

  Public Const Delimiter As String = "|"

  ''' <summary>
  ''' The entries are separated by "|" because "/" appears inside entries such as "Yes/No".
  ''' </summary>
  Public Const Formats As String = "None|General Date|Short Date|Long Date|Medium Date|Long Time|Medium Time|Short Time|Yes/No|True/False|On/Off|Scientific|Percent|Currency|General Number|Fixed|Standard|Hexadecimal|Octal"


  ''' <summary>
  ''' The shared constructor runs before the class is first used, so Values is filled before
  ''' GetStandardValues reads it. The split gives 19 entries, and the first is "None".
  ''' </summary>
  Shared Sub New()
    FormatStringList.Values = Split(FormatStringList.Formats, FormatStringList.Delimiter)
  End Sub
End Class
End Namespace
