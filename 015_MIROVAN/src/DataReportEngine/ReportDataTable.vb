Imports System.ComponentModel
Namespace DataReportEngine
''' <summary> 
''' The Report Data Table.
''' </summary>
''' <remarks></remarks>
<Serializable(), TypeConverterAttribute(GetType(ReportDataTablePropertiesConverter))> _
Public Class ReportDataTable
    Inherits ReportDataTabling

#Region "Pagebreak"

    ''' <summary> 
    ''' The Data Table Page Break option for PDF Outputs.
    ''' </summary>
    ''' <remarks></remarks>
    <DisplayName("Page Break"), Category("Data Output"), Description("The Data Table Page Break option for PDF Outputs.")> _
    Public Property PageBreak() As ReportPageBreak

#End Region

    ''' <summary> 
    ''' The Report Item Namespace.
    ''' </summary>
    ''' <remarks></remarks>
    <TypeConverter(GetType(ReportDataNamespacesList)), DisplayName("Namespace"), Category("Report Data"), Description("The Report Item Namespace.")> _
    Public Overloads Property [Namespace]() As String

    ''' <summary> 
    ''' Sets the Report Object Reference after Serialization.
    ''' </summary>
    ''' <param name="Report"></param>
    ''' <remarks></remarks>
    Public Overloads Overrides Sub SetReport(ByVal Report As Report)
        MyBase.SetReport(Report)
    End Sub

    ''' <summary> 
    ''' Sets the Report Item's Parent Container Reference.
    ''' </summary>
    ''' <param name="Container"></param>
    ''' <remarks></remarks>
    Public Overloads Overrides Sub SetParent(ByVal Container As ReportBase)
        MyBase.SetParent(Container)
    End Sub

    ''' <summary> 
    ''' Sets the Current Report Item and Parent Container Item.
    ''' </summary>
    ''' <param name="Report">The current Report Document</param>
    ''' <param name="Item">Sets the Report Item reference.</param>
    ''' <remarks></remarks>
    Public Overloads Overrides Sub SetItem(Report As Report, Item As ReportBase)
        ' A Nothing Item is ignored. Otherwise the parent is read from Item.Parent at the time of
        ' the call and passed to the three argument overload, so callers need not supply it. A
        ' Nothing parent is passed on as Nothing.
        If Not Item Is Nothing Then SetItem(Report, Item.Parent, Item)
    End Sub

    ''' <summary> 
    ''' Sets the Current Report Item and Parent Container Item.
    ''' </summary>
    ''' <param name="Report">The current Report Document</param>
    ''' <param name="Parent">Sets the Parent Container reference.</param>
    ''' <param name="Item">Sets the Report Item reference.</param>
    ''' <remarks></remarks>
    Public Overloads Overrides Sub SetItem(Report As Report, Parent As ReportBase, Item As Object)

    End Sub


    ''' <summary>
    ''' The table's columns (its TableColumns).
    ''' </summary>
    <Browsable(False), Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property Columns() As ReportDataTableColumns
        Get
            Return Me.TableColumns
        End Get
    End Property
End Class

''' <summary> 
''' The Report Data Table UITypeDescriptor Converter Class.
''' </summary>
''' <remarks></remarks>
Public Class ReportDataTablePropertiesConverter
    Inherits ExpandableObjectConverter
    ''' <summary>
    ''' Returns only what the inherited converter supports, so the property grid offers the
    ''' collapsed text for editing only when the inherited ConvertFrom can handle it.
    ''' </summary>
    Public Overloads Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        '  We can handle conversions of our type
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function
    ''' <summary>
    ''' Returns True for every destination type, so the grid always asks ConvertTo for display text.
    ''' </summary>
    Public Overloads Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        ' We can handle conversions of our type
        Return True
    End Function
    ''' <summary>
    ''' The grid calls this with destinationType String for the text on this table's collapsed row.
    ''' </summary>
    Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object

    End Function
End Class

End Namespace
