'Last Updated:     02/08/2019

Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Web
Imports System.Xml
Imports System.Xml.Serialization
Imports MIROVAN.DataReportEngine.HTML.StyleExtensions
Imports MarkupConverter

Namespace DataReportEngine

#Region " Report Text Classes "

    ''' <summary>
    ''' Describes the XML Root and Type for a Report Text within the Reporting Engine.
    ''' </summary>
    <Serializable()>
    <System.Xml.Serialization.XmlType(TypeName:="ReportText")>
    <System.Xml.Serialization.XmlRoot("ReportText")>
    Public Class ReportText
        Inherits ReportStyle


#Region " Declarations "

        Private sReportText As String

        ''' <summary>
        ''' The explicit values fix each member's number, so integers cast to TextTypes keep the
        ''' same meaning if members are reordered. XmlSerializer itself writes the member name, not
        ''' the number.
        ''' </summary>
        Public Enum TextTypes
            Plain = 0
            RTF = 1
            HTML = 2
        End Enum
        Private sTextType As TextTypes
        Private sStyling As ReportStylingRule

        Private sTextLanguage As String

#End Region

#Region " Constructor "

        ''' <summary>
        ''' Creates a New Instance of the Report Text Object.
        ''' </summary>
        Public Sub New()

            ' XmlSerializer needs a public parameterless constructor to recreate the item when a
            ' report definition is loaded.
            MyBase.New()

        End Sub

        ''' <summary>
        ''' Creates a New Instance of the Report Text Object with the specified Content.
        ''' </summary>
        Public Sub New(e As String)

            MyBase.New()
            ' The content goes straight into the backing field, so nothing in the Content setter
            ' runs for text passed here.
            sReportText = e

        End Sub

        ''' <summary>
        ''' Disposes the current instance of the Report Text Object.
        ''' </summary>
        ''' <param name="disposing"></param>
        Protected Overrides Sub Dispose(disposing As Boolean)

        End Sub

#End Region

#Region " Properties "

        ''' <summary>
        ''' Gets / Sets the Text Type of the Report Text as either Plain Text, RTF or HTML.
        ''' </summary>
        <Category("Report Output")>
        <Description("The Report Text Type as either Plain Text, RTF or HTML."),
         DisplayName("Text Type")>
        Public Property TextType As TextTypes
            Get
                Return sTextType
            End Get
            Set(value As TextTypes)
                sTextType = value
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the Report Text Styling.
        ''' </summary>
        ''' 
        <Category("Report Text")>
        <Description("The Styling of the Report Text."),
         DisplayName("Styling")>
        <Editor(GetType(ReportStylingRuleEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Property Styling As ReportStylingRule
            Get
                Return Nothing
            End Get
            Set(value As ReportStylingRule)
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the Style Name of the Report Text.
        ''' </summary>
        ''' <returns></returns>
        <Category("Report Text")>
        <Description("The Style Name of the Report Text."),
         DisplayName("Style Name")>
        <TypeConverter(GetType(ReportStylesList))>
        Public Property StyleName As String
            Get
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the Report Text Context.
        ''' </summary>
        ''' <returns></returns>
        <Category("Report Text")>
        <Description("The Report Text Content."),
         DisplayName("Content")>
        <Editor(GetType(ContentEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Overridable Property Content As String
            Get
                Return sReportText
            End Get
            Set(value As String)
                sReportText = value
            End Set
        End Property

#End Region

#Region " Methods "

        ''' <summary>
        ''' Gets / Sets the Report Collection for the Report Item
        ''' </summary>
        ''' <param name="Owner"></param>
        Public Overrides Sub SetReport(Owner As Report)

        End Sub

        ''' <summary>
        ''' Gets / Sets the SubReport Item to the Parent Item.
        ''' </summary>
        ''' <param name="Parent"></param>
        Public Overrides Sub SetParent(Parent As ReportBase)
        End Sub

        ''' <summary>
        ''' Gets / Sets the Report Namespace
        ''' </summary>
        ''' <param name="e"></param>
        Public Overrides Sub SetNamespace(e As String)
        End Sub

        ''' <summary>
        ''' Gets / Sets the Report Item to the specified Report Collection.
        ''' </summary>
        ''' <param name="Owner"></param>
        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase)

        End Sub

        ''' <summary>
        ''' Gets / Sets the Report Item to the specified Report Collection and Report Object.
        ''' </summary>
        ''' <param name="Owner"></param>
        ''' <param name="Parent"></param>
        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase, contextItem As Object)

        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Represents the Content Editor for Report Contents.
    ''' </summary>
    Public Class ContentEditor
        Inherits System.Drawing.Design.UITypeEditor


        ''' <summary>
        ''' The property grid calls this first to decide which button, if any, to show beside the
        ''' property, before it ever calls EditValue.
        ''' </summary>
        Public Overrides Function GetEditStyle(context As ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return Nothing
        End Function

        ''' <summary>
        ''' The grid assigns the returned object back to the edited property. p supplies designer
        ''' services such as the editor service used to show a dialog.
        ''' </summary>
        Public Overrides Function EditValue(context As ComponentModel.ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' This is a second UITypeEditor for report text. The Content property above is wired to
    ''' ContentEditor, not to this class.
    ''' </summary>
    Public Class ReportTextEditor
        Inherits System.Drawing.Design.UITypeEditor

        Public Overrides Function GetEditStyle(context As ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return Nothing
        End Function

        Public Overrides Function EditValue(context As ComponentModel.ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object

            Return Nothing

        End Function

    End Class

#End Region

#Region " Report Item Text Cleaner "

    ''' <summary>
    ''' XmlType sets the element name used when a cleaner is written inside a collection, and
    ''' XmlRoot the name used when it is written on its own.
    ''' </summary>
    <Serializable()>
    <System.Xml.Serialization.XmlType(TypeName:="ReportTextCleaner")>
    <System.Xml.Serialization.XmlRoot("ReportTextCleaner")>
    Public Class ReportTextCleaner
        Inherits TextCleaner

#Region " Declarations "

        ''' <summary>
        ''' Gets / Sets the Report Data String Location fields.
        ''' </summary>
        Private sLocation As ReportDataString.Locations

