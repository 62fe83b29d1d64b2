' Defines a serializable shared query, derived from ReportSharedItem, with a folder GUID, a
' namespace picked from ReportDataNamespacesList, a ReportQueryFile content file, and lists of
' expressions and fields. Only Expressions and Fields keep values, in m_expressions and m_fields.
' The other getters return Nothing and their setters discard input. GetQuery returns Nothing. The
' SetReport, SetParent and both SetItem overrides do nothing, so attaching the query to a report
' or parent leaves it unchanged.
#Region " Imports "

Imports System
Imports System.IO
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.ComponentModel.Design
Imports MIROVAN.Common
Imports System.Collections.Generic

#End Region

Namespace DataReportEngine

#Region " Report Query Shared Item "

    <Serializable()> _
    Public Class ReportSharedQuery

        Inherits ReportSharedItem

#Region " Constructors "

#End Region

#Region " Events "

#End Region

#Region " Enumerations "

        ''' <summary>
        ''' In declared order XQuery is 0, Python 1 and None 2, so an unassigned QueryTypes value is
        ''' XQuery, not None.
        ''' </summary>
        Enum QueryTypes

            XQuery
            Python
            None
        End Enum

#End Region

#Region " Class Members "

        ''' <summary>
        ''' Declared but never read or assigned; FolderGUID does not use it.
        ''' </summary>
        Private m_folder As String
        ''' <summary>
        ''' These hold Nothing until a caller assigns a list, because the class never creates one.
        ''' </summary>
        Private m_expressions As ReportExpressionBaseItems
        Private m_fields As ReportBaseFields

#End Region

#Region " Class Properties "

#Region " Report Query Properties "

        <Browsable(False)> _
        Public Property FolderGUID() As String

            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' Shadows the base Namespace; ReportDataNamespacesList supplies the grid's choices, but
        ''' the setter discards the selection.
        ''' </summary>
        <TypeConverter(GetType(ReportDataNamespacesList))> _
        <Category("Report Data")> _
        <Description("The Report Query Namespace.")> _
        <DisplayName("Namespace")> _
        Public Shadows Property [Namespace]() As String

            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' ItemName and Title label the grid's collection editor; the accessors pass m_expressions
        ''' through with no null check, so assigning Nothing clears it.
        ''' </summary>
        <DisplayName("Expressions")> _
        <Category("Report Data")> _
        <ItemName("ReportExpression")> _
        <Title("Report Expressions")> _
        <Description("The list of Report Expressions for the Report Query.")> _
        Public Property Expressions() As ReportExpressionBaseItems

            Get
                Return m_expressions
            End Get
            Set(ByVal value As ReportExpressionBaseItems)

                m_expressions = value
            End Set
        End Property

        ''' <summary>
        ''' Works like Expressions but over m_fields, and assigning Nothing leaves no field list.
        ''' </summary>
        <Category("Report Data")> _
        <DisplayName("Fields")> _
        <Description("The list of Report Fields for the Report Query.")> _
        <ItemName("ReportField")> _
        <Title("Report Fields")> _
        Public Property Fields() As ReportBaseFields

            Get
                Return m_fields
            End Get
            Set(ByVal value As ReportBaseFields)

                m_fields = value
            End Set
        End Property

#End Region

#Region " Report Query Content Properties "

        ''' <summary>
        ''' Shadows, not Overrides: code typed as ReportSharedItem reaches the base ContentFile,
        ''' while code typed as ReportSharedQuery reaches this ReportQueryFile version.
        ''' </summary>
        <DisplayName("File")> _
        <Category("Report Content")> _
        <Description("The Location of the File for the Report Content as specified by a URI.")> _
        Public Shadows Property ContentFile() As ReportQueryFile

            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportQueryFile)

            End Set
        End Property

#End Region

#End Region

#Region " Class Methods "

#Region " Report Query Methods "

        ''' <summary>
        ''' Returns Nothing whatever the content, file, expressions or fields hold.
        ''' </summary>
        Public Function GetQuery() As String

            Return Nothing
        End Function

#End Region

#Region " Class Overrides "

        ''' <summary>
        ''' This override and the three after it are empty and never call MyBase, so the base
        ''' class's handling of report, parent and item setup does not run.
        ''' </summary>
        Public Overrides Sub SetReport(ByVal value As Report)

        End Sub

        Public Overrides Sub SetParent(ByVal value As ReportBase)

        End Sub

        Public Overrides Sub SetItem(ByVal report As Report, ByVal parent As ReportBase)

        End Sub

        Public Overrides Sub SetItem(ByVal report As Report, ByVal parent As ReportBase, _
                                     ByVal index As Object)

        End Sub

#End Region

#End Region

#Region " Query Types "


#End Region

    End Class

#End Region

End Namespace
