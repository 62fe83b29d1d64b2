Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Xml
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports SD = System.Drawing.Design

Namespace DataAssetEngine

    ''' <summary>
    ''' Data Source Mapping Class
    ''' </summary>
    <Serializable()> _
    <Xml.Serialization.XmlRoot("DataSourceMapping")> _
    <Xml.Serialization.XmlType(TypeName:="DataSourceMapping")> _
    <TypeConverter(GetType(DataMappingPropertiesConverter))> _
    <Editor(GetType(DataMappingEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Class DataSourceMapping
        Inherits DataMapping
        ''' <summary>
        ''' Binary serialization includes this builder because the field carries no NonSerialized
        ''' attribute. XML serialization skips it, since the public Output property is marked
        ''' XmlIgnore.
        ''' </summary>
        Dim mOutputBuilder As Text.StringBuilder

        ' Data Transpose XQuery
        Private mTransposeDepth As Integer

        ''' <summary>
        ''' NonSerialized keeps the processor out of binary serialization, so after deserialization
        ''' this field is Nothing and has to be created again before any XQuery work.
        ''' </summary>
        <NonSerialized()>
        Private mXProcessor As Saxon.Api.Processor

        ''' <summary>
        ''' The XQuery compiler is also excluded from binary serialization and comes back as
        ''' Nothing. It is recreated after deserialization together with the processor it is built
        ''' from.
        ''' </summary>
        <NonSerialized()>
        Private mCompilerProcessor As Saxon.Api.XQueryCompiler

        ' Data Manipulation
        Dim mApplyDataManipulator As Boolean

        ''' <summary>
        ''' Enables or Disables the Data Mapping Enabled.
        ''' </summary>
        <Category("Data Mapping")> _
        <DisplayName("Enabled")> _
        <Description("Enables or Disables the Data Mapping.")> _
        Public Overloads Property Enabled As Boolean
            Get
                Return True
            End Get
            Set(value As Boolean)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Zero Rows Action for the Report Data Sources Provider.
        ''' </summary>
        <Category("Data Mapping")> _
        <DisplayName("Zero Rows Action")> _
        <Description("The Data Table Zero Rows Action.")> _
        Public Overloads Property ZeroRowsAction As MIROVAN.DataReportEngine.ReportDataTableBase.ZeroRowsActions

        ''' <summary>
        ''' If the Data Table Null Row is Found, the Output Data Row will create its own row Null By Default.
        ''' </summary>
        <Category("Data Mapping")> _
        <DisplayName("Null Action")> _
        <Description("The Data Row Null Action Output Data Row if Null by Default.")> _
        Public Overloads Property DataRowNullAction As DataReportEngine.ReportDataTabling.DataRowNullActions

        ''' <summary>
        ''' Data Mapping Source...
        ''' </summary>
        <Category("Data Mapping")> _
        <DisplayName("Data Mapping")> _
        <Description("The Data Source Mapping for the Data Mapping.")> _
        Public Overloads Property DataMapping As DataSourceMapping

        ''' <summary>
        ''' Data Transpose by Rows
        ''' </summary>
        <Category("Data Mapping")> _
        <DisplayName("Data Transpose")> _
        <Description("The Data Transpose Mapping for the Data Table.")> _
        Public Overloads Property DataTranspose As Boolean

        ''' <summary>
        ''' Gets or Sets the Output StringBuilder Value.
        ''' </summary>
        <Browsable(False)> _
        <Xml.Serialization.XmlIgnore()> _
        Public Overloads Property Output As Text.StringBuilder
            Get
                ' Returns the same builder instance held by this mapping, so text appended by a
                ' caller goes straight into this mapping's output.
                Return mOutputBuilder
            End Get
            Set(value As Text.StringBuilder)
                ' Stores the caller's builder by reference, so later appends on either side are
                ' shared. Assigning Nothing leaves Output as Nothing.
                mOutputBuilder = value
            End Set
        End Property
        ''' <summary>
        ''' Creates the Complete 1 Set of Data Mapping Actions By Data Mapping Action Based region is base region
        ''' </summary>
        Private Sub CreateActionSelections()

        End Sub

        ''' <summary>
        ''' Gets the Field Value Format that was built from the DataMappingColumn object
        ''' </summary>
        ''' <param name="e">The DataMappingColumn object that are mapped to the Worksheet Page.</param>
        ''' <returns></returns>
        Private Function GetFormatForField(e As DataMappingColumn) As String

            ' Filter the Output Cell with a Formatter.
            Dim PriDestinationFormat As String

            ' Is First Point Zero Value
            If e.FirstPointZero Then

                ' Create Destination Format Code for First Point Zero Value    
                ' Save the Value to Apply to XDMBuilder range point
                PriDestinationFormat = "{" & e.Format.Replace("0.00", "0.0") & ";(" & e.Format.Replace("0.00", "0.0") & ");" + e.FirstPointZeroValue + "}"

            Else
                ' Save the Value to Apply to Output Worksheet Cell Range
                PriDestinationFormat = "{" & e.Format & "}"
            End If

            ' Worked example: with Format "#,##0.00" and FirstPointZeroValue "-", the first branch
            ' gives "{#,##0.0;(#,##0.0);-}". That is a positive section, a negative section shown
            ' in parentheses, and a zero section shown as the literal text. Replace changes every
            ' "0.00", so "0.000" becomes "0.00". Without FirstPointZero, "0.00" gives "{0.00}". A
            ' Nothing Format throws on Replace in the first branch but yields "{}" in the second.
            Return PriDestinationFormat
        End Function
        ''' <summary>
        ''' Gets all the Page items for the Data Source Mapping.
        ''' </summary>
        ''' <param name="DataRows">The List of Data Rows to iterate through.</param>
        Private Sub GetPageItems(DataRows As List(Of DataRow))


        End Sub
        ''' <summary>
        ''' Gets the Filter Data Rows for the Data Mapping Objects
        ''' </summary>
        ''' <param name="e"></param>
        Private Sub GetItems(e As DataRow)


        End Sub
        ''' <summary>
        ''' Gets the Value from the Data Row field value.
        ''' </summary>
        ''' <param name="e">Event Document Data Mapping Column, DataMappingColumn object</param>
        ''' <param name="p">The Data Rows index field value, DataRow Index value.</param>
        ''' <returns>Returns a System.String value containing the Document data mapping field value for the parameter "p"...</returns>
        Private Function GetRawFieldValue(e As DataMappingColumn, p As String) As String

            ' The value is returned exactly as passed in, and the column argument is not read.
            Return p
        End Function
        ''' <summary>
        ''' Formats the Value from the System  Data Row value.
        ''' </summary>
        ''' <param name="e">Event Document Data Mapping Column, DataMappingColumn object</param>
        ''' <param name="p">The Data Rows index field value, DataRow Index value.</param>
        ''' <returns>Returns a System.String value containing the Formatted Document data mapping field value for the parameter "p"...</returns>
        Public Function GetFieldFormatted(e As DataMappingColumn, p As String) As String

            ' Filter the Output Cell with a Formatter.
            Dim PriDestinationFormat As String = Me.GetFormatForField(e)

            ' Return Value of whether to return Default Unit Formatted value provided the Formatted value was Empty. 
            Dim RetValue = DataReportEngine.ReportParagraph.FormatKeyValueUnits(e, p, PriDestinationFormat)

            ' Return the Value from the DataMapping Column
            Return RetValue
        End Function

        ''' <summary>
        ''' Gets the Document data mapping field value.
        ''' </summary>
        ''' <param name="e">Event Document Data Mapping Column, DataMappingColumn object</param>
        ''' <param name="p">The Data Rows index field value, DataRow Index value.</param>
        ''' <returns>Returns a System.String value containing the Document data mapping field value for the parameter "p"...</returns>
        Public Function GetFieldValue(e As DataMappingColumn, p As String) As String

        End Function

        ''' <summary>
        ''' Evaluates the Python Expression From a String XML expression. 
        ''' </summary>
        ''' <param name="p">Python Expression to Evaluate.</param>
        ''' <returns>Returns a System String text value provided by the parameter "p"...</returns>
        Public Function EvaluatePython(e As String, p As Saxon.Api.XdmItem) As String

            Return "MIROVAN MARKETING"
        End Function

