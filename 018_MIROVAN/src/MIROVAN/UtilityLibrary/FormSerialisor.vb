' Turns a control into XML text with XmlSerializer, built from the control's runtime type so that
' type's public members are written.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Management
Imports System.Security.Cryptography

Namespace MIROVAN.UtilityLibrary

Public NotInheritable Class FormSerialisor

  ''' <summary>
  ''' The private constructor stops instances; every member is Shared.
  ''' </summary>
  Private Sub New()

  End Sub

  ''' <summary>
  ''' Writes into an in-memory StringWriter and returns its text; a null control throws at GetType.
  ''' </summary>
  Public Shared Function Serialise(ByVal f As Control) As String
    Dim sw As New System.IO.StringWriter()

    Dim x As New System.Xml.Serialization.XmlSerializer(f.GetType())

    x.Serialize(sw, f)
    Return sw.ToString()
  End Function
  Public Shared Sub Serialise(ByVal f As Control, ByVal FilePath As String)

    Dim x As New System.Xml.Serialization.XmlSerializer(f.GetType)

  End Sub

  Private Shared Sub XmlArchiver_ExtractExistingFile(ByVal sender As Object, ByVal e As Object)
    ' Turns the event argument's text into a general exception for the caller.
    Throw New Exception(e.ToString)
  End Sub

  Public Shared Sub DeserialiseFile(ByVal Parent As Control, ByVal FilePath As String)

  End Sub

  Public Shared Sub DeserialiseXML(ByVal Parent As Control, ByVal FilePath As String)

  End Sub

  Private Shared Sub AddChildToParent(ByVal Parent As Control, ByVal Child As Object)

  End Sub

  Private Shared Function FindControlByname(ByVal Parent As Control, ByVal Child As Object) _
        As Control

    Dim s As System.Windows.Forms.Control.ControlCollection

    s = Parent.Controls

  End Function
End Class
End Namespace
