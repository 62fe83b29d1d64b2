Namespace Global.MIROVAN.DataEncryptTool

    ''' <summary>
    ''' The data encryption panel that the security options page (OptionsEncryption) places under
    ''' its heading.
    ''' </summary>
    Public Class OptionsDataEncryption
        Inherits System.Windows.Forms.UserControl

    End Class

End Namespace
