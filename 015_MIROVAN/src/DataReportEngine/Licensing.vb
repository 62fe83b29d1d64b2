' Holds shared licensing flags for generation, both starting False, and an entitlement check that
' returns True without reading them.
Namespace DataReportEngine

    Public Class AddIns
        Public Class Licensing
            Public Class Generation
                Public Shared Property Checked As Boolean = False
                Public Shared Property CanGenerate As Boolean = False

                Public Shared Function CheckEntitlement() As Boolean
                    Return True
                End Function

            End Class
        End Class
    End Class
End Namespace
