' Provides a UITypeEditor for report shape images with two overrides. GetEditStyle returns
' Nothing, which becomes the zero value of UITypeEditorEditStyle. EditValue returns Nothing
' without opening any user interface.
#Region " Imports "

Imports System
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.ComponentModel.Design
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Drawing.Design.UITypeEditor
Imports MIROVAN.Common

#End Region

Namespace DataReportEngine

#Region " Report Shape Image Editor "

    Public Class ReportShapeImageEditor

        Inherits System.Drawing.Design.UITypeEditor

#Region " Constructors "

#End Region


#Region " Methods "

        ''' <summary>
        ''' Visual Basic converts Nothing to the default of a value type, so the result is the
        ''' enumeration's zero value.
        ''' </summary>
        Public Overrides Function GetEditStyle(ByVal context As _
                                    ITypeDescriptorContext) As UITypeEditorEditStyle
            Return Nothing
        End Function

        ''' <summary>
        ''' Neither the provider's services nor the incoming value are used, and the edit result is
        ''' Nothing rather than the original value.
        ''' </summary>
        Public Overrides Function EditValue(ByVal context As _
                  System.ComponentModel.ITypeDescriptorContext, _
                  ByVal provider As System.IServiceProvider, _
                  ByVal value As Object) As Object

            Return Nothing
        End Function

#End Region

    End Class

#End Region

End Namespace
