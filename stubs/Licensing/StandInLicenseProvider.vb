' Stand-in for the product's licensing system, which can't be had. Every provider class that a
' LicenseProvider attribute names derives from this one. It refuses every licence: GetLicense
' returns Nothing, so LicenseManager.Validate throws a LicenseException. Only a test's own call
' (Granted is Friend, seen by the test project alone) makes it grant.
Imports System.ComponentModel

Namespace Global.LicensingStandIn

    Public Class StandInLicenseProvider
        Inherits LicenseProvider

        Friend Shared Property Granted As Boolean = False

        Public Overrides Function GetLicense(context As LicenseContext, type As Type, instance As Object, allowExceptions As Boolean) As License
            If Not Granted Then Return Nothing
            Return New StandInLicense(type)
        End Function

        Private Class StandInLicense
            Inherits License

            Private ReadOnly _key As String

            Public Sub New(type As Type)
                _key = type.FullName
            End Sub

            Public Overrides ReadOnly Property LicenseKey As String
                Get
                    Return _key
                End Get
            End Property

            Public Overrides Sub Dispose()
            End Sub
        End Class
    End Class

    ''' <summary>
    ''' The type that the hidden handles stand for while the stand-in is in place: validating it
    ''' asks StandInLicenseProvider, so it refuses while that refuses.
    ''' </summary>
    <LicenseProvider(GetType(StandInLicenseProvider))>
    Public NotInheritable Class LicensedType
    End Class

End Namespace

Namespace Global.Helpers

    ''' <summary>
    ''' Stand-in for the licensing system's handle resolver. It decodes nothing: every handle is
    ''' answered with the stand-in's licensed type, whose validation refuses while the stand-in does.
    ''' </summary>
    Public NotInheritable Class TypeHandleResolver
        Public Shared Function ResolveTypeHandle(handle As Integer) As RuntimeTypeHandle
            Return GetType(Global.LicensingStandIn.LicensedType).TypeHandle
        End Function
    End Class

End Namespace

Namespace Global.Bootstrap

    ''' <summary>
    ''' Stand-in for the licensing system's start-up hook. The stand-in keeps no state to load, so
    ''' there is nothing to start; the refusal lives in StandInLicenseProvider.
    ''' </summary>
    Public NotInheritable Class LicenseBootstrap
        Public Shared Sub Initialize()
        End Sub
    End Class

End Namespace
