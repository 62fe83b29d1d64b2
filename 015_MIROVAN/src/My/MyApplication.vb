Imports Microsoft.VisualBasic.ApplicationServices

Namespace My
Partial Friend Class MyApplication

End Class
End Namespace
