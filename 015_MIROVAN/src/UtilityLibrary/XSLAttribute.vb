' Describes one attribute of an XSL element as plain data: a name, two flags, a tooltip and an
' optional list of allowed values. XSLTags builds these for its tag list.
Namespace UtilityLibrary
    ''' <summary>
    ''' An XSL Attribute Designation
    ''' </summary>
    Public Class XSLAttribute
#Region "Properties"
        Public Property Name As String
        Public Property IsDefault As Boolean = True
        Public Property IsMandatory As Boolean = True
        Public Property ToolTip As String
        ''' <summary>
        ''' Only the five-argument constructor fills this, by splitting its last argument at each
        ''' comma, so "yes,no" gives two entries. Every other constructor leaves it Nothing.
        ''' </summary>
        Private _FixedValues As String()
        Public ReadOnly Property [FixedValues] As String()
            Get
                Return _FixedValues
            End Get
        End Property
#End Region
        Public Sub New(ByVal s As String, ByVal isd As Boolean, ByVal ismad As Boolean, ByVal t As String, ByVal fv As String)
            Me.Name = s
            Me.IsDefault = isd
            Me.IsMandatory = ismad
            Me.ToolTip = t
            _FixedValues = fv.Split(",")
        End Sub
        Public Sub New(ByVal s As String, ByVal isd As Boolean, ByVal ismad As Boolean, ByVal t As String)
            Me.Name = s
            Me.IsDefault = isd
            Me.IsMandatory = ismad
            Me.ToolTip = t
        End Sub
        Public Sub New(ByVal s As String, ByVal isd As Boolean, ByVal ismad As Boolean)
            Me.Name = s
            Me.IsDefault = isd
            Me.IsMandatory = ismad
        End Sub
        ''' <summary>
        ''' The second argument is stored as ToolTip, not as a flag. IsDefault and IsMandatory keep
        ''' their True initializers here, as they do in the one-argument constructor.
        ''' </summary>
        Public Sub New(ByVal s As String, ByVal isd As String)
            Me.Name = s
            Me.ToolTip = isd

        End Sub
        Public Sub New(ByVal s As String)
            Me.Name = s
        End Sub
    End Class
End Namespace
