Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The project's resources (My/Resources/Resources.resx): the browse button image of the data
    ''' URI dialogs and the texts of the licence request.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("MIROVAN.App.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property magnifier_16x16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("magnifier_16x16", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' The address licence requests are mailed to (empty: the mail program asks for one).
        ''' </summary>
        Friend ReadOnly Property LicenseServerEmail() As String
            Get
                Return ResourceManager.GetString("LicenseServerEmail", Culture)
            End Get
        End Property

        Friend ReadOnly Property ProductName() As String
            Get
                Return ResourceManager.GetString("ProductName", Culture)
            End Get
        End Property

    End Module

End Namespace
