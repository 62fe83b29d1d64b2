' Wraps data-URI builders so they can be edited in a PropertyGrid. It defines a converter whose
' sub-properties can be expanded, plus read and write builder classes for XSD and for XSLT files.
' Each builder forwards its three constructors (no arguments, string data, Uri) to its base class.
' Each overrides File only to pass the value through to the base, so the override exists to carry
' designer attributes. A read class and its write class differ only in the OpenFile versus
' SaveFile marker. The XSD pair and the XSLT pair differ in base class, editor type and file
' filter.
Imports System.ComponentModel
Imports System.Drawing.Design

''' <summary>
''' Provides a base class for adding expandable properties to derived PropertyGrid items.
''' </summary>
Public Class DataXSDPropertiesConverter
  Inherits ExpandableObjectConverter
  Public Sub New()
    MyBase.New()
  End Sub
  ''' <summary>
  ''' Answers True for every source type and context, so any caller that asks gets a yes.
  ''' </summary>
  Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As [Type]) As Boolean
    Return True
  End Function
  ''' <summary>
  ''' Also answers True for every destination type, matching CanConvertFrom.
  ''' </summary>
  Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As [Type]) As Boolean
    Return True
  End Function
  Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
  End Function
  Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
  End Function
End Class
''' <summary>
''' Provides a base class for URIs using base64-encoded XSD content. 
''' </summary>
<Serializable()> _
Public Class DataXSDBuilderRead
Inherits DataXSDBuilder
Public Sub New()
  MyBase.New()
End Sub
''' <summary>
''' Hands the raw string to the base constructor, which decides how to interpret it.
''' </summary>
Public Sub New(ByVal data As String)
  MyBase.New(data)
End Sub
Public Sub New(ByVal uri As Uri)
  MyBase.New(uri)
End Sub
''' <summary>
''' The File resource referenced by the URI.
''' </summary>
<Category("Location")> _
<Editor(GetType(XSDFilenameEditor), GetType(UITypeEditor))> _
<RefreshProperties(RefreshProperties.All)> _
<DescriptionAttribute("The File resource referenced by the URI.")> _
<DisplayName("File")> _
<OpenFile()> _
<FileDialogFilter("XSD files (*.xsd)|*.xsd|All files (*.*)|*.*")> _
Public Overrides Property File() As String
  Get
    ' The getter and setter only pass through to the base property. The override adds no logic of
    ' its own; it lets this class attach its own editor, OpenFile marker and .xsd filter.
    ' RefreshProperties.All makes the grid re-read every property after File changes.
    Return MyBase.File
  End Get
  Set(ByVal Value As String)
    MyBase.File = Value
  End Set
End Property
End Class
''' <summary>
''' Provides a base class for URIs using base64-encoded XSD content. 
''' </summary>
<Serializable()> _
Public Class DataXSDBuilderWrite
Inherits DataXSDBuilder
''' <summary>
''' Same as the read class except that File carries SaveFile instead of OpenFile.
''' </summary>
Public Sub New()
  MyBase.New()
End Sub
Public Sub New(ByVal data As String)
  MyBase.New(data)
End Sub
Public Sub New(ByVal uri As Uri)
  MyBase.New(uri)
End Sub
''' <summary>
''' The File resource referenced by the URI.
''' </summary>
<Category("Location")> _
<Editor(GetType(XSDFilenameEditor), GetType(UITypeEditor))> _
<RefreshProperties(RefreshProperties.All)> _
<DescriptionAttribute("The File resource referenced by the URI.")> _
<DisplayName("File")> _
<SaveFile()> _
<FileDialogFilter("XSD files (*.xsd)|*.xsd|All files (*.*)|*.*")> _
Public Overrides Property File() As String
  Get
    ' This pass-through is also only a place for attributes. Any change to how File is stored
    ' belongs in the base class, so the read and write classes stay consistent.
    Return MyBase.File
  End Get
  Set(ByVal Value As String)
    MyBase.File = Value
  End Set
End Property
End Class
''' <summary>
''' Derives from DataURIBuilderEncrypted rather than DataXSDBuilder and names UIFilenameEditor, with
''' an .xslt filter.
''' </summary>
<Serializable()> _
Public Class DataXSLTBuilderRead
Inherits DataURIBuilderEncrypted
Public Sub New()
  MyBase.New()
End Sub
Public Sub New(ByVal data As String)
  MyBase.New(data)
End Sub
Public Sub New(ByVal uri As Uri)
  MyBase.New(uri)
End Sub
''' <summary>
''' The File resource referenced by the URI.
''' </summary>
<Category("Location")> _
<Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
<RefreshProperties(RefreshProperties.All)> _
<DescriptionAttribute("The File resource referenced by the URI.")> _
<DisplayName("File")> _
<OpenFile()> _
<FileDialogFilter("XSLT files (*.xslt)|*.xslt|All files (*.*)|*.*")> _
Public Overrides Property File() As String
  Get
    Return MyBase.File
  End Get
  Set(ByVal Value As String)
    MyBase.File = Value
  End Set
End Property
Public Shared Function Parse(ByVal data As String) As DataXSLTBuilderRead
End Function
End Class
''' <summary>
''' Write counterpart of DataXSLTBuilderRead; its File property carries SaveFile.
''' </summary>
<Serializable()> _
Public Class DataXSLTBuilderWrite
Inherits DataURIBuilderEncrypted
Public Sub New()
  MyBase.New()
End Sub
Public Sub New(ByVal data As String)
  MyBase.New(data)
End Sub
Public Sub New(ByVal uri As Uri)
  MyBase.New(uri)
End Sub
''' <summary>
''' The File resource referenced by the URI.
''' </summary>
<Category("Location")> _
<Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
<RefreshProperties(RefreshProperties.All)> _
<DescriptionAttribute("The File resource referenced by the URI.")> _
<DisplayName("File")> _
<SaveFile()> _
<FileDialogFilter("XSLT files (*.xslt)|*.xslt|All files (*.*)|*.*")> _
Public Overrides Property File() As String
  Get
    Return MyBase.File
  End Get
  Set(ByVal Value As String)
    MyBase.File = Value
  End Set
End Property
Public Shared Function Parse(ByVal data As String) As DataXSLTBuilderWrite
End Function
End Class
