Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.CodeDom.Compiler
Imports System.Web
Imports System.Web.UI
Imports Microsoft.VisualBasic

Namespace DataReportEngine

    ''' <summary>
    ''' A Class that inherits from the ReportGraphicsBase Class, for defining Report Shape Attributes.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable(), _
    XmlRoot("ReportShapeBase"), _
    XmlType("ReportShapeBase")> Public Class ReportShapeBase
        Inherits ReportGraphicsBase

        ''' <summary>
        ''' Base64-encoded image data
        ''' </summary>
        ''' <remarks></remarks>
        Private _ContextItem As String

        ''' <summary>
        ''' The Text properties for the Shape.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>Browsable is set to True to make this property visible at design-time in the Report Designer.</remarks>
        <Category("Styling"), _
        Description("The Text properties for the Shape."), _
        RefreshProperties(RefreshProperties.Repaint), _
        Browsable(True)> Public Property Text As ReportShapeText

        ''' <summary>
        ''' The Gradient properties for the Shape.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>Browsable is set to True to make this property visible at design-time in the Report Designer.</remarks>
        <Description("The Gradient properties for the Shape."), _
        Category("Styling"), _
        RefreshProperties(RefreshProperties.Repaint), _
        Browsable(True)> Public Property Gradient As Gradient

        ''' <summary>
        ''' The Shadow properties for the Shape.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>Browsable is set to True to make this property visible at design-time in the Report Designer.</remarks>
        <Browsable(True), _
        Category("Styling"), _
        Description("The Shadow properties for the Shape."), _
        RefreshProperties(RefreshProperties.Repaint)> Public Property Shadow As Shadow

        ''' <summary>
        ''' The Hatch properties for the Shape.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>Browsable is set to True to make this property visible at design-time in the Report Designer.</remarks>
        <RefreshProperties(RefreshProperties.Repaint), _
        Browsable(True), _
        Category("Styling"), _
        Description("The Hatch properties for the Shape.")> Public Property Hatch As Hatch

        ''' <summary>
        ''' The Shape Type.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>
        ''' Browsable is set to True to make this property visible at design-time in the Report Designer.<br/>
        ''' The default Shape Type is Rectangle.
        ''' </remarks>
        <Browsable(True), _
        DefaultValue(Shapes.Rectangle), _
        Description("The Shape Type."), _
        Category("Design")> Public Property Type As Shapes

        ''' <summary>
        ''' The Fill Color for the Shape.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>Browsable is set to True to make this property visible at design-time in the Report Designer.</remarks>
        <Category("Design"), _
        Description("The Fill Color for the Shape."), _
         XmlIgnore(), _
         DisplayName("Fill Color"), _
         Browsable(True)> Public Property FillColor As Color

        ''' <summary>
        ''' The Fill Color for the Shape as a String.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>Browsable is set to False to hide this property at design-time in the Report Designer.</remarks>
        <Browsable(False)> Public Property FillColorString As String

        ''' <summary>
        ''' Sets the Context Item.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Browsable(False), _
         XmlIgnore()> Public Overrides Property ContextItem As Object
            Get
                ' The getter always yields a String or Nothing, whatever type was assigned,
                ' because the setter stores only text.
                Return _ContextItem
            End Get
            Set(value As Object)
                ' Any non-null value is reduced to its ToString text before storing. Assigning an
                ' Image object keeps its type-name text, not image data.
                If value IsNot Nothing Then

                    _ContextItem = value.ToString()

                    ' Leaving here stops the assignment below from running on a non-null object,
                    ' which would otherwise need a late-bound conversion to String.
                    Exit Property
                End If

                ' This is reached only when value is Nothing. The stored data is cleared, so
                ' GetBase64 returns Nothing afterwards.
                _ContextItem = value
            End Set
        End Property

        ''' <summary>
        ''' Sets the Collection for the Report Object.
        ''' </summary>
        ''' <param name="Owner">The Report for the Report Object.</param>
        ''' <remarks></remarks>
        Public Overrides Sub SetReport(Owner As Report)
            ' Nothing is ignored and the earlier report stays attached. A shape can be rebound to
            ' another report but never detached here.
            If Owner Is Nothing Then Exit Sub

            ' The base SetReport is not called. Only the Report reference changes, and anything
            ' the base would set up alongside it is skipped.
            Report = Owner
        End Sub

        ''' <summary>
        ''' Sets the Namespace for the Report Item.
        ''' </summary>
        ''' <param name="e">The Namespace for the Report Item.</param>
        ''' <remarks></remarks>
        Public Overrides Sub SetNamespace(e As String)
            ' The report's namespace takes precedence over the argument, so e is ignored whenever
            ' a report is attached. SetReport must run before this for the report's namespace to
            ' apply.
            If Report IsNot Nothing Then

                ' Report.Namespace is passed to the base in place of e. Two shapes in one report
                ' therefore always share the same namespace.
                MyBase.SetNamespace(Report.Namespace)

                ' Leaving here keeps the fixed fallback below from overwriting the report
                ' namespace just applied.
                Exit Sub
            End If

            ' Without a report, the argument is also ignored and this fixed value is used instead.
            MyBase.SetNamespace("x")
        End Sub

        ''' <summary>
        ''' Returns a String that represents the current Report Shape.
        ''' </summary>
        ''' <returns>The String value of the Report Item Name</returns>
        ''' <remarks></remarks>
        Public Overrides Function ToString() As String
            ' This returns the runtime type name, so a plain ReportShapeBase shows
            ' "ReportShapeBase". ReportShape overrides this to show its Name instead.
            Return [GetType]().Name
        End Function

        ''' <summary>
        '''  Returns an Image from the Base64-encoded image data.
        ''' </summary>
        ''' <returns>The Image object.</returns>
        ''' <remarks></remarks>
        Public Function GetImage() As Image
            ' The stored text is passed on without any check here. It is whatever ContextItem last
            ' stored, which may be Nothing or non-Base64 text.
            Return UtilityLibrary.ImageFunctions.Base64ToImage(_ContextItem)
        End Function

        ''' <summary>
        ''' Returns a String that represents the current Base64-encoded image data.
        ''' </summary>
        ''' <returns>The String value of the Base64-encoded image data.</returns>
        ''' <remarks></remarks>
        Public Function GetBase64() As String

            ' This returns the same string GetImage decodes, exactly as the ContextItem setter
            ' stored it.
            Return _ContextItem
        End Function

    End Class

End Namespace
