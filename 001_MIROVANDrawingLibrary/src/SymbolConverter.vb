' Lets the designer and property grid turn a Symbol into code or text. For InstanceDescriptor it
' finds Symbol's fourteen-parameter constructor by reflection and fills the arguments from the
' symbol's properties. For String it returns a short summary, and every other case is left to
' ExpandableObjectConverter.
Imports System.ComponentModel
Imports System.ComponentModel.Design.Serialization
Imports System.Drawing

Public Class SymbolConverter
    Inherits ExpandableObjectConverter
    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        ' Advertises InstanceDescriptor in addition to whatever the base converter supports.
        If destinationType IsNot GetType(InstanceDescriptor) AndAlso Not MyBase.CanConvertTo(context, destinationType) Then
            Return False
        End If
        Return True
    End Function


    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        If destinationType Is Nothing Then
            Throw New ArgumentNullException("destinationType")
        End If

        ' The exact type is compared, so a type derived from Symbol falls through to the base
        ' conversion.
        If value.[GetType]() Is GetType(Symbol) Then
            Dim symList As Symbol = CType(value, Symbol)
            If destinationType Is GetType(InstanceDescriptor) Then
                Dim cnstr As System.Reflection.ConstructorInfo
                'using reflection to find the constructor
                Dim [id] As InstanceDescriptor = Nothing


                'obtain the Symbol constructor
                cnstr = GetType(Symbol).GetConstructor(New Type() {GetType(String), GetType(Single), GetType(String), GetType(Font),
                                                                                                   GetType(Color), GetType(Point), GetType(Integer), GetType(Boolean), GetType(Boolean),
                                                                                                   GetType(SymbolStyle), GetType(Single), GetType(Single), GetType(System.Drawing.Text.TextRenderingHint), GetType(Object)})
                ' If no constructor has exactly this signature, id stays Nothing and the call ends
                ' in the base conversion.
                If cnstr IsNot Nothing Then
                    ' The argument order must match the parameter types above. True marks the
                    ' descriptor complete, so no property assignments are generated after the
                    ' constructor call.
                    [id] = New InstanceDescriptor(cnstr, New Object() {symList.Name, symList.Angle, symList.Text, symList.Font,
                                                                                                   symList.Color, symList.Offset, symList.Index, symList.Visible, symList.Upright,
                                                                                                   symList.Style, symList.ClockRadius, symList.RelativeRadius, symList.Rendering, symList.Tag}, True)
                End If

                If id IsNot Nothing Then
                    Return id
                End If
            End If

            If destinationType Is GetType(String) Then
                ' A symbol whose Text is "XII" shows as "Symbol: {XII}".
                Return "Symbol: {" + symList.Text + "}"
            End If
        End If

        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function
End Class
