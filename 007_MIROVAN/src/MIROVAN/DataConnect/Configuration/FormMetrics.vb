' Supplies the base form-settings class with a fixed company id and an assembly-dependent
' application id, after a license check on the type.
Namespace MIROVAN.DataConnect.Configuration

<System.ComponentModel.LicenseProvider(GetType(LicensingModel.DataStoreLicenseProvider))> _
Public Class FormMetrics
    Inherits MIROVAN.UtilityLibrary.FormSettings

    Public Sub New(ByVal form As Form)
        MyBase.New(form)
    End Sub

    ''' <summary>
    ''' Runs once, before the first instance is built; if license validation throws, the type cannot
    ''' be used at all.
    ''' </summary>
    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(FormMetrics))
    End Sub

    Protected Overrides Function CompanyId() As String
        Return "MIROVAN"
    End Function

    Protected Overrides Function AppId() As String
        Dim assm As System.Reflection.Assembly = _
            System.Reflection.Assembly.GetExecutingAssembly()

        Dim attr As System.ComponentModel.LicenseProviderAttribute = Attribute.GetCustomAttribute( _
                                                                     assm, GetType(System.ComponentModel.LicenseProviderAttribute), _
                                                                     True)

        ' Returns the fixed id only when the assembly has no provider attribute or its provider is
        ' Nothing; otherwise it returns Nothing.
        If attr Is Nothing OrElse attr.LicenseProvider Is Nothing Then
            Return "DataConnect4"
        End If

        Return Nothing
    End Function

End Class

End Namespace
