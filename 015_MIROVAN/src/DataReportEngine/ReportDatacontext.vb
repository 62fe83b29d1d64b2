' Defines the pieces that tie report fields to query data and drive how data contexts show up in a
' property grid. ReportDataColumnField names one column, its query context and container, and how
' its value feeds or reads a running total or a report global; ToOutput renders it as a bracketed
' key. ReportDataConstantsList gives the designer a fixed drop-down of control expressions, built
' once and cached. ReportDataContext holds an error option and message, and resolves the message
' in two ordered passes. A type converter and two modal editors plug these types into the
' designer, and the editors hand back the value they receive.
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Xml.Serialization
Imports System.Web.UI

Namespace DataReportEngine
#Region "DataColumnFields"
''' <summary>
''' One data column of a report; the FieldType setting decides whether its value is output as is and
''' added to a running total or global, or whether the accumulated total or global is output
''' instead.
''' </summary>
<Serializable()>
    Public Class ReportDataColumnField
        Inherits ReportFieldBase
#Region "Declarations"
        ''' <summary>
        ''' Which report data table context the column is queried in.
        ''' </summary>
        Private pvtContext As ReportDataTabling.ReportDataTableContexts
        ''' <summary>
        ''' Name of the query container, picked in the designer through ReportFieldContextEditor.
        ''' </summary>
        Private pvtQueryContainer As String
        Private pvtFieldType As ReportFieldShared.FieldTypes
        ''' <summary>
        ''' Global fed by or read from this field, depending on FieldType.
        ''' </summary>
        Private pvtFieldGlobal As ReportFieldingGlobal
        ''' <summary>
        ''' Running total is kept by name as a plain string, unlike FieldGlobal, which holds an
        ''' object.
        ''' </summary>
        Private pvtRunningTotal As String
