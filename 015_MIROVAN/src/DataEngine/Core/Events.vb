Namespace DataEngine.Core.Events

    ''' <summary>
    ''' Carries the request to cancel or resume reading XML data, and whether the reader is
    ''' configured for the read.
    ''' </summary>
    Public Class XmlReadConfigureEventArgs
        Inherits EventArgs

        Public Sub New(ByVal readCancelled As Boolean, ByVal configured As Boolean)
            Me.ReadCancelled = readCancelled
            Me.Configured = configured
        End Sub

        Public Property ReadCancelled As Boolean
        Public Property Configured As Boolean

    End Class

End Namespace
