Imports System.Reflection
Imports System.ComponentModel

Namespace Global.MIROVAN.EnhPropertyGrid

    ''' <summary>
    ''' The property grid of the options pages, the feed store and the properties page: a
    ''' PropertyGrid whose label column can be sized to its labels or to a share of its width.
    ''' </summary>
    Public Class EnhPropertyGrid
        Inherits System.Windows.Forms.PropertyGrid

        ''' <summary>
        ''' Raised when the host must reload the object shown, as the properties page handles it.
        ''' </summary>
        Public Event ResetRequired As EventHandler

        ''' <summary>
        ''' Set by the designers; the grid draws with the system's renderer either way.
        ''' </summary>
        Public Property UseThemedRendering As Boolean

        Private mBrowser As PropertiesBrowser

        ''' <summary>
        ''' The elements shown by the grid, added by name; the grid shows them as soon as one is added.
        ''' </summary>
        Public ReadOnly Property PropertiesBrowser As PropertiesBrowser
            Get
                If mBrowser Is Nothing Then mBrowser = New PropertiesBrowser(Me)
                Return mBrowser
            End Get
        End Property

        ''' <summary>
        ''' Widens or narrows the label column so that the longest label of the items shown fits.
        ''' </summary>
        Public Sub BestFitColumns()
            Dim root As GridItem = Me.SelectedGridItem
            If root Is Nothing Then Return
            While root.Parent IsNot Nothing
                root = root.Parent
            End While

            Dim widest As Integer = 0
            MeasureLabels(root.GridItems, 1, widest)
            If widest = 0 Then Return
            MoveSplitterTo(Math.Min(widest + 8, Me.Width - 40))
        End Sub

        ''' <summary>
        ''' Sets the label column to the given share of the grid's width (1/3 = a third).
        ''' </summary>
        Public Sub SetFixedGroupLabelColumnWidth(ByVal share As Double)
            MoveSplitterTo(CInt(Me.Width * share))
        End Sub

        Private Sub MeasureLabels(ByVal items As GridItemCollection, ByVal depth As Integer, ByRef widest As Integer)
            For Each item As GridItem In items
                Dim width As Integer = TextRenderer.MeasureText(item.Label, Me.Font).Width + depth * 16
                If width > widest Then widest = width
                If item.Expanded Then MeasureLabels(item.GridItems, depth + 1, widest)
            Next
        End Sub

        ''' <summary>
        ''' The grid's inner view holds the splitter: .NET moves it by MoveSplitterTo, Mono's
        ''' view by its SplitterLocation.
        ''' </summary>
        Private Sub MoveSplitterTo(ByVal x As Integer)
            If x <= 0 Then Return
            Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
            Dim field As FieldInfo = GetType(PropertyGrid).GetField("gridView", flags)
            If field Is Nothing Then field = GetType(PropertyGrid).GetField("property_grid_view", flags)
            If field Is Nothing Then Return
            Dim view As Object = field.GetValue(Me)
            If view Is Nothing Then Return

            Dim move As MethodInfo = view.GetType().GetMethod("MoveSplitterTo", flags)
            If move IsNot Nothing Then
                move.Invoke(view, New Object() {x})
                Return
            End If
            Dim location As PropertyInfo = view.GetType().GetProperty("SplitterLocation", flags)
            If location IsNot Nothing AndAlso location.CanWrite Then location.SetValue(view, x, Nothing)
        End Sub

    End Class

    ''' <summary>
    ''' A bag of named elements (category, label, value, description, type, read-only) that the grid
    ''' shows as properties; edits in the grid change the element's value.
    ''' </summary>
    Public Class PropertiesBrowser
        Implements ICustomTypeDescriptor

        Private ReadOnly mGrid As PropertyGrid
        Private ReadOnly mElements As New List(Of ElementDescriptor)
        Private ReadOnly mEditors As New Dictionary(Of Type, Boolean)

        Public Sub New(ByVal grid As PropertyGrid)
            mGrid = grid
        End Sub

        Public Sub AddElement(ByVal Category As String, ByVal Name As String, ByVal DisplayName As String, ByVal Value As Object, ByVal Description As String, ByVal ValueType As Type, ByVal IsReadOnly As Boolean)
            mElements.RemoveAll(Function(d) d.Name = Name)
            mElements.Add(New ElementDescriptor(Me, Category, Name, DisplayName, Value, Description, ValueType, IsReadOnly))
            mGrid.SelectedObject = Me
        End Sub

        ''' <summary>
        ''' Whether the elements of this type are edited with the type's own editor (else as text).
        ''' </summary>
        Public Sub ConfigureEditorsByType(ByVal ValueType As Type, ByVal UseTypeEditor As Boolean)
            mEditors(ValueType) = UseTypeEditor
            mGrid.Refresh()
        End Sub

        ''' <summary>
        ''' The value of the element of this name, as edited in the grid.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Name As String) As Object
            Get
                Dim d As ElementDescriptor = mElements.Find(Function(x) x.Name = Name)
                Return If(d Is Nothing, Nothing, d.Value)
            End Get
        End Property

        Private Class ElementDescriptor
            Inherits PropertyDescriptor
            Private ReadOnly mOwner As PropertiesBrowser
            Private ReadOnly mType As Type
            Private ReadOnly mReadOnly As Boolean
            Public Value As Object

            Public Sub New(ByVal owner As PropertiesBrowser, ByVal category As String, ByVal name As String, ByVal displayName As String, ByVal value As Object, ByVal description As String, ByVal valueType As Type, ByVal isReadOnly As Boolean)
                MyBase.New(name, New Attribute() {New CategoryAttribute(category), New DisplayNameAttribute(displayName), New DescriptionAttribute(description)})
                mOwner = owner
                Me.Value = value
                mType = valueType
                mReadOnly = isReadOnly
            End Sub

            Public Overrides ReadOnly Property ComponentType As Type
                Get
                    Return GetType(PropertiesBrowser)
                End Get
            End Property
            Public Overrides ReadOnly Property IsReadOnly As Boolean
                Get
                    Return mReadOnly
                End Get
            End Property
            Public Overrides ReadOnly Property PropertyType As Type
                Get
                    Return mType
                End Get
            End Property
            Public Overrides Function GetEditor(ByVal editorBaseType As Type) As Object
                Dim useEditor As Boolean
                If mOwner.mEditors.TryGetValue(mType, useEditor) AndAlso Not useEditor Then Return Nothing
                Return MyBase.GetEditor(editorBaseType)
            End Function
            Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
                Return False
            End Function
            Public Overrides Function GetValue(ByVal component As Object) As Object
                Return Value
            End Function
            Public Overrides Sub ResetValue(ByVal component As Object)
            End Sub
            Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
                Me.Value = value
                OnValueChanged(component, EventArgs.Empty)
            End Sub
            Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
                Return False
            End Function
        End Class

        Private Function GetProperties(ByVal attributes() As Attribute) As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
            Return New PropertyDescriptorCollection(mElements.ToArray())
        End Function
        Private Function GetProperties() As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
            Return New PropertyDescriptorCollection(mElements.ToArray())
        End Function
        Private Function GetPropertyOwner(ByVal pd As PropertyDescriptor) As Object Implements ICustomTypeDescriptor.GetPropertyOwner
            Return Me
        End Function
        Private Function GetAttributes() As AttributeCollection Implements ICustomTypeDescriptor.GetAttributes
            Return TypeDescriptor.GetAttributes(Me, True)
        End Function
        Private Function GetClassName() As String Implements ICustomTypeDescriptor.GetClassName
            Return TypeDescriptor.GetClassName(Me, True)
        End Function
        Private Function GetComponentName() As String Implements ICustomTypeDescriptor.GetComponentName
            Return TypeDescriptor.GetComponentName(Me, True)
        End Function
        Private Function GetConverter() As TypeConverter Implements ICustomTypeDescriptor.GetConverter
            Return TypeDescriptor.GetConverter(Me, True)
        End Function
        Private Function GetDefaultEvent() As EventDescriptor Implements ICustomTypeDescriptor.GetDefaultEvent
            Return TypeDescriptor.GetDefaultEvent(Me, True)
        End Function
        Private Function GetDefaultProperty() As PropertyDescriptor Implements ICustomTypeDescriptor.GetDefaultProperty
            Return Nothing
        End Function
        Private Function GetEditor(ByVal editorBaseType As Type) As Object Implements ICustomTypeDescriptor.GetEditor
            Return TypeDescriptor.GetEditor(Me, editorBaseType, True)
        End Function
        Private Function GetEvents(ByVal attributes() As Attribute) As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
            Return TypeDescriptor.GetEvents(Me, attributes, True)
        End Function
        Private Function GetEvents() As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
            Return TypeDescriptor.GetEvents(Me, True)
        End Function

    End Class

End Namespace
