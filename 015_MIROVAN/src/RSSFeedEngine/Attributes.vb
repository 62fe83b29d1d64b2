Imports System.ComponentModel

Namespace RSSFeedEngine

#Region "Max Length Attribute for Properties"

  ''' <summary>
  ''' Defines a maximum length for a string property.
  ''' </summary>
  <AttributeUsage(AttributeTargets.Property)> _
  Public Class MaxLengthAttribute : Inherits Attribute
    ''' <summary>
    ''' Set once in the constructor and exposed read-only. No range check is made, so zero or
    ''' negative lengths are stored as given. AttributeUsage leaves AllowMultiple at False, so a
    ''' property carries at most one.
    ''' </summary>
    Private mMaxLength As Integer

    ''' <summary>
    ''' Gets the maximum length.
    ''' </summary>
    Public ReadOnly Property MaxLength() As Integer
      Get
        Return mMaxLength
      End Get
    End Property

    ''' <summary>
    ''' Initializes a new instance of the <see cref="MaxLengthAttribute" /> class.
    ''' </summary>
    Public Sub New(ByVal Length As Integer)
      mMaxLength = Length
    End Sub

  End Class

#End Region

#Region " Mark a Collection to Enforce Uniqueness "

  ''' <summary>
  ''' Tags a collection to require uniqueness in the grid. If applied
  ''' to a lookup list it does not prevent the duplicating of the instance
  ''' of the selection in the grid; however, it does cause the grid to use a
  ''' pick list rather than allowing the user to edit the cell.
  ''' </summary>
  <AttributeUsage(AttributeTargets.Property)> _
  Public Class UniqueAttribute : Inherits Attribute

    ''' <summary>
    ''' Stays Nothing when the parameterless constructor is used, so readers of Name must handle
    ''' Nothing.
    ''' </summary>
    Private mName As String

    ''' <summary>
    ''' Gets the name.
    ''' </summary>
    Public ReadOnly Property Name() As String
      Get
        Return mName
      End Get
    End Property

    ''' <summary>
    ''' Initializes a new instance of the <see cref="UniqueAttribute" /> class.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Initializes a new instance of the <see cref="UniqueAttribute" /> class.
    ''' </summary>
    Public Sub New(ByVal Name As String)
      mName = Name
    End Sub

  End Class

#End Region


#Region "No Copy Attribute for List Grid"

  ''' <summary>
  ''' Tags a field so that it will never be copied when a row is copied in the
  ''' ListGridControl.  'The default behavior to not copy fields marked as unique.
  ''' </summary>
  <AttributeUsage(AttributeTargets.Property)> _
  Public Class NoCopyAttribute : Inherits Attribute
    ''' <summary>
    ''' NoCopy(False) is allowed, so finding this attribute on a property is not enough. Check the
    ''' NoCopy value.
    ''' </summary>
    Private mNoCopy As Boolean

    Public Sub New(ByVal value As Boolean)
      mNoCopy = value
    End Sub

    ''' <summary>
    ''' Gets whether this field should not be copied.
    ''' </summary>
    ''' <value>True if this field should not be copied.</value>
    Public ReadOnly Property NoCopy() As Boolean
      Get
        Return mNoCopy
      End Get
    End Property
  End Class

#End Region

#Region "No Add Attribute for List Grid"


  ''' <summary>
  ''' Tags a field so that new rows will not include a value for this column 
  ''' in their cells.
  ''' </summary>
  <AttributeUsage(AttributeTargets.Property)> _
  Public Class NoAddAttribute : Inherits Attribute
    ''' <summary>
    ''' NoAdd(False) is allowed, so check the NoAdd value rather than only whether the attribute is
    ''' present.
    ''' </summary>
    Private mNoAdd As Boolean

    Public Sub New(ByVal value As Boolean)
      mNoAdd = value
    End Sub

    ''' <summary>
    ''' Gets whether a field is not be copied when users create a new object.
    ''' </summary>
    ''' <value>True if this field is not be copied when creating a new object.</value>
    Public ReadOnly Property NoAdd() As Boolean
      Get
        Return mNoAdd
      End Get
    End Property
  End Class

#End Region

End Namespace