#Region "Reports"

        ''' <summary>
        ''' Gets the Python Output StringBuilder value. 
        ''' </summary>
        ''' <param name="e">The Saxon Xdm Value Object to convert to a Text.StringBuilder object.</param>
        ''' <returns>Returns a Text.StringBuilder value provided by the parameter "e"...</returns>
        Private Function MirovanOutput(e As Saxon.Api.XdmValue) As Text.StringBuilder

        End Function

        ''' <summary>
        ''' Gets the Python Error handler for this Data Source Provider.
        ''' </summary>
        ''' <param name="e">The Error text to inspect.</param>
        ''' <param name="p">The Pyhton Parameter Object to Display the Error from.</param>
        ''' <returns>Returns a System.String object value provided by the parameters "e" and "p"...</returns>
        Private Function PythonError(e As String, p As String) As String

        End Function
        ''' <summary>
        ''' Searches for the Table Name. Applies the Output Event to the XQueryItem.
        ''' </summary>
        ''' <param name="e">The DataSource object to create Reports from.</param>
        ''' <param name="p">The DataSource Name Parameter.</param>
        ''' <param name="s">The Initial Output StringBuilder Object value.</param>
        ''' <returns>Returns a System.String value of the DataSource table name.</returns>
        Private Function MirovanOutput(e As DataTable, p As String, s As String) As String

        End Function