#End Region
        Sub New()
            MyBase.New()
        End Sub
        Sub New(ByVal key As String)
            MyBase.New(key)
            ' The base constructor receives the key too, but this class's own Key property is set
            ' here so that it always holds the given key, whatever the base does with it.
            Me.Key = key
        End Sub
        ''' <summary>
        ''' The key of the field: the name it was made with, output as [Key].
        ''' </summary>
        <Category("Report Field"), _
           Description("The Key of the Report Data Column Field."), _
           DisplayName("Key")> _
        Public Property Key() As String
#Region "Context"
        <Category("Report Field"), _
           Description("The Context of the Report Data Table Column Field for a Query."), _
           DisplayName("Query Context")> _
        Public Property QueryContext() As ReportDataTabling.ReportDataTableContexts
            Get
                Return Me.pvtContext
            End Get
            Set(ByVal value As ReportDataTabling.ReportDataTableContexts)
                Me.pvtContext = value
            End Set
        End Property
        <Category("Report Field"), _
        Description("The Name of the Query Container Context of the Report Field."), _
        DisplayName("Query Container"), _
        Editor(GetType(ReportFieldContextEditor), GetType(UITypeEditor))> _
        Public Property QueryContainer() As String
            Get
                Return Me.pvtQueryContainer
            End Get
            Set(ByVal value As String)
                Me.pvtQueryContainer = value
            End Set
        End Property
#End Region
#Region "FieldType"
        <Category("Report Data"), _
            Description("The Report Field Type. If the Field Type is Data then the Field Value will be Output and added to a Running Total if specified. If the Field Type is Running Total the Value of the Running Total will be Output."), _
            DisplayName("Field Type")> _
         Public Property FieldType() As ReportFieldShared.FieldTypes
            Get
                Return Me.pvtFieldType
            End Get
            Set(ByVal value As ReportFieldShared.FieldTypes)
                Me.pvtFieldType = value
            End Set
        End Property
#End Region
#Region "FieldGlobal"
        <Category("Report Data"), _
            Description("The Name of the Report Field Global. If the Field Type is Data then the Field Value will be added to the Report Global. If the Field Type is Field Global the Value of the Report Global will be Output."), _
            DisplayName("Field Global"), _
            Editor(GetType(ReportGlobalSelector), GetType(UITypeEditor))> _
        Public Property FieldGlobal() As ReportFieldingGlobal
            Get
                Return Me.pvtFieldGlobal
            End Get
            Set(ByVal value As ReportFieldingGlobal)
                Me.pvtFieldGlobal = value
            End Set
        End Property
#End Region
#Region "RunningTotal"
        <Category("Report Data"), _
            Description("The Name of the Report Field Running Total. If the Field Type is Data then the Field Value will be added to the Running Total. If the Field Type is Running Total the Value of the Running Total will be Output."), _
            DisplayName("Running Total"), _
            Editor(GetType(ReportRunningTotalSelector), GetType(UITypeEditor))> _
        Public Property RunningTotal() As String
            Get
                Return Me.pvtRunningTotal
            End Get
            Set(ByVal value As String)
                Me.pvtRunningTotal = value
            End Set
        End Property
#End Region
        ''' <summary>
        ''' Wraps the key in square brackets, so a key of Amount yields [Amount]; a key that is
        ''' Nothing formats as empty and yields [].
        ''' </summary>
        Public Function ToOutput() As String
            Return String.Format("[{0}]", Me.Key)
        End Function
    End Class
#End Region
#Region "DataColumns"
    ''' <summary>
    ''' XML type and root names are fixed so that serialized collections keep the same element name
    ''' if the class is renamed.
    ''' </summary>
    <XmlType(TypeName:="ReportDataColumnFields"), XmlRoot("ReportDataColumnFields")> _
    <Serializable()>
    Public Class ReportDataColumnFields
        Inherits EngineCollectionBase(Of ReportDataColumnField)
    End Class
    <XmlType(TypeName:="ReportDataColumns"), XmlRoot("ReportDataColumns")> _
    <Serializable()>
    Public Class ReportDataColumns
        Inherits EngineCollectionBase(Of ReportDataColumn)
    End Class
#End Region
#Region "DataConstants"
    ''' <summary>
    ''' Property-grid converter that limits a string property to a fixed list of control
    ''' expressions.
    ''' </summary>
    Public Class ReportDataConstantsList
        Inherits StringConverter
#Region "Declarations"
        ''' <summary>
        ''' Shared by every instance and filled only on first access, so all converters return the
        ''' same array object.
        ''' </summary>
        Private Shared pvtConstants As String()
#End Region
#Region "Static Routines"
        <XmlIgnore()>
        Public Shared ReadOnly Property Constants() As String()
            Get
                ' Lazy build: the array is created only the first time Constants is read and
                ' reused afterwards.
                If ReportDataConstantsList.pvtConstants Is Nothing Then
                    ' The five expressions are joined with a pipe and split on the same character,
                    ' giving a five-element array whose first entry is CheckBox1.Checked and last
                    ' DateTimePicker1.Value; an expression containing a pipe would be split into
                    ' two entries.
                    ReportDataConstantsList.pvtConstants = String.Format("{0}|{1}|{2}|{3}|{4}", _
                                 "CheckBox1.Checked", _
                                 "RadioButton1.Checked", _
                                 "TextBox1.Text", _
                                 "DropDownList1.SelectedItem.Value", _
                                 "DateTimePicker1.Value").Split(ChrW(124)) 'chr(124) = | 
                End If
                Return ReportDataConstantsList.pvtConstants
            End Get
        End Property
#End Region
#Region "IStandardConstantsList"
        ''' <summary>
        ''' Supplies the cached constants as the drop-down entries the property grid shows.
        ''' </summary>
        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            Return New StandardValuesCollection(ReportDataConstantsList.Constants)
        End Function
        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
        ''' <summary>
        ''' Returning True makes the list exclusive, so the grid offers a drop-down only and does
        ''' not accept free typed text.
        ''' </summary>
        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
#End Region
    End Class
