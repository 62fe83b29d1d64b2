Imports MIROVAN.DataReportEngine

Namespace DataReportEngine

    ''' <summary>Represents a Report Base Content Context Class Item Object with a serializable Type of the Report Context Base Class Item Object.</summary>
    <System.Serializable()>
    <System.Xml.Serialization.XmlType(TypeName:="ReportBaseContext")>
    <System.Xml.Serialization.XmlRoot("ReportBaseContext")>
    Public Class ReportBaseContext
        Inherits ReportBase

        ''' <summary>
        ''' This class declares no public property for these three fields, only Get and Set methods.
        ''' XmlSerializer therefore does not write them from this class. Only the Serializable
        ''' (binary) path carries them.
        ''' </summary>
        Private m_ContextSource As ReportDataSourceContext.ContextSources

        ''' <summary>
        ''' This is Nothing until assigned. Code that reads the name must allow for Nothing as well
        ''' as an empty string.
        ''' </summary>
        Private m_ContextName As String

        ''' <summary>
        ''' This is Nothing until a data context is assigned. Check for Nothing before calling
        ''' through it.
        ''' </summary>
        Private m_DataContext As ReportDataContext

        ''' <summary>Initializes a new instance of the <c>ReportBaseContext</c> class.</summary>
        Public Sub New()

        End Sub

        ''' <summary>Initializes a new instance of the <c>ReportBaseContext</c> class.</summary>
        ''' <param name="e">The Highest Parent Report Object.</param>
        Public Sub New(ByVal e As Report)

        End Sub

        ''' <summary>Sets the Report Data Content Context Source.</summary>
        ''' <param name="e">The Report Data Context Source.</param>
        Public Sub SetContextSource(ByVal e As ReportDataSourceContext.ContextSources)

        End Sub

        ''' <summary>Gets the Report Data Content Context Source.</summary>
        ''' <returns>The Report Data Context Source.</returns>
        Public Function GetContextSource() As ReportDataSourceContext.ContextSources

            Return Nothing

        End Function

        ''' <summary>Sets the Report Data Content Context Name.</summary>
        ''' <param name="e">The Report Data Context Name.</param>
        Public Sub SetContextName(ByVal e As String)

        End Sub

        ''' <summary>Gets the Report Data Content Context Name.</summary>
        ''' <returns>The Report Data Context Name.</returns>
        Public Function GetContextName() As String

            Return Nothing

        End Function

        ''' <summary>Sets the Report Data Content Context.</summary>
        ''' <param name="e">The Report Data Context.</param>
        Public Overridable Sub SetDataContext(ByVal e As ReportDataContext)

        End Sub

        ''' <summary>Gets the Report Data Content Context.</summary>
        ''' <returns>The Report Data Context.</returns>
        Public Overridable Function GetDataContext() As ReportDataContext

            Return Nothing

        End Function

        ''' <summary>Get Content Context Xml.</summary>
        ''' <returns>The Content Context Xml.</returns>
        Public Function GetContextXML() As String

            Return Nothing

        End Function

        ''' <summary>Get the Report Content Context Item.</summary>
        ''' <returns>The Report Content Context Item.</returns>
        Public Overrides Function GetContextItem() As Object

            Return Nothing

        End Function

        ''' <summary>Clear the Report Data Content Context.</summary>
        Public Overridable Sub ClearContext()

        End Sub

        ''' <summary>Checks if the Report Content File has any Report Context.</summary>
        ''' <returns>True or False depending if the Report Content File has any Report Context.</returns>
        Public Function HasAnyContext() As Boolean

            Return True

        End Function

        ''' <summary>Checks if the Report Content File has any XQuery Report Context.</summary>
        ''' <returns>True or False depending if the Report Content File has any XQuery Report Context.</returns>
        Public Function HasAnyXQueryContext() As Boolean

            Return True

        End Function

        ''' <summary>Checks if the Report Content File has any Literal Report Context.</summary>
        ''' <returns>True or False depending if the Report Content File has any Literal Report Context.</returns>
        Public Function HasAnyLiteralContext() As Boolean

            Return True

        End Function

        ''' <summary>Checks if the Report Content File has any File Report Context.</summary>
        ''' <returns>True or False depending if the Report Content File has any File Report Context.</returns>
        Public Function HasAnyFileContext() As Boolean

            Return True

        End Function

        ''' <summary>Checks if the Report Content File has any Literal Report Context.</summary>
        ''' <returns>True or False depending if the Report Content File has any Literal Report Context.</returns>
        Public Function HasLiteralContext() As Boolean

            Return True

        End Function

        ''' <summary>Checks if the Report Content File has any File Report Context.</summary>
        ''' <returns>True or False depending if the Report Content File has any File Report Context.</returns>
        Public Function HasFileContext() As Boolean

            Return True

        End Function

        ''' <summary>Gets the Report XQuery Context List.</summary>
        ''' <returns>The Report XQuery Context List.</returns>
        Public Overridable Function GetXQueryContextList() As List(Of String)

            Return Nothing

        End Function

        ''' <summary>Gets the Parent Report XQuery Context List.</summary>
        ''' <returns>The Parent Report XQuery Context List.</returns>
        Public Overridable Function GetParentXQueryContextList() As List(Of String)

            Return Nothing

        End Function

        ''' <summary>Gets the Report XQuery Context Path.</summary>
        ''' <returns>The Report XQuery Context Path.</returns>
        Public Overridable Function GetXQueryContextPath() As String

            Return Nothing

        End Function

        ''' <summary>Converts the Report String Rule to a Boolean Value.</summary>
        ''' <param name="e">The Report String to Convert.</param>
        ''' <param name="p">The Report Content File String Property.</param>
        ''' <param name="s">The Report String Rule Language Type.</param>
        ''' <returns>The Report String Rule to a Boolean Value.</returns>
        Public Overridable Function RuleToBoolean(ByVal e As String,
                                                  ByVal p As String,
                                                  Optional ByVal s As ReportCondition.RuleTypes = ReportCondition.RuleTypes.XQuery) As Boolean

            ' The default XQuery for s is an Optional value, so it is compiled into each call site
            ' that omits s. Changing it has no effect on callers until they are rebuilt.
            Return True

        End Function

        ''' <summary>Assigns a Parent Highest Report Item to the Object.</summary>
        ''' <param name="Owner">The Parent Highest Report Item to Assign.</param>
        Public Overrides Sub SetReport(ByVal Owner As Report)

        End Sub

        ''' <summary> Assigns a Parent Report Item.</summary>
        ''' <param name="Parent">The Parent Report Item to Assign.</param>
        Public Overrides Sub SetParent(ByVal Parent As ReportBase)

        End Sub

        ''' <summary>Assigns the Item Object to the Report Base Item.</summary>
        Public Overloads Sub SetItem()

        End Sub

        ''' <summary>Assigns the Item Object to the Report Base Item.</summary>
        ''' <param name="Owner">The Highest Parent Report Object.</param>
        ''' <param name="Parent">The Report Base Object.</param>
        Public Overloads Overrides Sub SetItem(ByVal Owner As Report,
                                               ByVal Parent As ReportBase)

        End Sub

        ''' <summary>Assigns the Item Object to the Report Base Item.</summary>
        ''' <param name="Owner">The Highest Parent Report Object.</param>
        ''' <param name="contextItem">The Report Item Object.</param>
        Public Overloads Overrides Sub SetItem(ByVal Owner As Report,
                                               ByVal contextItem As Object)

        End Sub

        ''' <summary>Assigns the Item Object to the Report Base Item.</summary>
        ''' <param name="Owner">The Highest Parent Report Object.</param>
        ''' <param name="Parent">The Report Item Object.</param>
        ''' <param name="contextItem">The Report Context Item Object.</param>
        Public Overloads Overrides Sub SetItem(ByVal Owner As Report,
                                               ByVal Parent As ReportBase,
                                               ByVal contextItem As Object)

        End Sub

    End Class

End Namespace
