Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The connection dialogs' texts (My/Resources/ResStrings.resx), also looked up by key through
    ''' String.xloc.
    ''' </summary>
    Friend Class ResStrings

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Sub New()
        End Sub

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("MIROVAN.App.ResStrings", GetType(ResStrings).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo

        Friend Shared ReadOnly Property IDS_DefaultCsvDataSource() As String
            Get
                Return ResourceManager.GetString("IDS_DefaultCsvDataSource", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property IDS_DefaultDirDataSource() As String
            Get
                Return ResourceManager.GetString("IDS_DefaultDirDataSource", Culture)
            End Get
        End Property

        Friend Shared ReadOnly Property IDS_DefaultOleDBDataSource() As String
            Get
                Return ResourceManager.GetString("IDS_DefaultOleDBDataSource", Culture)
            End Get
        End Property

    End Class

End Namespace
