Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.ComponentModel.TypeConverter
Imports System.Drawing.Design
Imports System.Drawing.Printing
Imports System.Xml.Serialization

Namespace DataReportEngine

    ''' <summary>
    ''' Class ReportURIBaseQuery.
    ''' </summary>
    <Serializable()>
    <XmlRoot("ReportURIBaseQuery")>
    <XmlType("ReportURIBaseQuery")>
    <TypeConverter(GetType(ReportURIBaseQueryPropertiesConverter))>
    <Editor(GetType(ReportURIBaseQueryEditor), GetType(UITypeEditor))>
    Public Class ReportURIBaseQuery

        Inherits ReportURIQueryBase

        ''' <summary>
        ''' Initializes a new instance of the <see cref="ReportURIBaseQuery" /> class.
        ''' </summary>
        Public Sub New()

            ' XmlSerializer requires a public parameterless constructor. It builds the object
            ' first and then assigns each public property read from the XML.
            MyBase.New()

        End Sub

        ''' <summary>
        ''' This query holds ReportExpressionBaseItems and ReportBaseFields, while ReportURIQuery
        ''' holds ReportExpressionItems and ReportFieldings. The two classes share only what
        ''' ReportURIQueryBase declares. Code that must handle both kinds of query can rely only on
        ''' the base members.
        ''' </summary>
        Private m_expressions As ReportExpressionBaseItems

        ''' <summary>
        ''' Gets or sets the expressions.
        ''' </summary>
        ''' <value>The expressions.</value>
        <Category("Report Data"),
         DisplayName("Expressions"),
         Description("The list of Report Expressions for the Report URI Query."),
         Title("Report Expressions"),
         ItemName("ReportExpression")>
        Public Property Expressions As ReportExpressionBaseItems
            Get

            End Get
            Set(value As ReportExpressionBaseItems)

            End Set
        End Property

        ''' <summary>
        ''' Serializable makes binary serialization store this private field by name, so renaming it
        ''' breaks data saved that way. XML follows the public property name Fields.
        ''' </summary>
        Private m_fields As ReportBaseFields

        ''' <summary>
        ''' Gets or sets the fields.
        ''' </summary>
        ''' <value>The fields.</value>
        <Category("Report Data"),
         DisplayName("Fields"),
         Description("The list of Report Fields for the Report URI Query."),
         Title("Report Fields"),
         ItemName("ReportField")>
        Public Property Fields As ReportBaseFields
            Get

            End Get
            Set(value As ReportBaseFields)

            End Set
        End Property


        ''' <summary>
        ''' Statics to uri.
        ''' </summary>
        ''' <returns>System.String.</returns>
        Public Function ToURI() As String

        End Function

        ''' <summary>
        ''' Statics the parse fields.
        ''' </summary>
        ''' <param name="e">The reportUriQuery.</param>
        ''' <returns>System.String.</returns>
        Protected Overridable Function ParseFields(ByVal e As String) As String

        End Function

        ''' <summary>
        ''' Sets the report.
        ''' </summary>
        ''' <param name="Owner">The report.</param>
        Public Overrides Sub SetReport(Owner As MIROVAN.DataReportEngine.Report)

        End Sub

        ''' <summary>
        ''' Sets the parent.
        ''' </summary>
        ''' <param name="Parent">The ReportBase.</param>
        Public Overrides Sub SetParent(Parent As MIROVAN.DataReportEngine.ReportBase)

        End Sub

        ''' <summary>
        ''' Sets the item.
        ''' </summary>
        ''' <param name="Owner">The report.</param>
        ''' <param name="Parent">The parent ReportBase.</param>
        Public Overrides Sub SetItem(Owner As MIROVAN.DataReportEngine.Report, Parent As MIROVAN.DataReportEngine.ReportBase)

        End Sub

        ''' <summary>
        ''' Sets the item.
        ''' </summary>
        ''' <param name="Owner">The report.</param>
        ''' <param name="Parent">The parent reportbase.</param>
        ''' <param name="contextItem">The reportbase.</param>
        Public Overrides Sub SetItem(
        ByVal Owner As MIROVAN.DataReportEngine.Report,
        ByVal Parent As MIROVAN.DataReportEngine.ReportBase,
        ByVal contextItem As Object)

        End Sub

    End Class

    ''' <summary>
    ''' Class ReportURIBaseQueryPropertiesConverter. Inherits from ReportBasePropertiesConverter.
    ''' </summary>
    Public Class ReportURIBaseQueryPropertiesConverter

        Inherits ReportBasePropertiesConverter

        ''' <summary>
        ''' Returns whether this converter can convert an object of one type to the type of this converter.
        ''' </summary>
        ''' <param name="context">An <see cref="T:System.ComponentModel.ITypeDescriptorContext" /> that provides a format context.</param>
        ''' <param name="sourceType">A <see cref="T:System.Type" /> that represents the type you want to convert from.</param>
        ''' <returns>true if this converter can perform the conversion; otherwise, false.</returns>
        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean

            ' Reports the source types the base converter supports.
            Return MyBase.CanConvertFrom(context, sourceType)

        End Function

        ''' <summary>
        ''' Returns whether this converter can convert the object to the specified type, using the specified context.
        ''' </summary>
        ''' <param name="context">An <see cref="T:System.ComponentModel.ITypeDescriptorContext" /> that provides a format context.</param>
        ''' <param name="destinationType">A <see cref="T:System.Type" /> that represents the type you want to convert to.</param>
        ''' <returns>true if this converter can perform the conversion; otherwise, false.</returns>
        Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean

            ' Reports the destination types the base converter supports.
            Return MyBase.CanConvertTo(context, destinationType)

        End Function

        ''' <summary>
        ''' Converts the given object to the type of this converter, using the specified context and culture information.
        ''' </summary>
        ''' <param name="context">An <see cref="T:System.ComponentModel.ITypeDescriptorContext" /> that provides a format context.</param>
        ''' <param name="culture">The <see cref="T:System.Globalization.CultureInfo" /> to use as the current culture.</param>
        ''' <param name="value">The <see cref="T:System.Object" /> to convert.</param>
        ''' <returns>The converted object.</returns>
        Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext,
                                              ByVal culture As System.Globalization.CultureInfo,
                                              ByVal value As Object) As Object

            Dim sReportURI As ReportURIBaseQuery = Nothing

                Return MyBase.ConvertFrom(context, culture, value)

        End Function

        ''' <summary>
        ''' Converts the given value object to the specified type, using the specified context and culture information.
        ''' </summary>
        ''' <param name="context">An <see cref="T:System.ComponentModel.ITypeDescriptorContext" /> that provides a format context.</param>
        ''' <param name="culture">A <see cref="T:System.Globalization.CultureInfo" />. If null is passed, the current culture is assumed.</param>
        ''' <param name="value">The <see cref="T:System.Object" /> to convert.</param>
        ''' <param name="destinationType">The <see cref="T:System.Type" /> to convert the <paramref name="s" /> parameter to.</param>
        ''' <returns>An <see cref="T:System.Object" /> that represents the converted value.</returns>
        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext,
                                            ByVal culture As System.Globalization.CultureInfo,
                                            ByVal value As Object,
                                            ByVal destinationType As System.Type) As Object

            Dim sReportURI As ReportURIBaseQuery = Nothing

            Return MyBase.ConvertTo(context, culture, value, destinationType)

        End Function

    End Class

    ''' <summary>
    ''' The Editor attribute on ReportURIBaseQuery names this class, so the property grid uses it
    ''' for any property of that type. GetEditStyle picks the button shown, and the value EditValue
    ''' returns replaces the property value.
    ''' </summary>
    Public Class ReportURIBaseQueryEditor

        Inherits UITypeEditor

#Region "Overrides Functions"

        ''' <summary>
        ''' Gets the edit style.
        ''' </summary>
        ''' <param name="context">The e.</param>
        ''' <returns>UITypeEditorEditStyle.</returns>
        Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle

        End Function

        ''' <summary>
        ''' Edits the value.
        ''' </summary>
        ''' <param name="context">The e.</param>
        ''' <param name="provider">The p.</param>
        ''' <param name="value">The s.</param>
        ''' <returns>System.Object.</returns>
        Public Overrides Function EditValue(
        ByVal context As ITypeDescriptorContext,
        ByVal provider As IServiceProvider,
        ByVal value As Object) As Object

        End Function

#End Region

    End Class

    ''' <summary>
    ''' Class ReportURIQuery. Inherits from ReportURIQueryBase.
    ''' </summary>
    <Serializable()>
    <XmlRoot("ReportURIQuery")>
    <XmlType("ReportURIQuery")>
    <TypeConverter(GetType(ReportURIQueryPropertiesConverter))>
    <Editor(GetType(ReportURIQueryEditor), GetType(UITypeEditor))>
    Public Class ReportURIQuery

        Inherits ReportURIQueryBase

        ''' <summary>
        ''' Initializes a new instance of the <see cref="ReportURIQuery" /> class.
        ''' </summary>
        Public Sub New()

            ' XmlSerializer needs this public parameterless constructor to load a query from XML.
            MyBase.New()

        End Sub

        ''' <summary>
        ''' The choices offered come from ReportDataQueriesList. The query is stored as plain text,
        ''' so this holds the shared query's name, not a reference to the query object.
        ''' </summary>
        Private m_queryName As String

        ''' <summary>
        ''' Gets or sets the name of the query.
        ''' </summary>
        ''' <value>The name of the query.</value>
        <Category("Report Query"),
         DisplayName("Query Name"),
         Description("The Name of the Shared Query for the File URI."), _
         TypeConverter(GetType(ReportDataQueriesList))>
        Public Property QueryName As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property


        ''' <summary>
        ''' This collection type differs from the ReportExpressionBaseItems used by
        ''' ReportURIBaseQuery. The XML element for the same property name therefore depends on
        ''' which query class holds it.
        ''' </summary>
        Private m_expressions As ReportExpressionItems

        ''' <summary>
        ''' Gets or sets the expressions.
        ''' </summary>
        ''' <value>The expressions.</value>
        <Category("Report Data"),
         DisplayName("Expressions"),
         Description("The list of Report Expressions for the Report URI Query."),
         Title("Report Expressions"),
         ItemName("ReportExpression")>
        Public Property Expressions As ReportExpressionItems
            Get

            End Get
            Set(value As ReportExpressionItems)

            End Set
        End Property


        ''' <summary>
        ''' ReportFieldings is used here, while ReportURIBaseQuery uses ReportBaseFields. Code
        ''' reading Fields must know the concrete query class.
        ''' </summary>
        Private m_fields As ReportFieldings

        ''' <summary>
        ''' Gets or sets the fields.
        ''' </summary>
        ''' <value>The fields.</value>
        <Category("Report Data"),
         DisplayName("Fields"),
         Description("The list of Report Fields for the Report URI Query."),
         Title("Report Fields"),
         ItemName("ReportField")>
        Public Property Fields As ReportFieldings
            Get

            End Get
            Set(value As ReportFieldings)

            End Set
        End Property

        ''' <summary>
        ''' Determines whether this instance is valid.
        ''' </summary>
        ''' <returns>System.Boolean.</returns>
        Public Overrides Function IsValid() As Boolean

            ' Overrides the base check but gives the same answer. Every ReportURIQuery counts as
            ' valid, whatever QueryName, Expressions or Fields hold.
            Return True

        End Function

        ''' <summary>
        ''' Statics to uri.
        ''' </summary>
        ''' <param name="e">The reportUriQuery</param>
        ''' <returns>System.String.</returns>
        Public Function ToURI(Optional ByVal e As String = "") As String


        End Function

        ''' <summary>
        ''' Statics the parse fields.
        ''' </summary>
        ''' <param name="e">The reportUriQuery.</param>
        ''' <returns>System.String.</returns>
        Protected Overridable Function ParseFields(ByVal e As String) As String

        End Function

