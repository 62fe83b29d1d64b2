Imports System.Data.Common

Namespace DataSourceDialogs

''' <summary>
''' The ODBC connection string keys that the ODBC page edits.
''' </summary>
Friend NotInheritable Class ODBCConnectionPropertiesHelper
    Public Const UID As String = "UID"
    Public Const PWD As String = "PWD"

    Private Sub New()
    End Sub
End Class

Partial Friend Class DataSourceConnectionControl

    ''' <summary>
    ''' Keeps the text of a box and one key of the connection properties alike: the box starts with
    ''' the key's value and every edit writes it back. An emptied box removes the key unless
    ''' keepEmptyValue is set. Nothing is bound while no connection properties are held.
    ''' </summary>
    Private Sub ConnectTextComboToUI(ByVal properties As Object, ByVal box As Control, ByVal key As String, ByVal keepEmptyValue As Boolean)
        Dim builder As DbConnectionStringBuilder = TryCast(properties, DbConnectionStringBuilder)
        If builder Is Nothing Then Return

        Dim value As Object = Nothing
        If builder.TryGetValue(key, value) Then box.Text = Convert.ToString(value)

        AddHandler box.TextChanged,
            Sub(sender As Object, e As EventArgs)
                If box.Text = String.Empty AndAlso Not keepEmptyValue Then
                    builder.Remove(key)
                Else
                    builder(key) = box.Text
                End If
            End Sub
    End Sub

End Class

End Namespace
