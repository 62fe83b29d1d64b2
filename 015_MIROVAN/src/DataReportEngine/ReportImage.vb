' Declares the image report items, ReportImage and ReportImageFile, with their XML names and
' design-time wiring. The TypeConverter and Editor attributes on these classes and their
' properties name the converter and UITypeEditor classes declared here, and the property grid
' finds them by reflection. ReportImages is an EngineCollectionBase of ReportImage items.
' ImageFileDialogFilterAttribute and ImageSaveFileAttribute can be applied only to properties. The
' editor and converter overrides shown here do not use their arguments. They return Nothing, or
' True for the capability checks, except where ReportImageFilePropertiesConverter.CanConvertFrom
' defers to its base.
Imports System
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Xml.Serialization

Namespace DataReportEngine
    <Serializable()> _
    <XmlType(TypeName:="ReportImage")> _
    <XmlRoot("ReportImage")> _
    <TypeConverter(GetType(ReportImagePropertiesConverter))> _
    Public Class ReportImage

        Inherits ReportImaging

        ''' <summary>
        ''' DisplayName and Category set the label of PageBreak and the group it appears under in
        ''' the property grid.
        ''' </summary>
        <DisplayName("Page Break"), Category("Report Output"), _
       Description("The Report Image Page Break option for PDF Outputs.")> _
       Public Property PageBreak() As MIROVAN.DataReportEngine.ReportPageBreak

        ''' <summary>
        ''' The TOC property is edited through ReportTOCItemEditor rather than the default editor
        ''' for ReportTOCItem.
        ''' </summary>
        <Editor(GetType(ReportTOCItemEditor), GetType(Drawing.Design.UITypeEditor)), _
        DisplayName("TOC"), _
        Description("Includes the Report Item in the Report Table of Contents."), Category("Report Output")> _
        Public Property TOC() As ReportTOCItem

        ''' <summary>
        ''' SetReport, SetParent and both SetItem overloads have empty bodies and never call MyBase,
        ''' so no base-class owner or parent handling runs for a ReportImage.
        ''' </summary>
        Public Overrides Sub SetReport(ByVal Owner As Report)
        End Sub

        Public Overrides Sub SetParent(ByVal Parent As ReportBase)


        End Sub

        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)
        End Sub

        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)
        End Sub

    End Class

    Public Class ReportImagePropertiesConverter
        Inherits ReportBasePropertiesConverter

        ''' <summary>
        ''' Answers True for every sourceType, and ConvertFrom below returns Nothing for any value.
        ''' </summary>
        Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Answers True for every destinationType, and ConvertTo returns Nothing in every case.
        ''' </summary>
        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
            Return Nothing
        End Function

        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
            Return Nothing
        End Function
    End Class

    Public Class ReportSystemImageEditor
        Inherits System.Drawing.Design.UITypeEditor

        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return Nothing
        End Function

        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
            Return Nothing
        End Function

    End Class


    ''' <summary>
    ''' Named as the Editor of ReportImageFile.DataURI.
    ''' </summary>
    Public Class UIImageFilenameEditor
        Inherits System.Drawing.Design.UITypeEditor

        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return Nothing
        End Function

        <RefreshPropertiesAttribute(System.ComponentModel.RefreshProperties.All)> _
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

            Return Nothing

        End Function



    End Class

    ''' <summary>
    ''' AllowMultiple is left at its default of False, so a property can carry this attribute only
    ''' once.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Property)> _
     Public Class ImageFileDialogFilterAttribute

        Inherits System.Attribute

        ''' <summary>
        ''' Set once in the constructor and exposed only through the read-only Filter property.
        ''' </summary>
        Private mstrFilter As String

        Public ReadOnly Property Filter As String
            Get
                Return mstrFilter
            End Get
        End Property

        ''' <summary>
        ''' The filter string is stored as given, without any check, so Nothing or an empty string
        ''' is kept as is.
        ''' </summary>
        Public Sub New(e As String)
            Me.mstrFilter = e
        End Sub

    End Class

    ''' <summary>
    ''' This class has no members, so the only information it carries is whether a property has it.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Property)> _
        Public Class ImageSaveFileAttribute

        Inherits System.Attribute

    End Class

    <Serializable()> _
    <XmlRoot("ReportImageFile")> _
    <XmlType(TypeName:="ReportImageFile")> _
    <TypeConverter(GetType(ReportImageFilePropertiesConverter))> _
    <Editor(GetType(ReportImageFileEditor), GetType(Drawing.Design.UITypeEditor))> _
    Public Class ReportImageFile

        Inherits ReportContentFile

        ''' <summary>
        ''' XmlIgnore makes XmlSerializer skip DataURI. RefreshProperties.All makes the property
        ''' grid query every property again after DataURI changes.
        ''' </summary>
        <Description("The Location of the Image File as a Literal URI."), _
        DisplayName("URI File"), Category("Report File"), _
        DefaultValue(True), _
        Editor(GetType(UIImageFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)), RefreshProperties(System.ComponentModel.RefreshProperties.All), _
        System.Xml.Serialization.XmlIgnore()> _
        Public Overrides Property DataURI() As DataURIBuilder

    End Class

    Public Class ReportImageFilePropertiesConverter

        Inherits ReportBasePropertiesConverter

        ''' <summary>
        ''' Only this method defers to ReportBasePropertiesConverter; CanConvertTo and ConvertTo are
        ''' overridden directly.
        ''' </summary>
        Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
            Return MyBase.CanConvertFrom(context, sourceType)
        End Function

        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
            Return Nothing
        End Function
    End Class

    ''' <summary>
    ''' Named by the Editor attribute on the ReportImageFile class.
    ''' </summary>
    Public Class ReportImageFileEditor

        Inherits Drawing.Design.UITypeEditor

        ''' <summary>
        ''' Nothing here is UITypeEditorEditStyle.None.
        ''' </summary>
        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return Nothing
        End Function

        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object


            Return Nothing

        End Function

    End Class


    ''' <summary>
    ''' Derives from the framework ImageValueEditor, so the painting support of that class is
    ''' inherited unchanged.
    ''' </summary>
    Public Class UIImageValueEditor
        Inherits ImageValueEditor

        ''' <summary>
        ''' The base ImageValueEditor.EditValue opens an image file dialog. This override never
        ''' calls MyBase, so no dialog opens and the result is always Nothing.
        ''' </summary>
        <RefreshProperties(System.ComponentModel.RefreshProperties.All)> _
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As System.Object) As System.Object


            Return Nothing

        End Function


    End Class

    ''' <summary>
    ''' XmlType and XmlRoot give the collection the element name ReportImages, and
    ''' EngineCollectionBase fixes its item type to ReportImage.
    ''' </summary>
    <Serializable()> _
    <XmlType(TypeName:="ReportImages")> _
    <XmlRoot("ReportImages")> _
    Public Class ReportImages

        Inherits EngineCollectionBase(Of ReportImage)


    End Class

End Namespace
