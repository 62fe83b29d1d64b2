Imports System.Xml.Serialization

Namespace DataReportEngine

    ''' <summary>
    ''' Turns objects into data for the report's XML schemas (XMLSchemas.GetXSD).
    ''' </summary>
    Public NotInheritable Class XMLData

        Private Sub New()
        End Sub

        Public NotInheritable Class DataStructure

            Private Sub New()
            End Sub

            ''' <summary>
            ''' The object as a data set: a data set as it is, a data table in a new set, any other
            ''' object through its XML serialization read back with an inferred schema; Nothing for
            ''' Nothing.
            ''' </summary>
            Public Shared Function GetDS(ByVal o As Object) As DataSet
                If o Is Nothing Then Return Nothing
                If TypeOf o Is DataSet Then Return DirectCast(o, DataSet)
                Dim data As New DataSet()
                If TypeOf o Is DataTable Then
                    Dim table As DataTable = DirectCast(o, DataTable)
                    data.Tables.Add(If(table.DataSet Is Nothing, table, table.Copy()))
                    Return data
                End If
                Using writer As New IO.StringWriter()
                    Dim serializer As New XmlSerializer(o.GetType())
                    serializer.Serialize(writer, o)
                    Using reader As New IO.StringReader(writer.ToString())
                        data.ReadXml(reader, XmlReadMode.InferSchema)
                    End Using
                End Using
                Return data
            End Function

        End Class

    End Class

End Namespace
