' Defines a serializable text element for report shapes, derived from Text, whose properties are
' grouped for the property grid under Report Text and Report Data. The getters return fixed
' results: Enabled is True, ContextIndex is 0, and Content, Query, QueryName, ValueType and Report
' give Nothing. Each setter discards its value. SetReport, SetContextItem and SetNamespace accept
' values without storing them, and the remaining methods return Nothing. As a result, no member of
' the class reads or writes the private fields.
#Region " Imports "

Imports System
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

#End Region

Namespace DataReportEngine

#Region " Report Shape Text "

    ''' <summary>
    ''' ReportShapeTextEditor edits the whole object, while Content and Query carry their own
    ''' editors, ReportItemTextEditor and ReportItemQueryEditor.
    ''' </summary>
    <Serializable()> _
    <Editor((GetType(ReportShapeTextEditor)), GetType(UITypeEditor))> _
    Public Class ReportShapeText

        Inherits Text

#Region " Constructors "

#End Region

#Region " Enumerations "

#End Region

#Region " Class Members "

        ''' <summary>
        ''' These backing fields are declared for the namespace, report, context item, content,
        ''' query, query name, value type and index, but nothing in the class assigns or reads them.
        ''' </summary>
        Private m_namespace As String
        Private m_report As Report
        Private m_context As Object
        Private m_content As String
        Private m_query As String
        Private m_qname As String
        Private m_vtype As ValueTypes
        Private m_index As Integer

#End Region

#Region " Class Properties "

#Region " Report Text Properties "

        ''' <summary>
        ''' Overrides the base Enabled so that reading always yields True and assigning False has no
        ''' effect.
        ''' </summary>
        <Category("Report Text")> _
        <NotifyParentProperty(True)> _
        <Description("The Shape Text Enabled.")> _
        Public Overrides Property Enabled() As Boolean

            Get
                Return True
            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property

        ''' <summary>
        ''' DefaultValue declares an empty string, while the getter returns Nothing.
        ''' </summary>
        <Description("The Shape Text Content.")> _
        <Category("Report Text")> _
        <Browsable(True)> _
        <Editor((GetType(ReportItemTextEditor)), GetType(UITypeEditor))> _
        <NotifyParentProperty(True)> _
        <DefaultValue("")> _
        Public Overloads Property Content() As String

            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

#End Region

#Region " Report Data Properties "

        <DisplayName("Query")> _
        <Description("The Query of the Report Text.")> _
        <Category("Report Data")> _
        <Editor(GetType(ReportItemQueryEditor), GetType(UITypeEditor))> _
        Public Property Query() As String

            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' ReportDataQueriesList supplies the grid's choices for the shared query name, but the
        ''' setter drops whichever one is picked.
        ''' </summary>
        <Category("Report Data")> _
        <DisplayName("Query Name")> _
        <TypeConverter(GetType(ReportDataQueriesList))> _
        <Description("The Name of the Shared Query for the Report Text.")> _
        Public Overloads Property QueryName() As String

            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' Returning Nothing gives the zero value of ValueTypes, whatever was assigned.
        ''' </summary>
        <Description("The Value Type for the Report Text.")> _
        <DisplayName("Value Type")> _
        <Category("Report Data")> _
        Public Overloads Property ValueType() As ValueTypes

            Get
                Return Nothing
            End Get
            Set(ByVal value As ValueTypes)

            End Set
        End Property

#End Region

#Region " Context Properties "

        ''' <summary>
        ''' XmlIgnore keeps the report reference out of XML serialization, and the getter reads
        ''' Nothing even after SetReport.
        ''' </summary>
        <XmlIgnore()> _
        <Browsable(False)> _
        Public ReadOnly Property Report() As Report

            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' It is Overridable, so a derived shape can supply its own index; here it reads 0 and
        ''' ignores assignment.
        ''' </summary>
        <Browsable(False)> _
        <XmlIgnore()> _
        Public Overridable Property ContextIndex() As Integer

            Get
                Return 0
            End Get
            Set(ByVal value As Integer)

            End Set
        End Property

#End Region

#End Region

#Region " Class Methods "

#Region " Class Overrides "

        ''' <summary>
        ''' The report is not kept, so Report still returns Nothing afterwards.
        ''' </summary>
        Public Overridable Sub SetReport(ByVal value As Report)

        End Sub

        Public Sub SetContextItem(ByVal value As Object)

        End Sub

        ''' <summary>
        ''' Returns Nothing after any SetContextItem call, so the context item does not round-trip.
        ''' </summary>
        Public Function GetContextItem() As Object

            Return Nothing
        End Function

        Public Overridable Sub SetNamespace(ByVal value As String)

        End Sub

        ''' <summary>
        ''' Returns Nothing regardless of any earlier SetNamespace value.
        ''' </summary>
        Public Overridable Function GetNamespace() As String

            Return Nothing
        End Function


        ''' <summary>
        ''' Returns Nothing rather than rendered text for the shape.
        ''' </summary>
        Public Function ToOutput() As String

            Return Nothing

        End Function

#End Region

        ''' <summary>
        ''' Returns Nothing whatever Query or QueryName hold, and no query is run.
        ''' </summary>
        Public Function EvaluateXQuery() As String

            Return Nothing
        End Function

        ''' <summary>
        ''' Returns Nothing; no Python expression is evaluated.
        ''' </summary>
        Public Function EvaluatePython() As String

            Return Nothing
        End Function

#End Region


    End Class

#End Region

End Namespace
