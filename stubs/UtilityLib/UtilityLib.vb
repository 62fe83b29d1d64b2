' Stand-in for UtilityLib, the outside object helper library that 018's EngineClassBase imports
' (UtilityLib, UtilityLib.Extensions.SerializationExtensions, UtilityLib.CopyExtensions.CopyExtensions).
' It can't be had, so this holds only the members EngineClassBase calls, written from those calls:
' property copying and cloning over reflection, XML serialization over XmlSerializer, deep copies
' over BinaryFormatter, and the list of properties hidden from the property grid.
Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

Namespace Global.UtilityLib

    ''' <summary>
    ''' A property that a class hides from the property grid (Browsable(False)).
    ''' </summary>
    Public Class HiddenProperty
        Public Sub New(ByVal name As String)
            Me.Name = name
            Me.Levels = 1
        End Sub

        Public ReadOnly Property Name As String

        ''' <summary>
        ''' How many classes of the hierarchy, from the type itself upwards, declare it hidden.
        ''' </summary>
        Public Property Levels As Integer
    End Class

    ''' <summary>
    ''' The hidden properties of a type, keyed by property name.
    ''' </summary>
    Public Class HiddenPropCollection
        Inherits System.Collections.Specialized.NameObjectCollectionBase

        Public Sub Add(ByVal item As HiddenProperty)
            MyBase.BaseSet(item.Name, item)
        End Sub

        Public Function Contains(ByVal name As String) As Boolean
            Return MyBase.BaseGet(name) IsNot Nothing
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return MyBase.BaseGet(name)
            End Get
        End Property
    End Class

    Public Module Util

        Private Const InstanceMembers As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

        ''' <summary>
        ''' The public instance properties of a type that can be read, without indexers.
        ''' </summary>
        Private Function ReadableProperties(ByVal type As Type) As IEnumerable(Of PropertyInfo)
            Return type.GetProperties(BindingFlags.Instance Or BindingFlags.Public).
                Where(Function(p) p.CanRead AndAlso p.GetIndexParameters().Length = 0)
        End Function

        ''' <summary>
        ''' Copies each readable public property of src onto the writable public property of the
        ''' same name and a fitting type on dest.
        ''' </summary>
        Public Sub CloneProperties(ByVal src As Object, ByVal dest As Object)
            If src Is Nothing OrElse dest Is Nothing Then Return
            For Each sp As PropertyInfo In ReadableProperties(src.GetType())
                Dim dp As PropertyInfo = dest.GetType().GetProperty(sp.Name, BindingFlags.Instance Or BindingFlags.Public)
                If dp Is Nothing OrElse Not dp.CanWrite OrElse dp.GetIndexParameters().Length > 0 Then Continue For
                If Not dp.PropertyType.IsAssignableFrom(sp.PropertyType) Then Continue For
                dp.SetValue(dest, sp.GetValue(src, Nothing), Nothing)
            Next
        End Sub

        ''' <summary>
        ''' A new object of the same type as o (public parameterless constructor) with o's properties.
        ''' </summary>
        Public Function CopyProperties(ByVal o As Object) As Object
            If o Is Nothing Then Return Nothing
            Dim retVal As Object = Activator.CreateInstance(o.GetType())
            CloneProperties(o, retVal)
            Return retVal
        End Function

        ''' <summary>
        ''' A member-wise copy: fields are copied, objects they refer to are shared.
        ''' </summary>
        Public Function ShallowClone(ByVal obj As Object) As Object
            If obj Is Nothing Then Return Nothing
            Dim memberwise As MethodInfo = GetType(Object).GetMethod("MemberwiseClone", BindingFlags.Instance Or BindingFlags.NonPublic)
            Return memberwise.Invoke(obj, Nothing)
        End Function

        ''' <summary>
        ''' A full copy through binary serialization: nothing is shared with the original.
        ''' </summary>
        Public Function DeepClone(ByVal obj As Object) As Object
            If obj Is Nothing Then Return Nothing
            Using ms As New MemoryStream()
                Dim formatter As New BinaryFormatter()
                formatter.Serialize(ms, obj)
                ms.Position = 0
                Return formatter.Deserialize(ms)
            End Using
        End Function

        Public Function Clone(ByVal o As Object) As Object
            Return Clone(Of Object)(o, Nothing)
        End Function

        ''' <summary>
        ''' A new object of o's type whose fields (those flagsRange selects; all instance fields when
        ''' it is 0) hold o's values, returned as T.
        ''' </summary>
        Public Function Clone(Of T)(ByVal o As Object, ByVal flagsRange As BindingFlags) As T
            If o Is Nothing Then Return Nothing
            If flagsRange = BindingFlags.Default Then flagsRange = InstanceMembers
            Dim type As Type = o.GetType()
            Dim retVal As Object = System.Runtime.Serialization.FormatterServices.GetUninitializedObject(type)
            Dim current As Type = type
            While current IsNot Nothing
                For Each field As FieldInfo In current.GetFields(flagsRange Or BindingFlags.DeclaredOnly)
                    If Not field.IsStatic Then field.SetValue(retVal, field.GetValue(o))
                Next
                current = current.BaseType
            End While
            Return DirectCast(retVal, T)
        End Function

        ''' <summary>
        ''' True when a and b differ in type or in the value of a public property that is written to
        ''' XML (XmlIgnore properties are left out; IsDirty and IsChanged too when fIgnoreIsDirty).
        ''' </summary>
        Public Function IsDifferent(ByVal a As Object, ByVal b As Object, Optional ByVal fIgnoreIsDirty As Boolean = False) As Boolean
            If a Is Nothing OrElse b Is Nothing Then Return a IsNot b
            If a.GetType() IsNot b.GetType() Then Return True
            For Each p As PropertyInfo In ReadableProperties(a.GetType())
                If p.IsDefined(GetType(XmlIgnoreAttribute), True) Then Continue For
                If fIgnoreIsDirty AndAlso (p.Name = "IsDirty" OrElse p.Name = "IsChanged") Then Continue For
                If Not Object.Equals(p.GetValue(a, Nothing), p.GetValue(b, Nothing)) Then Return True
            Next
            Return False
        End Function

        Public Function HasProperty(ByVal o As Object, ByVal name As String) As Boolean
            If o Is Nothing Then Return False
            Return o.GetType().GetProperties().Any(Function(p) p.Name = name)
        End Function

        ''' <summary>
        ''' value, or defaultValue where value is Nothing or DBNull.
        ''' </summary>
        Public Function IsNull(ByVal value As Object, ByVal defaultValue As Object) As Object
            If value Is Nothing OrElse Convert.IsDBNull(value) Then Return defaultValue
            Return value
        End Function

        ''' <summary>
        ''' Reads an object of o's type from its XML.
        ''' </summary>
        Public Function Deserialize(ByVal xml As String, ByVal o As Object) As Object
            Using reader As New StringReader(xml)
                Return New XmlSerializer(o.GetType()).Deserialize(reader)
            End Using
        End Function

        Public Function Deserialize(ByVal xml As XmlDocument, ByVal o As Object) As Object
            Using reader As New XmlNodeReader(xml)
                Return New XmlSerializer(o.GetType()).Deserialize(reader)
            End Using
        End Function

        ''' <summary>
        ''' The public properties of a type marked Browsable(False).
        ''' </summary>
        Public Function GetHiddenProperties(ByVal type As Type) As HiddenPropCollection
            Dim retVal As New HiddenPropCollection()
            For Each p As PropertyInfo In type.GetProperties()
                Dim browsable = DirectCast(Attribute.GetCustomAttribute(p, GetType(BrowsableAttribute), True), BrowsableAttribute)
                If browsable IsNot Nothing AndAlso Not browsable.Browsable Then
                    retVal.Add(New HiddenProperty(p.Name))
                End If
            Next
            Return retVal
        End Function

        Public Function GetFileContents(ByVal file As String, ByVal encoding As Encoding) As String
            Return IO.File.ReadAllText(file, encoding)
        End Function

    End Module

