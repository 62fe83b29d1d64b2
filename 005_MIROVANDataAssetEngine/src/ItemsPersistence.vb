#Region " Imports "

Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

#End Region

''' <summary>
''' How the engine keeps the items of its records: as XML text in a record's field, as Base64
''' binary text, or as an XML file in the data folder of the record that owns them.
''' </summary>
Friend Module ItemsPersistence

    ''' <summary>
    ''' The XML text of a collection or record.
    ''' </summary>
    Friend Function ToXml(ByVal value As Object) As String
        Return EngineClassBase.Serialize(value)
    End Function

    ''' <summary>
    ''' The collection or record that the XML text holds, of the given type; Nothing for no text.
    ''' </summary>
    Friend Function FromXml(ByVal type As Type, ByVal xml As String) As Object
        If String.IsNullOrEmpty(xml) Then Return Nothing
        Return EngineClassBase.Deserialize(type, New StringReader(xml))
    End Function

    ''' <summary>
    ''' Replaces the collection's items with those the XML text holds; False for no text.
    ''' </summary>
    Friend Function LoadXml(Of T)(ByVal items As List(Of T), ByVal xml As String) As Boolean
        Dim loaded As IEnumerable(Of T) = DirectCast(FromXml(items.GetType(), xml), IEnumerable(Of T))
        If loaded Is Nothing Then Return False
        items.Clear()
        items.AddRange(loaded)
        Return True
    End Function

    ''' <summary>
    ''' The Base64 text of the binary serialized value.
    ''' </summary>
    Friend Function ToBinary(ByVal value As Object) As String
        Using stream As New MemoryStream()
            Dim formatter As New BinaryFormatter()
            formatter.Serialize(stream, value)
            Return Convert.ToBase64String(stream.ToArray())
        End Using
    End Function

    ''' <summary>
    ''' The value that Base64 binary text holds.
    ''' </summary>
    Friend Function FromBinary(ByVal text As String) As Object
        Using stream As New MemoryStream(Convert.FromBase64String(text))
            Dim formatter As New BinaryFormatter()
            Return formatter.Deserialize(stream)
        End Using
    End Function

    ''' <summary>
    ''' The XML file of the named items in the data folder of the record with the given GUID.
    ''' </summary>
    Friend Function DataFile(ByVal ownerGUID As String, ByVal name As String) As String
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "MIROVAN", "DataAssetEngine", "Data", ownerGUID)
        Directory.CreateDirectory(folder)
        Return Path.Combine(folder, name & ".xml")
    End Function

End Module
