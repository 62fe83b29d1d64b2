' Holds a dotted four-part version as separate strings and lets a PropertyGrid show it both as one
' line of text and as expandable parts. FileVersion stores the parts, Parse splits text into them,
' and ToString joins them back in the same order, so the text survives a round trip through the
' grid. FileVersionPropertiesConverter connects these two methods to the grid: text typed for the
' whole object goes through Parse, and the collapsed display comes from ToString. Each part
' property names UpDownValueEditor, which gives the grid a drop-down button beside the value.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Xml.Serialization

Namespace UtilityLibrary

    ''' <summary>
    ''' File and assembly Version Information.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    <TypeConverter(GetType(FileVersionPropertiesConverter))> _
    <Xml.Serialization.XmlType(TypeName:="FileVersion")> _
    <Xml.Serialization.XmlRoot("FileVersion")>
    Public Class FileVersion

        ' Full File and Assembly Version.
        Private _version As String
        ''' <summary>
        ''' The parts are kept as strings, not numbers, so any text is accepted and returned as
        ''' given, including non-digits or an empty part.
        ''' </summary>
        Private _major As String
        Private _minor As String
        Private _special As String

        ''' <summary>
        ''' Read/Write Full File and Assembly Version.
        ''' </summary>
        ''' <value>String</value>
        ''' <returns>String</returns>
        ''' <remarks></remarks>
        <Category("File"), _
        DisplayName("Version"), _
        Description("The File Version."), _
        RefreshProperties(RefreshProperties.All), _
        Editor(GetType(UpDownValueEditor), _
               GetType(UITypeEditor))> _
        Public Property Version() As String
            Get
                Return _version
            End Get
            Set(ByVal value As String)
                ' After a part changes, RefreshProperties.All makes the grid re-read every
                ' property, so the collapsed text produced by the converter picks up the new
                ' value.
                _version = value
            End Set
        End Property

        ''' <summary>
        ''' Read/Write File Major Version.
        ''' </summary>
        ''' <value>String</value>
        ''' <returns>String</returns>
        ''' <remarks></remarks>
        <Category("File"), _
        DisplayName("Major"), _
        Description("The File Major Version."), _
        RefreshProperties(RefreshProperties.All), _
        Editor(GetType(UpDownValueEditor), _
               GetType(UITypeEditor))> _
        Public Property Major() As String
            Get
                Return _major
            End Get
            Set(ByVal value As String)
                _major = value
            End Set
        End Property

        ''' <summary>
        ''' Read/Write File Minor Version.
        ''' </summary>
        ''' <value>String</value>
        ''' <returns>String</returns>
        ''' <remarks></remarks>
        <Category("File"), _
        DisplayName("Minor"), _
        Description("The File Minor Version."), _
        RefreshProperties(RefreshProperties.All), _
        Editor(GetType(UpDownValueEditor), _
               GetType(UITypeEditor))> _
        Public Property Minor() As String
            Get
                Return _minor
            End Get
            Set(ByVal value As String)
                _minor = value
            End Set
        End Property

        ''' <summary>
        ''' Read/Write File Special Version.
        ''' </summary>
        ''' <value>String</value>
        ''' <returns>String</returns>
        ''' <remarks></remarks>
        <Category("File"), _
        DisplayName("Special"), _
        Description("The File Special Version."), _
        RefreshProperties(RefreshProperties.All), _
        Editor(GetType(UpDownValueEditor), _
       GetType(UITypeEditor))> _
        Public Property Special() As String
            Get
                Return _special
            End Get
            Set(ByVal value As String)
                _special = value
            End Set
        End Property

        ''' <summary>
        ''' Parse a Major.Minor.Revision.Special string into a FileVersion object.
        ''' </summary>
        ''' <param name="value">String.</param>
        ''' <returns>FileVersion</returns>
        ''' <remarks></remarks>
        Public Shared Function Parse(ByVal value As String) As FileVersion

            ' Starts a new object with every part Nothing; any part the input lacks stays Nothing.
            Dim r As New FileVersion

            Dim st() As String
            ' The text is cut at every dot, and consecutive dots give empty parts: "1..3" gives
            ' "1", "", "3".
            st = Split(value, ".".ToString)

            If st.Length > 0 Then
                r.Major = st(0)
                If st.Length > 1 Then r.Minor = st(1)
                ' The third part goes to Version, which matches the order ToString writes.
                ' Anything after a fourth dot is dropped, so "1.2.3.4.5" keeps Special "4" and
                ' loses "5".
                If st.Length > 2 Then r.Version = st(2)
                If st.Length > 3 Then r.Special = st(3)
            End If

            Return r

        End Function

        ''' <summary>
        ''' Return the FileVersion object as a string.
        ''' </summary>
        ''' <returns>String</returns>
        ''' <remarks></remarks>
        Public Overrides Function ToString() As String
            ' Nothing parts join as empty text, so a value parsed from "1.2" prints as "1.2..".
            ' Parsing that again gives Major "1", Minor "2" and empty Version and Special.
            Return _major & "." & _minor & "." & _version & "." & _special
        End Function

    End Class

    ''' <summary>
    ''' Overrides the default type converter to provide 
    ''' a customized textual description of the class in 
    ''' the PropertyGrid.
    ''' </summary>
    Public Class FileVersionPropertiesConverter
        Inherits ExpandableObjectConverter

        'Creates properties.
        Public Overrides Function CanConvertFrom(ByVal context As ComponentModel.ITypeDescriptorContext, _
                                                 ByVal sourceType As System.Type) As Boolean

            ' Without a descriptor context the converter refuses every source type. With one it
            ' accepts any type, and ConvertFrom then handles only strings itself.
            If context Is Nothing Then
                Return False
            End If

            Return True

        End Function

        Public Overrides Function CanConvertTo(ByVal context As ComponentModel.ITypeDescriptorContext, _
                                               ByVal destinationType As System.Type) As Boolean

            ' Targets follow the same context rule; ConvertTo produces only strings itself and
            ' passes every other target to the base converter.
            If context Is Nothing Then
                Return False
            End If

            Return True

        End Function

        Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext,
                                              ByVal culture As System.Globalization.CultureInfo,
                                              ByVal value As Object) As Object
            Dim obj = TryCast(value, String)

            If obj IsNot Nothing Then
                ' Text typed into the grid for the whole object is parsed into a new FileVersion,
                ' which replaces the old instance instead of updating it.
                Return FileVersion.Parse(obj)
            End If

            Return MyBase.ConvertFrom(context, culture, value)
        End Function

        Public Overrides Function ConvertTo(ByVal context As ComponentModel.ITypeDescriptorContext, _
                                            ByVal culture As Globalization.CultureInfo, _
                                            ByVal value As Object, _
                                            ByVal destinationType As Type) As Object

            Dim obj = TryCast(value, FileVersion)

            If destinationType Is GetType(String) AndAlso obj IsNot Nothing Then
                Dim s As [String] = obj.ToString
                Return s
            End If

            Return MyBase.ConvertTo(context, culture, value, destinationType)

        End Function
    End Class

    ''' <summary>
    ''' This editor provides integer increment/decrement input for number 
    ''' values, combined with text box input.
    ''' </summary>
    Public Class UpDownValueEditor
        Inherits UITypeEditor

        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            ' DropDown makes the grid show an arrow button beside the value, and EditValue below
            ' runs when that button is pressed.
            Return UITypeEditorEditStyle.DropDown
        End Function

        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext,
                                            ByVal provider As System.IServiceProvider,
                                            ByVal value As Object) As Object

            ' The incoming value is handed back unchanged, so opening the drop-down leaves the
            ' property as it was.
            Return value
        End Function

    End Class
End Namespace