End Namespace

Namespace Global.UtilityLib.Extensions

    ''' <summary>
    ''' XML serialization of objects (by their run-time type) to strings and files.
    ''' </summary>
    Public Module SerializationExtensions

        Private Function SerializerFor(Of T)(ByVal obj As T) As XmlSerializer
            Return New XmlSerializer(If(obj Is Nothing, GetType(T), obj.GetType()))
        End Function

        Public Function Serialize(Of T)(ByVal obj As T) As String
            Return Serialize(Of T)(obj, New XmlWriterSettings() With {.Indent = True})
        End Function

        Public Function Serialize(ByVal o As Object) As String
            Return Serialize(Of Object)(o)
        End Function

        Public Function Serialize(Of T)(ByVal obj As T, ByVal settings As XmlWriterSettings) As String
            Dim sb As New StringBuilder()
            Using writer As XmlWriter = XmlWriter.Create(sb, settings)
                SerializerFor(obj).Serialize(writer, obj)
            End Using
            Return sb.ToString()
        End Function

        Public Function Serialize(ByVal o As Object, ByVal settings As XmlWriterSettings) As String
            Return Serialize(Of Object)(o, settings)
        End Function

        ''' <summary>
        ''' The XML text in the given encoding (the declaration names it).
        ''' </summary>
        Public Function Serialize(Of T)(ByVal obj As T, ByVal encoding As Encoding) As String
            Using ms As New MemoryStream()
                Using writer As XmlWriter = XmlWriter.Create(ms, New XmlWriterSettings() With {.Indent = True, .Encoding = encoding})
                    SerializerFor(obj).Serialize(writer, obj)
                End Using
                Return encoding.GetString(ms.ToArray()).TrimStart(ChrW(&HFEFF))
            End Using
        End Function

        ''' <summary>
        ''' Writes the XML to file (UTF-8) and returns it.
        ''' </summary>
        Public Function Serialize(Of T)(ByVal obj As T, ByVal file As String) As String
            Return Serialize(Of T)(obj, file, Encoding.UTF8)
        End Function

        Public Function Serialize(Of T)(ByVal obj As T, ByVal file As String, ByVal encoding As Encoding) As String
            Dim xml As String = Serialize(Of T)(obj, encoding)
            IO.File.WriteAllText(file, xml, encoding)
            Return xml
        End Function

        <Extension()>
        Public Function GetXMLDocument(ByVal xml As String) As XmlDocument
            Dim doc As New XmlDocument()
            doc.XmlResolver = Nothing
            doc.LoadXml(xml)
            Return doc
        End Function

    End Module

End Namespace

Namespace Global.UtilityLib.CopyExtensions

    ''' <summary>
    ''' Copies property values between objects of any two types (matched by property name).
    ''' </summary>
    Public Module CopyExtensions

        Public Sub CopyProperties(Of T1, T2)(ByVal src As T1, ByVal dest As T2)
            Util.CloneProperties(src, dest)
        End Sub

        Public Sub CopyProperties(ByVal src As Object, ByVal dest As Object)
            Util.CloneProperties(src, dest)
        End Sub

        Public Sub Copy(Of T)(ByVal src As Object, ByVal dest As T)
            Util.CloneProperties(src, dest)
        End Sub

    End Module

End Namespace
