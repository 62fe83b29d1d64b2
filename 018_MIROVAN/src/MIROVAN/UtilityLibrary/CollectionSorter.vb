Namespace MIROVAN.UtilityLibrary

  ''' <summary>
  ''' A Collection Sorter comparing items by a property.
  ''' </summary>
  ''' <remarks>The Generic list tells the source type it is being called from.</remarks>
  Public Class CollectionSorter(Of T) : Implements IComparer(Of T)

#Region "Enumerations"

    Public Enum SortOrder
      Asc = 0
      Desc = 1
    End Enum

#End Region

#Region "Data Declarations"

    Private _Property As String
    Private _Ascending As Boolean

#End Region

#Region "Constructors"

    Public Sub New(ByVal [Property] As String)
      ' A sorter built without an order sorts ascending.
      Me.New([Property], SortOrder.Asc)
    End Sub

    Public Sub New(ByVal [Property] As String, ByVal SortOrder As SortOrder)
      _Property = [Property]
      ' Any SortOrder value other than Asc sorts descending.
      _Ascending = (SortOrder = SortOrder.Asc)
    End Sub

#End Region

#Region "Class Functions"

    Public Function Compare(ByVal x As T, ByVal y As T) As Integer Implements IComparer(Of T).Compare
      Dim XObj As Object = ObjectReflection(x, _Property)
      Dim YObj As Object = ObjectReflection(y, _Property)
      Dim Result As Integer = -1

      ' Descending order swaps the operands instead of negating the result, so the comparison
      ' never has to be negated.
      If _Ascending Then
        Result = Collator.CollationCompare(XObj, YObj)
      Else
        Result = Collator.CollationCompare(YObj, XObj)
      End If
      Return Result
    End Function

    ''' <summary>
    ''' This is an overload, not an IEqualityComparer implementation, so collections do not call it.
    ''' </summary>
    Public Overloads Function Equals(ByVal x As T, ByVal y As T) As Boolean
      Dim XObj As Object = ObjectReflection(x, _Property)
      Dim YObj As Object = ObjectReflection(y, _Property)

      ' Throws NullReferenceException if x has Nothing for the property.
      Return XObj.Equals(YObj)
    End Function

#End Region

#Region "Helpers"

    ''' <summary>
    ''' The value of the named public property of item; Nothing for a Nothing item.
    ''' </summary>
    Private Shared Function ObjectReflection(ByVal item As T, ByVal propertyName As String) As Object
      If item Is Nothing Then Return Nothing
      Return item.GetType().GetProperty(propertyName).GetValue(item, Nothing)
    End Function

#End Region

  End Class

End Namespace
