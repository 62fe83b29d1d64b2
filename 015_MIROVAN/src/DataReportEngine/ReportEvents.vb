Imports System.ComponentModel
Namespace DataReportEngine
''' <summary>
''' Holds a four-part version as strings; the converter lets a property grid show it as one dotted
''' text and expand it into its parts.
''' </summary>
<System.Serializable(),
 System.Xml.Serialization.XmlType("FileVersion"),
 System.Xml.Serialization.XmlRoot("FileVersion"),
 System.ComponentModel.TypeConverter(GetType(MIROVAN.DataReportEngine.FileVersionPropertiesConverter))>
Public Class FileVersion
#Region "Variables"
    ''' <summary>
    ''' All four parts are kept as text, not numbers. ToString substitutes "0" for a blank Major,
    ''' Minor or Special, but never for Version.
    ''' </summary>
    Private _version As String  'Version
    Private _major As String    'Major API change, not backwards compatible
    Private _minor As String    'Minor API change, but is backwards compatible
    Private _special As String  'Special NonAPI related changes
#End Region
#Region "Properties"
    ''' <summary>
    ''' RefreshProperties.All makes the grid requery every property after a change, so the collapsed
    ''' dotted text on the parent row updates as well.
    ''' </summary>
    <System.ComponentModel.Category("File"),
     System.ComponentModel.RefreshProperties(ComponentModel.RefreshProperties.All),
     DisplayName("Version"),
     System.ComponentModel.Description("The File Version."),
     System.ComponentModel.Editor(GetType(MIROVAN.DataReportEngine.UpDownValueEditor), GetType(System.Drawing.Design.UITypeEditor))>
Public Property Version() As String
        Get
            Return _version
        End Get
        Set(ByVal value As String)
            _version = value
        End Set
    End Property
    <System.ComponentModel.Category("File"),
     System.ComponentModel.RefreshProperties(ComponentModel.RefreshProperties.All),
         DisplayName("Major"),
         System.ComponentModel.Description("The File Major Version."),
         System.ComponentModel.Editor(GetType(MIROVAN.DataReportEngine.UpDownValueEditor), GetType(System.Drawing.Design.UITypeEditor))>
Public Property Major() As String
        Get
            Return _major
        End Get
        Set(ByVal value As String)
            _major = value
        End Set
    End Property
    <System.ComponentModel.Category("File"),
 System.ComponentModel.RefreshProperties(ComponentModel.RefreshProperties.All),
     DisplayName("Minor"),
     System.ComponentModel.Description("The File Minor Version."),
     System.ComponentModel.Editor(GetType(MIROVAN.DataReportEngine.UpDownValueEditor), GetType(System.Drawing.Design.UITypeEditor))>
Public Property Minor() As String
        Get
            Return _minor
        End Get
        Set(ByVal value As String)
            _minor = value
        End Set
    End Property
    <System.ComponentModel.Category("File"),
 System.ComponentModel.RefreshProperties(ComponentModel.RefreshProperties.All),
     DisplayName("Special"),
     System.ComponentModel.Description("The File Special Version."),
System.ComponentModel.Editor(GetType(MIROVAN.DataReportEngine.UpDownValueEditor), GetType(System.Drawing.Design.UITypeEditor))>
Public Property [Special]() As String
        Get
            Return _special
        End Get
        Set(ByVal value As String)
            _special = value
        End Set
    End Property
#End Region
#Region "Public Methods"
    Public Shared Function Parse(ByVal text As String) As FileVersion
        Dim dotIndex As Integer
        Dim result As New FileVersion
        text &= String.Concat(Enumerable.Repeat(".0", Math.Max(0, 4 - text.Split("."c).Length)))
        dotIndex = text.IndexOf(".")
        result.Version = text.Substring(0, dotIndex)
        text = text.Substring(dotIndex + 1)
        dotIndex = text.IndexOf(".")
        result.Major = text.Substring(0, dotIndex)
        text = text.Substring(dotIndex + 1)
        dotIndex = text.IndexOf(".")
        result.Minor = text.Substring(0, dotIndex)
        text = text.Substring(dotIndex + 1)
        ' Whatever remains after the third dot goes here, further dots included, so "1.2.3.4.5"
        ' gives Special "4.5".
        result.Special = text
        Return result
    End Function
    ''' <summary>
    ''' A Version of Nothing formats as empty text, so such a value prints as ".0.0.0".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return String.Format("{0}.{1}.{2}.{3}",
                             Version,
                             If(String.IsNullOrWhiteSpace(Major), "0", Major),
                             If(String.IsNullOrWhiteSpace(Minor), "0", Minor),
                             If(String.IsNullOrWhiteSpace(Special), "0", Special))
    End Function
#End Region
End Class
''' <summary>
''' Claims every conversion. ConvertFrom hands the value to Parse as text, and ConvertTo returns
''' ToString whatever type is asked for.
''' </summary>
Public Class FileVersionPropertiesConverter
    Inherits ExpandableObjectConverter
    ''' <summary>
    ''' Returning True for every source type lets the grid accept typed text for the whole version
    ''' on the parent row.
    ''' </summary>
    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
        Return True
    End Function
    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        Return True
    End Function
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal info As System.Globalization.CultureInfo, ByVal value As Object) As Object
        ' The text the grid hands in goes straight to Parse, which splits it into the four parts.
        Return FileVersion.Parse(value)
    End Function
    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal info As System.Globalization.CultureInfo, ByVal value As Object, ByVal destType As System.Type) As Object
        Return value.ToString
    End Function
End Class
''' <summary>
''' Edits one version part in a drop-down number box and hands the result back as text, so
''' FileVersion's string properties keep their type.
''' </summary>
Public Class UpDownValueEditor
    Inherits System.Drawing.Design.UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        ' DropDown style makes the grid show a drop-down button for this editor.
        Return System.Drawing.Design.UITypeEditorEditStyle.DropDown
    End Function
    ''' <summary>
    ''' CInt throws InvalidCastException on non-numeric text. NumericUpDown takes 0 up to the largest
    ''' Integer, so a negative value throws ArgumentOutOfRangeException. The chosen value comes back
    ''' as text.
    ''' </summary>
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        Dim nCtrl As New System.Windows.Forms.NumericUpDown
        ' NumericUpDown's default Maximum is 100, so it is raised here. Without that, a part such
        ' as "250" would be rejected when assigned on the next line.
        nCtrl.Maximum = Integer.MaxValue
        nCtrl.Value = CInt(value)
        Dim editorService As System.Windows.Forms.Design.IWindowsFormsEditorService = Nothing
        If provider IsNot Nothing Then
            editorService = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), System.Windows.Forms.Design.IWindowsFormsEditorService)
        End If
        ' When no editor service is available, such as outside a hosting property grid, the
        ' original value comes back unchanged.
        If editorService Is Nothing Then Return value
        ' DropDownControl blocks until the drop-down closes, so the value read next is the user's
        ' final choice.
        editorService.DropDownControl(nCtrl)
        Return nCtrl.Value.ToString()
    End Function
End Class
End Namespace
