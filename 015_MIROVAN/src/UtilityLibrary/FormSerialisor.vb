Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Namespace UtilityLibrary

    ''' <summary>
    ''' Serialise and DeSerialise control parameters to Disk Storage
    ''' </summary>
    ''' <remarks></remarks>
    ''' 
    Public NotInheritable Class FormSerialisor

        ''' <summary>
        ''' The constructor is private because the class only has shared members.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Returns an XML string from the specified form
        ''' </summary>
        ''' <param name="Ctrl">Form to serialise</param>
        ''' <remarks>The XML can subsequently be reloaded using DeserialiseXML</remarks>
        Public Shared Function Serialise(ByVal Ctrl As Control) As String
            ' function that takes any object and serializes it to XML
            Dim writer As New Serialization.XmlSerializer(Ctrl.GetType)
            Dim XmlOfThisObject As String
            ' Create a string writer for the serialized object
            Dim sw As New IO.StringWriter

            'Serialise Control to the string
            writer.Serialize(sw, Ctrl)
            ' The XML text is taken from the writer before it is closed.
            XmlOfThisObject = sw.ToString
            sw.Close()

            Return XmlOfThisObject

        End Function
        ''' <summary>
        ''' Saves the specified Form to an XML file
        ''' Saves to the specified path and filename
        ''' </summary>
        ''' <param name="Ctrl">Form to save to disk</param>
        ''' <remarks>Saves the specified Form to an XML file, which can subsequently be reloaded using DeserialiseFile</remarks>
        Public Shared Sub Serialise(ByVal Ctrl As Control, ByVal file As String)
            ' function that takes any object and serializes it to XML
            Dim writer As New Serialization.XmlSerializer(Ctrl.GetType)

            ' Create a new file stream for writing the serialized object to a file
            Dim sw As New IO.StreamWriter(file, False)

            Try
                'Serialise Control to the File
                writer.Serialize(sw, Ctrl)
            Finally
                ' Closing flushes the writer to disk. The writer was opened with append set to False,
                ' so an existing file is overwritten.
                sw.Close()
            End Try

        End Sub

        ''' <summary>
        ''' loads form values from an XML file saved by Serialise
        ''' </summary>
        ''' <param name="Ctrl">Control to load</param>
        ''' <param name="file">File to load XML from</param>
        ''' <remarks>working only for the main form, others not opening </remarks>
        Public Shared Sub DeserialiseFile(ByRef Ctrl As Control, ByVal file As String)

            ' function that takes any object and serializes it to XML
            Dim writer As New Serialization.XmlSerializer(Ctrl.GetType)

            Dim ObjectFromXML = Nothing

            'Open a FileStream to read from th saved file
            Dim fs As New FileStream(file, FileMode.Open, FileAccess.Read)

            ' The serializer is built from the runtime type of Ctrl. The file must therefore have
            ' been written by Serialise for that same type.
            Dim reader As New System.Xml.Serialization.XmlSerializer(Ctrl.GetType)

            Try
                ' Deserialise from the FileStream
                ObjectFromXML = CType(reader.Deserialize(fs), Control)
            Finally
                'close the file 
                fs.Close()
            End Try

            'set the form to load as the deserialised form
            Ctrl = ObjectFromXML

        End Sub
        ''' <summary>
        ''' loads form values from an XML string created by Serialise
        ''' </summary>
        ''' <param name="Ctrl">Control to load</param>
        ''' <param name="xml">XML string</param>
        ''' <remarks>working only for the main form, others not opening </remarks>
        Public Shared Sub DeserialiseXML(ByRef Ctrl As Control, ByVal xml As String)

            ' Ctrl must not be Nothing, because its runtime type selects the serializer.
            Dim sr As New StringReader(xml)

            ' function that takes any object and serializes it to XML
            Dim writer As New Serialization.XmlSerializer(Ctrl.GetType)

            Dim ObjectFromXML = Nothing

            ' The XML must have come from Serialise on a control of the same type as Ctrl.
            Dim reader As New System.Xml.Serialization.XmlSerializer(Ctrl.GetType)

            ' Deserialise from the string
            ObjectFromXML = CType(reader.Deserialize(sr), Control)

            'set the form to load as the deserialised form
            Ctrl = ObjectFromXML

        End Sub

    End Class
End Namespace