#End Region

#Region "ToString"

        ''' <summary>
        ''' Serialize the DataSourceMapping to a CSV File. Writes the Values per row nodes.
        ''' </summary>
        Private Sub CSVFileNote()

        End Sub

        ''' <summary>
        ''' Writes this current Document to a Comma Seperated File(CSV). 
        ''' </summary>
        ''' <returns>Returns the CSV String of the Document Data Mapping Columns and Values.</returns>
        Public Function ToCSV() As String

        End Function


        ''' <summary>
        ''' Writes this current Documents Output to a XML Document String. 
        ''' </summary>
        ''' <returns>Returns an XML document.</returns>
        Public Function ToXML() As String

        End Function

#End Region

#Region "Python Functions"
        ''' <summary>
        ''' Because this is Shared, it cannot read instance state such as mApplyDataManipulator.
        ''' Everything it needs comes in through the chart, the manipulator and the optional text,
        ''' which defaults to an empty string.
        ''' </summary>
        Public Shared Sub ApplyDataManipulator(e As Chart, p As DataManipulator, Optional s As String = "")

        End Sub
#End Region

#Region "XQuery Imports and Exports"
        ''' <summary>
        ''' Loads an XML Document into the XDMDoc in Data Mapping Source. The XML document is from the Parameter String Object. 
        ''' </summary>
        ''' <param name="e">The String Object to Load the XML Document.</param>
        ''' <returns>Returns the Saxon.Api.XdmNode Object containing the XML Document.</returns>
        Public Function LoadXDM(e As String) As Saxon.Api.XdmNode


        End Function
        ''' <summary>
        ''' Loads an XML Document into the XDMDoc in Data Mapping Source. The XML document is from the Parameter Object. 
        ''' </summary>
        ''' <param name="e">The Object to convert to String and Load as an XML Document.</param>
        ''' <returns>Returns the Saxon.Api.XdmNode Object containing the XML Document.</returns>
        Public Function LoadXDM(e As Object) As Saxon.Api.XdmNode

        End Function

        ''' <summary>
        ''' Evaluates the XQuery from the String XQuery expression. The return value is the last node value of the XQueryItem Object.
        ''' </summary>
        ''' <param name="p">XQuery Expression to Evaluate.</param>
        ''' <returns>Returns a System XQuery Value provided by the parameter "p"...</returns>
        Public Function EvaluateXQuery(e As String, p As Saxon.Api.XdmItem,
                                       Optional s As String = "",
                                       Optional x As String = "") As Saxon.Api.XdmValue

            Return Nothing
        End Function

#End Region

#Region "Data Manipulation"


#End Region

    End Class
    ''' <summary>
    ''' Data Mapping Properties Converter
    ''' </summary>
    Public Class DataMappingPropertiesConverter
        Inherits ExpandableObjectConverter

        ''' <summary>
        ''' As an ExpandableObjectConverter, this lets the property grid expand a DataSourceMapping
        ''' into its own properties. Both the source type check and the conversion itself are left
        ''' to the inherited CanConvertFrom and ConvertFrom.
        ''' </summary>
        Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
            Return MyBase.CanConvertFrom(context, sourceType)
        End Function

        ''' <summary>
        ''' Reports True for every destination type. The actual work is done by the base ConvertTo
        ''' below, so a type the base cannot handle still fails at conversion time, not here.
        ''' </summary>
        Public Overrides Function CanConvertTo(context As ITypeDescriptorContext, destinationType As Type) As Boolean
            Return True
        End Function

        Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destinationType As Type) As Object
            ' Delegating to the base means the property grid shows the text the base TypeConverter
            ' produces for this object.
            Return MyBase.ConvertTo(context, culture, value, destinationType)
        End Function

    End Class
    ''' <summary>
    ''' Data Mapping Property Editor
    ''' </summary>
    Public Class DataMappingEditor
        Inherits UITypeEditor

        Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As UITypeEditorEditStyle
            ' The base UITypeEditor returns UITypeEditorEditStyle.None, so the property grid shows
            ' no drop-down or dialog button for this property.
            Return MyBase.GetEditStyle(context)
        End Function

        Public Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
            ' The base implementation returns the passed value unchanged, so editing through this
            ' editor leaves the mapping as it was.
            Return MyBase.EditValue(context, provider, value)
        End Function

    End Class
End Namespace
