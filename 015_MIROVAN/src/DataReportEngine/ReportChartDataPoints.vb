Imports System
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Globalization
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports MIROVAN.DataReportEngine

Namespace DataReportEngine
''' <summary>
''' The Class for the Report Chart Data Points.
''' </summary>
<Serializable()> _
<XmlType("ReportChartDataPoints")> _
<XmlRoot("ReportChartDataPoints")> _
<TypeConverter(GetType(ReportChartDataPointsPropertiesConverter))> _
<Editor(GetType(ReportChartDataPointsEditor), GetType(Drawing.Design.UITypeEditor))> _
Public Class ReportChartDataPoints
    Inherits ReportItemBase

    Private ReadOnly _itemID As String = Guid.NewGuid().ToString()

    ''' <summary>
    ''' The identifier this item was made with; SetItem names a copy by it.
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property ItemID As String
        Get
            Return _itemID
        End Get
    End Property

    <Category("Report Item"), DisplayName("Report Name"), Description("The Name of the Report the Data Points belong to.")> _
    Public Property ReportName As String

    <Category("Report Item"), DisplayName("Name"), Description("The Name of the Report Chart Data Points.")> _
    Public Property Name As String

    <Category("Report Item"), DisplayName("Description"), Description("The Description of the Report Chart Data Points.")> _
    Public Property Description As String

    <Category("Report Item"), DisplayName("Visible"), Description("Shows or Hides the Report Chart Data Points.")> _
    Public Property Visible As Boolean = True
    ''' <summary>
    ''' Defines the Data Point Types.
    ''' </summary>
    Public Enum DataPointTypes
        ''' <summary>
        ''' The Delimited Data Points.
        ''' </summary>
        Delimited
        ''' <summary>
        ''' The Serialized Data Points.
        ''' </summary>
        Serialized
    End Enum

    ''' <summary>
    ''' Gets or sets the Literal Query for the ReportChartDataPoints object.
    ''' </summary>
    <Category("Report Data")> _
    <Editor(GetType(ReportItemQueryEditor), GetType(Drawing.Design.UITypeEditor))> _
    <DisplayName("Query Literal")> _
    <Description("The Query Literal of the Report Chart Data Points as either XQuery or Python for a Charting Series of Points.")> _
    Public Property Query As String

    ''' <summary>
    ''' Gets or sets the Query Name for the ReportChartDataPoints object.
    ''' </summary>
    <Category("Report Data")> _
    <TypeConverter(GetType(ReportDataQueriesList))> _
    <DisplayName("Query Name")> _
    <Description("The Name of the Shared Query for the Report Chart Data Points.")> _
    Public Property QueryName As String

    ''' <summary>
    ''' Gets or sets the Data Values for the ReportChartDataPoints object.
    ''' </summary>
    <Category("Report Data")> _
    <Editor(GetType(ReportXMLEditor), GetType(Drawing.Design.UITypeEditor))> _
    <DisplayName("Literal Values")> _
    <Description("The Literal Values of the Report Chart Data Points as a Charting Series of Points.")> _
    Public Property Values As String

    ''' <summary>
    ''' Gets or sets the Data Value Type for the ReportChartDataPoints object.
    ''' </summary>
    <Category("Report Data")> _
    <DisplayName("Value Type")> _
    <Description("The Value Type for the Report Chart Data Points.")> _
    Public Property ValueType As ValueTypes

    ''' <summary>
    ''' Gets or sets the Data Content Type for the ReportChartDataPoints object.
    ''' </summary>
    <Category("Report Data")> _
    <DisplayName("Content Type")> _
    <Description("The Content Type for the Report Chart Data Points. Can be either a Literal or a File for the Content.")> _
    Public Property ContentType As ContentTypes

    ''' <summary>
    ''' Gets or sets the Data Content File for the ReportChartDataPoints object.
    ''' </summary>
    <Category("Report Data")> _
    <DisplayName("Content File")> _
    <Description("The Location and Source of the Report Chart Data Points File as specified by a URI.")> _
    Public Property ContentFile As ReportChartDataPointsFile

    ''' <summary>
    ''' Gets or sets the Points Types as a List for the ReportChartDataPoints object.
    ''' </summary>
    <Category("Report Data")> _
    <DisplayName("Points Type")> _
    <Description("The Points Type for the Report Chart Data Points as either a delimited X,Y or Serialized XML.")> _
    Public Property PointsType As DataPointTypes

    ''' <summary>
    ''' To Output return the point data as a string.
    ''' </summary>
    Public Function ToOutput() As String
        ' A new charting instance is made on each call. Values is passed whatever ContentType is,
        ' so File and Shared content still format the literal Values, which may be Nothing.
        Return (New charting()).ToPointString(Me.Values)
    End Function

    ''' <summary>
    ''' Determines whether the ReportChartDataPoint has any Data.
    ''' </summary>
    Public Function HasData() As Boolean
        ' The result depends on ContentType, not on the data itself. Literal counts as having data
        ' even when Values is Nothing, File needs a ContentFile, and Shared always gives False
        ' here, so use HasSharedData for that case.
        Dim hResult As Boolean = False
        If Me.ContentType = ContentTypes.Literal Then
            hResult = True
        End If
        If Me.ContentType = ContentTypes.File Then
            If Me.ContentFile IsNot Nothing Then
                hResult = True
            End If
        End If
        Return hResult
    End Function

    ''' <summary>
    ''' Determines whether the ReportChartDatapoint has Literal Data Points Values.
    ''' </summary>
    Public Function HasLiteralData() As Boolean
        ' Only a Nothing Values fails; an empty string counts as literal data.
        Dim hResult As Boolean = False
        If Me.ContentType = ContentTypes.Literal Then
            If Me.Values IsNot Nothing Then
                hResult = True
            End If
        End If
        Return hResult
    End Function

    ''' <summary>
    ''' Determines whether the ReportChartDatapoint has a Shared Named Data Context.
    ''' </summary>
    Public Function HasSharedData() As Boolean
        Dim hResult As Boolean = False
        If Me.ContentType = ContentTypes.Shared Then
            ' Either one is enough: a shared QueryName or a literal Query. Empty strings pass,
            ' since only Nothing is tested.
            If Me.QueryName IsNot Nothing OrElse Me.Query IsNot Nothing Then
                hResult = True
            End If
        End If
        Return hResult
    End Function

    ''' <summary>
    ''' Determines whether the ReportChartDatapoint has a File.
    ''' </summary>
    Public Function HasFileData() As Boolean
        Dim hResult As Boolean = False
        If Me.ContentType = ContentTypes.File Then
            ' Only the presence of the file object is checked. Its DataURI is not examined, so the
            ' file itself may still be missing or unreadable.
            If Me.ContentFile IsNot Nothing Then
                hResult = True
            End If
        End If
        Return hResult
    End Function

    ''' <summary>
    ''' Loads the Points into the Chart with the Specified Points.
    ''' </summary>
    ''' <param name="myChart">The Chart to load the Points.</param>
    ''' <param name="myPoints">The Points to be loaded.</param>
    Public Sub LoadPoints(ByVal myChart As Chart, ByVal myPoints As String)

    End Sub

    ''' <summary>
    ''' Loads the Points into the Chart with the Specified Points.
    ''' </summary>
    ''' <param name="myChart">The Chart to load the Points.</param>
    ''' <param name="myPoints">The Points to be loaded.</param>
    Public Sub LoadPoints(ByVal myChart As Chart, ByVal myPoints As XmlDocument)

    End Sub

    ''' <summary>
    ''' Loads the Points into the Chart with the Specified Points.
    ''' </summary>
    ''' <param name="mySeries">The Series to load the Points.</param>
    ''' <param name="myPoints">The Points to be loaded.</param>
    Public Sub LoadPoints(ByVal mySeries As Series, ByVal myPoints As String)
        
    End Sub

    ''' <summary>
    ''' Sets the Report for the ReportChartDataPoints object to the Specified Report.
    ''' </summary>
    ''' <param name="myReport">The Report to own this Report Item.</param>
    Public Overrides Sub SetReport(ByVal myReport As Report)
        ' Only delegates to ReportItemBase.SetReport.
        MyBase.SetReport(myReport)
        
    End Sub

    ''' <summary>
    ''' Sets the parent base for the ReportChartDataPoints object to the Specified Base.
    ''' </summary>
    ''' <param name="myBase">The Base to be set as the parent.</param>
    Public Overrides Sub SetParent(ByVal [myBase] As ReportBase)
        ' Only delegates to ReportItemBase.SetParent.
        MyBase.SetParent([myBase])
        
    End Sub

    ''' <summary>
    ''' Sets the ReportItemBase to a New ReportItem.
    ''' </summary>
    Public Overloads Sub SetItem()
        ' Fields are copied one by one, so a new property must be added here to be carried over to
        ' the copy.
        Dim myItem As ReportChartDataPoints = New ReportChartDataPoints()
        myItem.ReportName = Me.ReportName
        ' The copy is named by its own ItemID rather than by this item's Name.
        myItem.Name = myItem.ItemID
        myItem.Description = Me.Description
        myItem.QueryName = Me.QueryName
        myItem.Query = Me.Query
        myItem.Values = Me.Values
        myItem.ValueType = Me.ValueType
        myItem.ContentType = Me.ContentType
        ' ReportChartDataPointsFile is a class, so both items now share one file object, and
        ' changes made through one show in the other.
        myItem.ContentFile = Me.ContentFile
        myItem.Visible = Me.Visible
        myItem.SetParent(TryCast(Me.Parent, ReportBase))
    End Sub

    ''' <summary>
    ''' Sets the ReportItemBase to the Specified ReportItem in a ReportBase.
    ''' </summary>
    ''' <param name="myReport">The Report to Set as this Report Item.</param>
    ''' <param name="myBase">The Report Item as a ReportBase.</param>
    Public Overrides Sub SetItem(ByVal myReport As Report, ByVal [myBase] As ReportBase)

    End Sub

    ''' <summary>
    ''' Sets the ReportItemBase to the Specified ReportItem in a ReportBase.
    ''' </summary>
    ''' <param name="myReport">The Report to Set as this Report Item.</param>
    ''' <param name="myBase">The Report Item as a ReportBase.</param>
    ''' <param name="myData">The Report Item as a Data Object.</param>
    Public Overrides Sub SetItem(ByVal myReport As Report, ByVal [myBase] As ReportBase, ByVal myData As [Object])
        
    End Sub

End Class

    ''' <summary>
    ''' The Class for the Report Chart DataPoints Properties Converter.
    ''' </summary>
    Public Class ReportChartDataPointsPropertiesConverter
        Inherits ReportBasePropertiesConverter
        Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
            ' These are pass-through overrides, so conversion behaves exactly as in
            ' ReportBasePropertiesConverter.
            Return MyBase.CanConvertFrom(context, sourceType)
        End Function
        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
            Return MyBase.CanConvertTo(context, destinationType)
        End Function
        Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
            Return MyBase.ConvertFrom(context, culture, value)
        End Function
        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
            Return MyBase.ConvertTo(context, culture, value, destinationType)
        End Function
    End Class

    ''' <summary>
    ''' The Class for the Report Chart Datapoints Editor
    ''' </summary>
    Public Class ReportChartDataPointsEditor
        Inherits System.Drawing.Design.UITypeEditor
        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            ' The base UITypeEditor gives no edit style, so the grid shows no dialog or drop-down
            ' button for this editor.
            Return MyBase.GetEditStyle(context)
        End Function
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
            ' The base UITypeEditor returns the value unchanged.
            Return MyBase.EditValue(context, provider, value)
        End Function
    End Class

End Namespace