#End Region
#Region "DataContext"
    ''' <summary>
    ''' A data context opens ReportDataContextEditor when edited and is expanded in the grid through
    ''' ReportDataContextPropertiesConverter.
    ''' </summary>
    <Editor(GetType(ReportDataContextEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(ReportDataContextPropertiesConverter)), XmlType(TypeName:="ReportDataContext")> _
    <XmlRoot("ReportDataContext"),
Serializable()>
    Public Class ReportDataContext
        Inherits ReportDataContextBase
#Region "Declarations"
        ''' <summary>
        ''' Raw error message as entered; it may still contain encoded inline XSLT and global tokens
        ''' until GetErrorMessage resolves them.
        ''' </summary>
        Private pvtErrorMessage As String
#End Region
        Sub New()

        End Sub
#Region "ErrorOption"
        <DisplayName("Error Option"), _
          Description("The Error Option for the Report Data Context. Report Content can be hidden if the Data Context has Errors."), _
          Category("Report Error")> _
        Public Property ErrorOption() As ReportItemBase.ErrorOptions
            Get
                ' Reads and writes pvtErrorOption directly, with no check on the value.
                Return pvtErrorOption
            End Get
            Set(ByVal value As ReportItemBase.ErrorOptions)
                pvtErrorOption = value
            End Set
        End Property
#End Region
#Region "ErrorMessage"
        <DisplayName("Error Message"), _
            Description("The Report Error Message for the Data Context Error Output Option."), _
            Category("Report Error"), _
            Editor(GetType(ContentEditor), GetType(UITypeEditor))> _
        Public Property ErrorMessage() As String
            Get
                ' Returns the stored text unresolved; use GetErrorMessage for the text meant for
                ' output.
                Return Me.pvtErrorMessage
            End Get
            Set(ByVal value As String)
                Me.pvtErrorMessage = value
            End Set
        End Property
#End Region
        ''' <summary>
        ''' Produces the message for output by resolving the stored text in two steps, without
        ''' changing the stored value.
        ''' </summary>
        Public Function GetErrorMessage() As String
            Dim errorMsg As String = Me.pvtErrorMessage
            'decodes trapped inline xslt control
            errorMsg = errorMsg.DecodeInlineXSLT()
            ' Globals are parsed after the XSLT decoding, so any global tokens that only appear
            ' once decoded are still replaced.
            errorMsg = ReportOutputGlobal.ParseGlobals(errorMsg)
            Return errorMsg
        End Function
    End Class
#End Region
#Region "DataContextPropertiesConverter"
    ''' <summary>
    ''' Converter for ReportDataContext that reports every conversion as possible and leaves the
    ''' real work to ReportBasePropertiesConverter.
    ''' </summary>
    Public Class ReportDataContextPropertiesConverter
        Inherits ReportBasePropertiesConverter

        ''' <summary>
        ''' Accepts any source type, so whether a given conversion succeeds depends entirely on the
        ''' base ConvertFrom.
        ''' </summary>
        Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Likewise accepts any destination type and relies on the base ConvertTo.
        ''' </summary>
        Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, destinationType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function ConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object) As Object
            Return MyBase.ConvertFrom(context, culture, value)
        End Function

        Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object
            Return MyBase.ConvertTo(context, culture, value, destinationType)
        End Function
    End Class
#End Region
#Region "DataContextEditors"
    ''' <summary>
    ''' Modal editor for a query context; it asks for the Windows Forms editor service but opens no
    ''' dialog.
    ''' </summary>
    Public Class ReportQueryContextEditor
        Inherits UITypeEditor

        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return UITypeEditorEditStyle.Modal
        End Function
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
            ' The service is looked up only to be tested for Nothing; the value is returned
            ' unchanged whether or not it is found.
            Dim ed As IWindowsFormsEditorService = DirectCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
            If ed IsNot Nothing Then

            End If
            Return value
        End Function
    End Class
    ''' <summary>
    ''' Modal editor named on ReportDataContext; like ReportQueryContextEditor, it shows nothing and
    ''' returns the value it was given.
    ''' </summary>
    Public Class ReportDataContextEditor
        Inherits UITypeEditor

        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return UITypeEditorEditStyle.Modal
        End Function
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
            ' The edit style is Modal, so the grid shows an ellipsis button, but pressing it
            ' leaves the value as it was.
            Dim ed As IWindowsFormsEditorService = DirectCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
            If ed IsNot Nothing Then

            End If
            Return value
        End Function
    End Class
#End Region
End Namespace
