' Gives one lazily created, cached instance of T for each closed generic type, read through
' Instance. CreateInstance builds it by reflection, first trying a public parameterless
' constructor and then falling back to a non-public one.
Namespace DataReportEngine
    Public Class Singleton(Of T As Class)

        'SINGLETON DESIGN PATTERN
        Private Shared oInstance As T

        Public Shared ReadOnly Property Instance() As T


            Get
                If oInstance Is Nothing Then oInstance = CreateInstance()
                Return oInstance
            End Get

        End Property

        'SOURCE
        'http://www.codeproject.com/Articles/18111/Using-Reflection-to-Create-an-Instance-of-a-Class

        Private Shared Function CreateInstance() As T

            Dim Obj As T = Nothing

            Obj = TryCast(GetType(T), T)

            If Obj Is Nothing Then

                ' GetConstructor with EmptyTypes finds only a public parameterless constructor;
                ' when none exists, the Activator branch below is used.
                Dim ctr As Reflection.ConstructorInfo = GetType(T).GetConstructor(Type.EmptyTypes)

                If Not ctr Is Nothing Then

                    ' An exception thrown inside the constructor comes out of Invoke wrapped in a
                    ' TargetInvocationException.
                    Obj = TryCast(ctr.Invoke(New Object() {}), T)

                Else

                    Try

                        ' Passing True lets a non-public parameterless constructor be used. Any
                        ' failure is raised to the caller with the type name.
                        Obj = TryCast(Activator.CreateInstance(GetType(T), True), T)

                    Catch ex As Exception
                        Throw New InvalidOperationException("Could not create an instance of " & GetType(T).FullName & ".", ex)
                    End Try


                End If

            End If


            Return Obj

        End Function

    End Class
End Namespace