#Region "Report URI Query Item Methods"

        ''' <summary>
        ''' Overrides the parent reportbase method. Sets the report item reference.
        ''' </summary>
        ''' <param name="Owner">The reportbase.</param>
        Public Overrides Sub SetReport(ByVal Owner As Report)

        End Sub

        ''' <summary>
        ''' Overrides the parent reportbase method. Sets the parent of the current reportbase item.
        ''' </summary>
        ''' <param name="Parent">The parent ReportBase.</param>
        Public Overrides Sub SetParent(ByVal Parent As ReportBase)


        End Sub

        ''' <summary>
        ''' Overrides the parent reportbase method. Sets the item.
        ''' </summary>
        ''' <param name="Owner">The report item.</param>
        ''' <param name="Parent">The parent reportbase.</param>
        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)

        End Sub

        ''' <summary>
        ''' Overrides the <see cref="ReportBase.SetItem(Report, ReportBase)" /> parent method. Sets the item.
        ''' </summary>
        ''' <param name="Owner"></param>
        ''' <param name="Parent"></param>
        ''' <param name="contextItem"></param>
        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)

        End Sub

#End Region

    End Class

    ''' <summary>
    ''' ReportURIQuery's TypeConverter attribute names this class, so the property grid asks it
    ''' whether and how to convert a query.
    ''' </summary>
    Public Class ReportURIQueryPropertiesConverter

        Inherits ReportBasePropertiesConverter

        ''' <summary>
        ''' Returns whether this converter can convert an object of one type to the type of this converter.
        ''' </summary>
        ''' <param name="context">An <see cref="T:System.ComponentModel.ITypeDescriptorContext" /> that provides a format context.</param>
        ''' <param name="sourceType">A <see cref="T:System.Type" /> that represents the type you want to convert from.</param>
        ''' <returns>true if this converter can perform the conversion; otherwise, false.</returns>
        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean

            ' Answers for the source types the base converter supports.
            Return MyBase.CanConvertFrom(context, sourceType)

        End Function

        ''' <summary>
        ''' Returns whether this converter can convert the object to the specified type, using the specified context.
        ''' </summary>
        ''' <param name="context">An <see cref="T:System.ComponentModel.ITypeDescriptorContext" /> that provides a format context.</param>
        ''' <param name="destinationType">A <see cref="T:System.Type" /> that represents the type you want to convert to.</param>
        ''' <returns>true if this converter can perform the conversion; otherwise, false.</returns>
        Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean

            ' Answers for the destination types the base converter supports.
            Return MyBase.CanConvertTo(context, destinationType)

        End Function

        ''' <summary>
        ''' Converts the given object to the type of this converter, using the specified context and culture information.
        ''' </summary>
        ''' <param name="context">An <see cref="T:System.ComponentModel.ITypeDescriptorContext" /> that provides a format context.</param>
        ''' <param name="culture">The <see cref="T:System.Globalization.CultureInfo" /> to use as the current culture.</param>
        ''' <param name="value">The <see cref="T:System.Object" /> to convert.</param>
        ''' <returns>The converted object.</returns>
        Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext,
                                              ByVal culture As System.Globalization.CultureInfo,
                                              ByVal value As Object) As Object

            Dim sReportURI As ReportURIQuery = Nothing

                Return MyBase.ConvertFrom(context, culture, value)

        End Function

        ''' <summary>
        ''' Converts the given value object to the specified type, using the specified context and culture information.
        ''' </summary>
        ''' <param name="context">An <see cref="T:System.ComponentModel.ITypeDescriptorContext" /> that provides a format context.</param>
        ''' <param name="culture">A <see cref="T:System.Globalization.CultureInfo" />. If null is passed, the current culture is assumed.</param>
        ''' <param name="value">The <see cref="T:System.Object" /> to convert.</param>
        ''' <param name="destinationType">The <see cref="T:System.Type" /> to convert the <paramref name="s" /> parameter to.</param>
        ''' <returns>An <see cref="T:System.Object" /> that represents the converted value.</returns>
        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext,
                                            ByVal culture As System.Globalization.CultureInfo,
                                            ByVal value As Object,
                                            ByVal destinationType As System.Type) As Object

            Dim sReportURI As ReportURIQuery = Nothing

            Return MyBase.ConvertTo(context, culture, value, destinationType)

        End Function

    End Class

    ''' <summary>
    ''' ReportURIQuery's Editor attribute names this class. The property grid uses GetEditStyle to
    ''' choose the button and takes the object EditValue returns as the new value.
    ''' </summary>
    Public Class ReportURIQueryEditor

        Inherits UITypeEditor

