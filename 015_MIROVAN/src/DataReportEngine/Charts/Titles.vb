' Defines the chart-title types for the report designer. Titles is a collection of Title items,
' and Title re-declares several inherited chart-title properties so they can carry designer
' editors and converters. Text is edited with ReportItemTextEditor and BackImage with
' ChartImageSelector. DockedToChartArea offers a fixed drop-down supplied by AreasList, whose
' shared Values array feeds GetStandardValues.
Imports System.Web.UI.WebControls
Imports MIROVAN.DataReportEngine.Charts
Imports System.Windows.Forms.DataVisualization.Charting

Namespace DataReportEngine.Charts

<Serializable()> _
Public Class Titles
    Inherits System.Collections.ObjectModel.Collection(Of Title)

    ''' <summary>
    ''' This field is Shared, so every Titles collection in the process sees the same single chart
    ''' reference, and setting it for one report changes it for all of them.
    ''' </summary>
    Public Shared Chart As ReportChartingBase
End Class

<Serializable()> _
Public Class Title
    Inherits System.Windows.Forms.DataVisualization.Charting.Title
    Public Chart As ReportChartingBase

    <System.ComponentModel.Editor(GetType(ReportItemTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.All)> _
    Public Shadows Property Text() As String

    Public Shadows Property TextOrientation() As System.Windows.Forms.DataVisualization.Charting.TextOrientation
    Public Shadows Property Visible() As Boolean
    Public Shadows Property Position() As System.Windows.Forms.DataVisualization.Charting.ElementPosition

    Public Shadows Property TextStyle() As System.Windows.Forms.DataVisualization.Charting.TextStyle
    <System.ComponentModel.Editor(GetType(ChartImageSelector), GetType(System.Drawing.Design.UITypeEditor))> _
<System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.All)> _
    Public Shadows Property BackImage() As String

    <System.ComponentModel.TypeConverter(GetType(AreasList))> _
    Public Shadows Property DockedToChartArea() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
End Class


Public Class AreasList
    Inherits System.ComponentModel.StringConverter

    Private Shared AreaList As String() = {}
    <System.Xml.Serialization.XmlIgnore()> _
    Public Shared ReadOnly Property Values() As String()
        Get
            Return AreaList
        End Get
    End Property

    ''' <summary>
    ''' Wraps the shared Values array, so the drop-down lists exactly its entries; with the initial
    ''' empty array it lists none.
    ''' </summary>
    Public Overloads Overrides Function GetStandardValues(ByVal e As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(AreasList.Values)
    End Function


    Public Overloads Overrides Function GetStandardValuesSupported(ByVal e As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' True limits the property grid to the listed values, so a free-typed area name is not
    ''' accepted as a choice.
    ''' </summary>
    Public Overloads Overrides Function GetStandardValuesExclusive(ByVal e As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function
End Class
End Namespace