#End Region

#Region " Constructors "

        ''' <summary>
        ''' Returns a New Instance of a Report Text Cleaner Item
        ''' </summary>
        Public Sub New()
            ' XmlSerializer needs this public parameterless constructor to rebuild a cleaner from
            ' report XML.
            MyBase.New()
        End Sub

#End Region

#Region " Properties "

        ''' <summary>
        ''' Gets / Sets the Text Cleaner Location as either Before, After or Flip Flop.
        ''' </summary>
        <Category("Text Cleaner")>
        <Description("The Location of the Text Cleaner Functions Before and / or After.")>
        <DisplayName("Location")>
        <RefreshProperties(RefreshProperties.All)>
        <Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Property Location() As ReportDataString.Locations
            Get
                ' The property is an enum, so Nothing yields the zero value of
                ' ReportDataString.Locations rather than a null reference.
                Return Nothing
            End Get
            Set(value As ReportDataString.Locations)
            End Set
        End Property

#End Region

    End Class

    ''' <summary>
    ''' A collection class of Report Text Cleaners
    ''' </summary>
    <Serializable()>
    <System.Xml.Serialization.XmlType(TypeName:="ReportTextCleaners")>
    <System.Xml.Serialization.XmlRoot("ReportTextCleaners")>
    Public Class ReportTextCleaners
        Inherits EngineCollectionBase(Of ReportTextCleaner)

#Region " Constructors "

        ''' <summary>
        ''' Creates a Collection of Text Clean Objects.
        ''' </summary>
        Public Sub New()
            ' XmlSerializer needs this public parameterless constructor to rebuild the collection
            ' when a report is loaded.
            MyBase.New
        End Sub

#End Region


    End Class

#End Region

#Region " Report Text Item Class "

    ''' <summary>
    ''' Adds page-break and table-of-contents settings on top of ReportTableCellText. It is
    ''' serialised under its own ReportTextItem names.
    ''' </summary>
    <Serializable()>
    <System.Xml.Serialization.XmlType(TypeName:="ReportTextItem")>
    <System.Xml.Serialization.XmlRoot("ReportTextItem")>
    Public Class ReportTextItem
        Inherits ReportTableCellText


#Region " Declarations "

        '-- Report Page Break Options
        Private sPageBreak As ReportPageBreak

        '-- Reporting Engine TOC Item
        Private sTOC As ReportTOCItem

#End Region

#Region " Constructors "

        ''' <summary>
        ''' Creates a new instance of the Report Text Item.
        ''' </summary>
        Public Sub New()
            ' XmlSerializer needs this public parameterless constructor to recreate the item from
            ' report XML.
            MyBase.new
        End Sub


#End Region

#Region " Properties "

        ''' <summary>
        ''' Gets / Sets the Page Break Option for the ReportTableText Item.
        ''' </summary>
        <Category("Report Output")>
        <Description("The Report Image Page Break option for PDF Outputs."),
          DisplayName("Page Break")>
        Public Property PageBreak As ReportPageBreak
            Get
                Return Nothing
            End Get
            Set(value As ReportPageBreak)
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the Table of Contents option for the Report Text Item.
        ''' </summary>
        <Category("Report Output")>
        <DisplayName("TOC")>
        <Description("Includes the Report Item in the Report Table of Contents.")>
        <Editor(GetType(ReportTOCItemEditor), GetType(System.Drawing.Design.UITypeEditor))>
        Public Property TOC As ReportTOCItem
            Get
                Return Nothing
            End Get
            Set(value As ReportTOCItem)
            End Set
        End Property


#End Region

#Region " Methods "

        ''' <summary>
        ''' Gets / Sets the Report Text Item Report Collection and Namespace.
        ''' </summary>
        ''' <param name="Owner"></param>
        Public Overrides Sub SetReport(Owner As Report)

        End Sub

        ''' <summary>
        ''' Gets / Sets the Report Text Item Parent.
        ''' </summary>
        ''' <param name="Parent"></param>
        Public Overrides Sub SetParent(Parent As ReportBase)
        End Sub

        ''' <summary>
        ''' GEts / Sets the Report Text Item to the specified Report Collection and Parent.
        ''' </summary>
        ''' <param name="Owner"></param>
        ''' <param name="Parent"></param>
        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase)
        End Sub

        ''' <summary>
        ''' Gets / Sets the Report Text Item to the specified Report Collection, Parent and State.
        ''' </summary>
        ''' <param name="Owner"></param>
        ''' <param name="Parent"></param>
        ''' <param name="contextItem"></param>
        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase, contextItem As Object)
        End Sub

#End Region


    End Class

#End Region

End Namespace
