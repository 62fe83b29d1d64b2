Imports System.Runtime.CompilerServices

Namespace MIROVAN.UtilityLibrary

    ''' <summary>
    ''' Looks up the text of the user interface by key.
    ''' </summary>
    Public Module StringLocalization

        ''' <summary>
        ''' The text stored under this key (a leading dot marks a key: ".InvalidArgument") in the
        ''' project's ResStrings resources; the key itself where none is stored.
        ''' </summary>
        <Extension()> _
        Public Function xloc(ByVal key As String) As String
            Dim name As String = key.TrimStart("."c)
            Dim text As String = Global.My.Resources.ResStrings.ResourceManager.GetString(name, Global.My.Resources.ResStrings.Culture)
            Return If(text, key)
        End Function

    End Module

End Namespace
