Imports System.ComponentModel
Imports MIROVAN.DataURIHelper

Namespace DataURIHelper

    ''' <summary>
    ''' Adds an Encrypted flag to the property grid. Every path shown keeps the flag set to True.
    ''' </summary>
    <Serializable()> _
    <TypeConverter(GetType(DataURIPropertiesConverter))> _
    Public Class DataURIBuilderEncrypted
        Inherits MIROVAN.DataURIHelper.DataURIBuilder

#Region " Declarations "
        Private mEncrypted As Boolean
#End Region

#Region " Constructors "

        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal encodedString As String)
            MyBase.new(encodedString)
        End Sub
        Public Sub New(ByVal uri As Uri)
            MyBase.new(uri)
        End Sub

#End Region

#Region " Properties "

        <DisplayName("Encrypted")> _
        <Description("Data is Encrypted at the URI Location.")> _
         <Category("Data")> _
         <RefreshProperties(RefreshProperties.All)> _
        Public Property Encrypted() As Boolean
            Get
                ' Always reads True, and the setter stores True whatever Value holds, so the grid
                ' cannot turn the flag off.
                Return True
            End Get
            Set(ByVal Value As Boolean)
                mEncrypted = True
            End Set
        End Property

#End Region

#Region " Methods "

        ''' <summary>
        ''' Declared Shadows so the return type can be narrowed. DataURIBuilder.Parse still returns
        ''' the base type.
        ''' </summary>
        Public Shared Shadows Function Parse(ByVal uriString As String) As DataURIBuilderEncrypted
            Return New DataURIBuilderEncrypted(uriString)
        End Function

        ''' <summary>
        ''' Defaults from the base are applied first, then the flag is forced on.
        ''' </summary>
        Public Overridable Shadows Sub SetDefaults()
            MyBase.SetDefaults()
            Me.mEncrypted = True
        End Sub

        Public Overridable Shadows Sub SetData(ByVal input As String)
            MyBase.setData(input)

            Me.mEncrypted = True

        End Sub

        Public Overrides Function GetBuilder() As String
            Dim uriString As New System.Text.StringBuilder

            uriString.Append(MyBase.getBuilder())

            Dim params As String = GetParameters()
            If Not String.IsNullOrEmpty(params) Then
                uriString.Append("?").Append(params)
            End If

            Return uriString.ToString()
        End Function

        ''' <summary>
        ''' Returns an empty string, so GetBuilder adds no "?" part unless a subclass supplies
        ''' parameters.
        ''' </summary>
        Public Overridable Function GetParameters() As String

            Dim uriString As New System.Text.StringBuilder


            Return uriString.ToString()
        End Function

        Public Overloads Shared Function HasParams(ByVal uriString As String) As Boolean
            Dim hasAllParams As Boolean = True


            Return hasAllParams
        End Function

#End Region

    End Class

End Namespace
