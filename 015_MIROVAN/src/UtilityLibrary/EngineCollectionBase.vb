Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace UtilityLibrary

    ''' <summary>
    ''' Typed list that the engine's collection classes derive from. The same class is reached as
    ''' MIROVAN.DataEngine.Core.EngineCollectionBase and MIROVAN.DataReportEngine.EngineCollectionBase.
    ''' Items are found by key through their ItemKey property.
    ''' </summary>
    ''' <typeparam name="T">Item type.</typeparam>
    <Serializable()>
    Public Class EngineCollectionBase(Of T)
        Inherits List(Of T)

        ''' <summary>
        ''' How a derived collection's Search matches the search text.
        ''' </summary>
        Public Enum SearchCriteria
            Standard = 0
            Contains = 1
        End Enum

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal capacity As Integer)
            MyBase.New(capacity)
        End Sub

        Public Sub New(ByVal collection As IEnumerable(Of T))
            MyBase.New(collection)
        End Sub

        ''' <summary>
        ''' The list itself, for derived classes that walk or query their items.
        ''' </summary>
        <Browsable(False), XmlIgnore()>
        Protected ReadOnly Property List() As List(Of T)
            Get
                Return Me
            End Get
        End Property

        ''' <summary>
        ''' The items of the list, for derived classes.
        ''' </summary>
        <Browsable(False), XmlIgnore()>
        Protected ReadOnly Property Items() As IList(Of T)
            Get
                Return Me
            End Get
        End Property

        ''' <summary>
        ''' Adds the item and returns it.
        ''' </summary>
        Public Function AddItem(ByVal item As T) As T
            Me.Add(item)
            Return item
        End Function

        ''' <summary>
        ''' Returns the items as an array.
        ''' </summary>
        Public Function GetItemsArray() As T()
            Return Me.ToArray()
        End Function

        ''' <summary>
        ''' Returns the first item whose ItemKey equals the key, or Nothing.
        ''' </summary>
        Public Function GetItem(ByVal key As String) As T
            Dim index As Integer = Me.IndexOfKey(key)
            If index < 0 Then Return Nothing
            Return Me(index)
        End Function

        ''' <summary>
        ''' Replaces the item stored under the key, or adds the value when no item has that key. The
        ''' value takes the key as its ItemKey.
        ''' </summary>
        Public Sub SetItem(ByVal key As String, ByVal value As T)
            Dim index As Integer = Me.IndexOfKey(key)
            If value IsNot Nothing Then SetKey(value, key)
            If index < 0 Then
                Me.Add(value)
            Else
                Me(index) = value
            End If
        End Sub

        ''' <summary>
        ''' Index of the first item whose ItemKey equals the key, or -1.
        ''' </summary>
        Private Function IndexOfKey(ByVal key As String) As Integer
            For index As Integer = 0 To Me.Count - 1
                Dim item As Object = Me(index)
                If item IsNot Nothing AndAlso String.Equals(KeyOf(item), key) Then Return index
            Next
            Return -1
        End Function

        Private Shared Function KeyOf(ByVal item As Object) As String
            Dim keyProperty As Reflection.PropertyInfo = item.GetType().GetProperty("ItemKey")
            If keyProperty Is Nothing Then Return Nothing
            Return CStr(keyProperty.GetValue(item, Nothing))
        End Function

        Private Shared Sub SetKey(ByVal item As Object, ByVal key As String)
            Dim keyProperty As Reflection.PropertyInfo = item.GetType().GetProperty("ItemKey")
            If keyProperty IsNot Nothing AndAlso keyProperty.CanWrite Then keyProperty.SetValue(item, key, Nothing)
        End Sub

    End Class

End Namespace
