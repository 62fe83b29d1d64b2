' Decides whether the host application is licensed, and caches a positive answer in a shared flag
' for the rest of the process. It passes if the entry assembly references the licensing assembly,
' or is one of four named applications, or if that assembly can be loaded. Otherwise it shows an
' error box and returns False.
Imports System.Reflection
Imports System.Runtime.CompilerServices

Friend Module License
    Public Property LicenseChecked As Boolean = False

    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    Public Function CheckLicense() As Boolean
        Dim result As Boolean = False
        ' Only success is cached, so after a failure every call repeats all the checks and can
        ' show the message again.
        If LicenseChecked Then Return True
        ' This can be Nothing when there is no managed entry point; then only the load attempt
        ' below can pass.
        Dim currentAssembly = Assembly.GetEntryAssembly
        Dim hasLicense As Boolean = False
        If currentAssembly IsNot Nothing Then
            Dim ar = currentAssembly.GetReferencedAssemblies
            If ar IsNot Nothing AndAlso ar.Length > 0 Then
                For Each a In ar
                    ' Both sides are lowered, so the name match ignores case.
                    If a.Name.ToLower() = "IntelliLock.Licensing".ToLower() Then
                        hasLicense = True
                        Exit For
                    End If
                Next
            End If

            If Not hasLicense Then
                If currentAssembly.GetName().Name = "MIROVAN.IndigoDQM" Then
                    hasLicense = True
                ElseIf currentAssembly.GetName().Name = "MIROVAN.IndigoDRD" Then
                    hasLicense = True
                ElseIf currentAssembly.GetName().Name = "MIROVAN.IndigoDRV" Then
                    hasLicense = True
                ElseIf currentAssembly.GetName().Name = "MIROVAN.IndigoCE" Then
                    hasLicense = True
                End If
            End If
        End If

        If Not hasLicense Then
            Try
                ' Any failure to load is caught and counts as unlicensed.
                Dim verification As Object = Assembly.Load("IntelliLock.Licensing")
                If verification IsNot Nothing Then
                    hasLicense = True
                End If
            Catch ex As Exception
                hasLicense = False
            End Try
        End If

        If Not hasLicense Then
            MsgBox(Assembly.GetExecutingAssembly().GetName().Name & " Invalid Software License!", MsgBoxStyle.Critical, My.Application.Info.AssemblyName)
        Else
            LicenseChecked = True
        End If

        Return hasLicense
    End Function

End Module
