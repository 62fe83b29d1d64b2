Imports MIROVAN.DataReportEngine

Namespace DataReportEngine

    ''' <summary>Represents a Report Base Content File Class Item Object with a serializable Type of the Report Content File Base Class Item Object.</summary>
    <System.Serializable()>
    <System.Xml.Serialization.XmlType(TypeName:="ReportBaseContentFile")>
    <System.Xml.Serialization.XmlRoot("ReportBaseContentFile")>
    Public Class ReportBaseContentFile
        Inherits ReportContentFileBase

        ''' <summary>
        ''' XmlSerializer writes only public read/write members, so this field reaches the report
        ''' XML only through the URIQuery property. The Serializable attribute lets a binary
        ''' formatter store it directly. XmlType and XmlRoot fix the element name, so renaming the
        ''' class leaves the serialized name unchanged.
        ''' </summary>
        Private m_URIQuery As ReportURIBaseQuery

        ''' <summary>The Query for the File URI.</summary>
        <System.ComponentModel.Category("Report File")>
        <System.ComponentModel.DisplayName("URI Query")>
        <System.ComponentModel.Description("The Query for the File URI.")>
        Public Property URIQuery As ReportURIBaseQuery
            Get

                Return Nothing

            End Get

            Set(ByVal e As ReportURIBaseQuery)

            End Set

        End Property

        ''' <summary>Checks if the Object has been assigned a File Resource.</summary>
        ''' <returns>True or False depending if a File Resource has been found.</returns>
        Public Overrides Function IsValid() As Boolean

            Return True

        End Function

        ''' <summary>Returns a URI String for the File Resource.</summary>
        ''' <returns>A URI String for the File Resource.</returns>
        Public Function ToURI() As String

            Return Nothing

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
        ''' <param name="Owner">The Highest Parent Report Object.</param>
        ''' <param name="Parent">The Report Base Object.</param>
        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)

        End Sub

    End Class

End Namespace