#Region "Overrides Functions"

        ''' <summary>
        ''' Gets the edit style.
        ''' </summary>
        ''' <param name="context">The e.</param>
        ''' <returns>UITypeEditorEditStyle.</returns>
        Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle

        End Function

        ''' <summary>
        ''' Edits the value.
        ''' </summary>
        ''' <param name="context">The e.</param>
        ''' <param name="provider">The p.</param>
        ''' <param name="value">The s.</param>
        ''' <returns>System.Object.</returns>
        Public Overrides Function EditValue(
    ByVal context As ITypeDescriptorContext,
    ByVal provider As IServiceProvider,
    ByVal value As Object) As Object

        End Function

#End Region

    End Class

    ''' <summary>
    ''' Class ReportURIQueryBase. Inherits from ReportItemBase.
    ''' </summary>
    <Serializable()>
    <XmlRoot("ReportURIQueryBase")>
    <XmlType("ReportURIQueryBase")>
    Public Class ReportURIQueryBase

        Inherits ReportItemBase

        ''' <summary>
        ''' Initializes a new instance of the <see cref="ReportURIQueryBase" /> class.
        ''' </summary>
        Public Sub New()

            ' Both ReportURIBaseQuery and ReportURIQuery call this constructor first through
            ' MyBase.New. A public parameterless form is also what XmlSerializer needs for this
            ' type.
            MyBase.New()

        End Sub

        ''' <summary>
        ''' Content, QueryType and Namespace are declared on this base class, so both query classes
        ''' carry and serialize them. A change here affects the saved XML of both.
        ''' </summary>
        Private m_content As String

        ''' <summary>
        ''' Gets or sets the content.
        ''' </summary>
        ''' <value>The content.</value>
        <Category("Report Query"),
           DisplayName("Content"),
           Description("The Content of the Report URI Query."),
            Editor(GetType(ReportItemQueryEditor), GetType(UITypeEditor))>
        Public Property Content As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property

        ''' <summary>
        ''' This field is typed with ReportSharedQuery's enum, so any change to
        ''' ReportSharedQuery.QueryTypes changes the values this item can hold and what is written
        ''' to XML. An unset field holds that enum's zero member.
        ''' </summary>
        Private m_queryType As ReportSharedQuery.QueryTypes

        ''' <summary>
        ''' Gets or sets the type of the query.
        ''' </summary>
        ''' <value>The type of the query.</value>
        <Category("Report Query"),
         DisplayName("Type"),
         Description("The Type of the Report Query as either XQuery or Python.")>
        Public Property QueryType As ReportSharedQuery.QueryTypes
            Get

            End Get
            Set(value As ReportSharedQuery.QueryTypes)

            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the namespace.
        ''' </summary>
        ''' <value>The namespace.</value>
         <Category("Report Data"),
           DisplayName("Namespace"), _
          TypeConverter(GetType(ReportDataNamespacesList)),
           Description("The Report Namespace for the URI Query.")>
        Public Property [Namespace] As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property

        ''' <summary>
        ''' Determines whether this instance is valid.
        ''' </summary>
        ''' <returns><c>true</c> if this instance is valid; otherwise, <c>false</c>.</returns>
        Public Overridable Function IsValid() As Boolean

            ' ReportURIBaseQuery does not override this and so inherits True. ReportURIQuery
            ' overrides it with the same result, so neither of these two classes ever answers
            ' False.
            Return True

        End Function

        ''' <summary>
        ''' Returns a <see cref="String" /> that represents this instance.
        ''' </summary>
        ''' <returns>A <see cref="String" /> that represents this instance.</returns>
        Public Overrides Function ToString() As String

        End Function

    End Class


End Namespace
