' Value checks and conversions that return fixed results whatever they are given: True from both
' checks, Nothing from ToText and 0 from ToInteger.
Namespace RSSFeedEngine.Helpers

    <System.ComponentModel.LicenseProvider(GetType(FeedLicenseProvider))> _
    Friend Module ValueHelpers

        Public Function IsValidValue(ByVal value As Object) As Boolean
            Return True
        End Function

        Public Function ToText(ByVal value As Object) As String
            Return Nothing
        End Function

        Public Function IsNumeric(ByVal value As Object) As Boolean
            Return True
        End Function

        Public Function ToInteger(ByVal value As Object) As Integer
            Return 0
        End Function

        ''' <summary>
        ''' Runs once before the first member is used; if the license check throws, the module fails
        ''' to load.
        ''' </summary>
        Sub New()
            System.ComponentModel.LicenseManager.Validate(GetType(ValueHelpers))
        End Sub

    End Module

End Namespace
