Imports System.ComponentModel
Imports System.Globalization

Namespace DataReportEngine

    ''' <summary>
    ''' Deriving from ExpandableObjectConverter lets the property grid expand the item into its own
    ''' child properties.
    ''' </summary>
    Public Class ReportExpressionBasePropertiesConverter
        Inherits System.ComponentModel.ExpandableObjectConverter

#Region " Methods "

        ''' <summary>
        ''' This reports only the source types the base converter converts, so the grid does not try
        ''' to convert typed text into this type.
        ''' </summary>
        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean

            Return MyBase.CanConvertFrom(context, sourceType)

        End Function

        ''' <summary>
        ''' This also reports True for every destination type, so all conversion out of this type is
        ''' routed to ConvertTo.
        ''' </summary>
        Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean

            Return True

        End Function

        Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, _
                                            ByVal culture As CultureInfo, _
                                            ByVal value As Object, _
                                            ByVal destinationType As Type) _
                                                    As Object

            Return Nothing

        End Function

#End Region

    End Class


End Namespace
