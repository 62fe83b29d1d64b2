' Marker attribute for properties only; it carries no data or behaviour of its own.
Namespace DataReportEngine
    <AttributeUsage(AttributeTargets.Property)> _
    Public Class ReadOnlyTextAttribute : Inherits Attribute
    End Class
End Namespace
