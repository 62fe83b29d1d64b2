' Defines the expression item that ReportExpressionRule extends, carrying a Hidden flag, a Fields
' list and design-time Editor metadata, plus a collection typed on the derived rule class.
' ToOutput(xform) is Overridable, so a caller holding this type gets the rule or base-item version
' at run time. The parameterless ToOutput overload is not virtual, so a reference of this type
' runs this class's body.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DataReportEngine

    <Serializable()> _
    <XmlRoot("ReportExpressionItem")> _
    <XmlType(TypeName:="ReportExpressionItem")> _
    Public Class ReportExpressionItem
        Inherits ReportBaseExpression

        Private fHidden As Boolean

#Region " Properties "

        <Category("Report Item")> _
        <Description("Builds for Contextual Data but Hides the Report Item Output.")> _
        <DisplayName("Hidden")> _
        Public Property Hidden() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property

        ''' <summary>
        ''' Auto-property with its own backing field; ReportExpressionBaseItem declares a
        ''' same-signature Fields that hides this one for references typed as that class.
        ''' </summary>
        <Description("The list of Report Fields for the Report Expression.")> _
        <DisplayName("Fields")> _
        <Category("Report Expression")> _
        <Title("Report Fields")> _
        <ItemName("ReportField")> _
        Public Overloads Property Fields As ReportFieldings

        ''' <summary>
        ''' XmlIgnore keeps this self-typed property out of the XML output, and the Editor attribute
        ''' lets the grid open ReportBaseEditor for it.
        ''' </summary>
        <Category("Report Item")> _
        <Editor(GetType(ReportBaseEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        <Description("The Report Properties Page Editor for the Report Item.")> _
        <DisplayName("Editor")> _
        <XmlIgnore()> _
        Public Property Editor() As ReportExpressionItem
            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportExpressionItem)

            End Set
        End Property

#End Region

#Region " Methods "

        Public Overloads Function ToOutput() As String
            Return Nothing
        End Function

        Public Overridable Overloads Function ToOutput(ByVal xform As String) As String
            Return Nothing
        End Function

        Public Function ParseFields(ByVal input As String) As String
            Return Nothing
        End Function

        Public Overrides Sub SetReport(ByVal report As Report)

        End Sub

        Public Overrides Sub SetParent(ByVal report As ReportBase)

        End Sub

        Public Overrides Sub SetItem(ByVal report As Report, ByVal parent As ReportBase)

        End Sub

        Public Overrides Sub SetItem(ByVal report As Report, ByVal parent As ReportBase, ByVal dataItem As Object)

        End Sub

#End Region

    End Class

    ''' <summary>
    ''' The element type is ReportExpressionRule, so members are rules or subclasses of rule such as
    ''' ReportExpressionBaseItem.
    ''' </summary>
    <Serializable()> _
    Public Class ReportExpressionItems
        Inherits EngineCollectionBase(Of ReportExpressionRule)

#Region " Constructors "

        Public Sub New()
            MyBase.New()
        End Sub

#End Region

    End Class

End Namespace
