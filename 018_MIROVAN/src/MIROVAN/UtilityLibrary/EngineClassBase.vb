Imports System.Reflection
Imports System.Reflection.Emit
Imports System.ComponentModel
Imports System.Linq.Expressions
Imports System.Runtime.CompilerServices
Imports System.Xml.Serialization
Imports System.Xml
Imports System.IO
Imports UtilityLib
Imports System.ServiceModel
Imports System.Collections.ObjectModel
Imports System.Text
Imports UtilityLib.Extensions.SerializationExtensions
Imports UtilityLib.Extensions
Imports UtilityLib.CopyExtensions.CopyExtensions


Namespace MIROVAN.UtilityLibrary

#Region " Class BaseClass "
<System.Serializable()> _
<XmlType(TypeName:="UtilityLib.EngineClassBase")> _
<LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
<XmlRoot("EngineClassBase")> _
Public MustInherit Class EngineClassBase
    Implements ICloneable, IDisposable, INotifyPropertyChanged

#Region " Event Declarations "
    ''' <summary>
    ''' Dirty event
    ''' </summary>
    Public Event Dirty()
    ''' <summary>
    ''' Changed event
    ''' </summary>
    Public Event Changed()
    ''' <summary>
    ''' Cleared event
    ''' </summary>
    Public Shared Event Clearing(ByRef DoClear As Boolean, ClassType As Type)
    ''' <summary>
    ''' Property changed event
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
#End Region

#Region " Private Fields "
    Private ieCodeValue As Integer
    Private ieErrDescription As String
    Private ieErrSource As String
    Private ere As Exception
    Private l_RaiseError As Boolean
    Private l_DefaultKey As String
    Private l_ClassType As Type
    <NonSerialized()> _
    Private _Properties As System.Reflection.PropertyInfo()
    Private l_Disposed As Boolean
    Private l_RaisedError As Boolean
    Private l_DirtyFlag As Boolean
    Private l_ItemKey As String
    Private _Tag As Object
    Private l_HandleExceptions As Boolean
    ''' <summary>
    ''' Dirty and Changed events are on by default; set OnDirtyEvent to False to change the flags
    ''' silently.
    ''' </summary>
    Private l_OnDirtyEvent As Boolean = True
    Private l_IsChangedFlag As Boolean
#End Region

#Region " Constructors and Destructors "
    Shared Sub New()
        ' Validates the licence once, before any derived class is first used; a failed check makes
        ' every derived type unusable.
        LicenseManager.Validate(GetType(EngineClassBase))
    End Sub
    ''' <summary>
    ''' Default constructor
    ''' </summary>
    Public Sub New()
        Dim rType As Type = Me.GetType
        Dim retVal As Boolean = False
        ' Every construction raises the shared Clearing event with the runtime type, so one
        ' handler sees new instances of all derived classes. Nothing reads DoClear afterwards, so
        ' a handler cannot stop construction.
        OnClearing(retVal, rType)
        Initialize()
    End Sub
    ''' <summary>
    ''' Constructor passing in the ItemKey
    ''' </summary>
    Public Sub New(ByVal pItemKey As String)
        Dim rType As Type = Me.GetType
        Dim retVal As Boolean = False
        ' Same as the default constructor; ItemKey is assigned only after Initialize.
        OnClearing(retVal, rType)
        Initialize()
        Me.ItemKey = pItemKey
    End Sub
    ''' <summary>
    ''' Initializes the instance
    ''' </summary>
    Private Sub Initialize()
    End Sub
#End Region


#Region " IDisposable Support "
    ''' <summary>
    ''' Disposes the current instance
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
    End Sub
    ''' <summary>
    ''' This code added by Visual Basic to correctly implement the disposable pattern.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If (Not Me.Disposed) Then
            If disposing Then
                ' the managed objects this instance "has" or "contains" are the responsibility
                ' of whomever created *this* instance.  We will not dispose any object we did not
                ' ourselves create.
            End If
        End If
        ' Set unconditionally, so calling Dispose again has no further effect. Objects passed in
        ' are never disposed here.
        l_Disposed = True
    End Sub

#End Region

#Region " Undocumented Interface Functions "
    ''' <summary>
    ''' Method used to trigger the property changed event for this instance, triggered by Set(ByVal value As DataType) of ProeprtyType.
    ''' </summary>
    Public Sub OnPropertyChanged(ByVal nameOfProp As String)
        ' Raised whether or not OnDirtyEvent is set.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(nameOfProp))
    End Sub
    ''' <summary>
    ''' Stores the new value in the property's field and raises PropertyChanged for the property;
    ''' nothing happens when the new value equals the old one.
    ''' </summary>
    Protected Sub SetPropertyAndNotify(Of T)(ByVal nameOfProp As String, ByRef field As T, ByVal oldValue As T, ByVal newValue As T)
        If Object.Equals(oldValue, newValue) Then Return
        field = newValue
        OnPropertyChanged(nameOfProp)
    End Sub
    ''' <summary>
    ''' Method used to trigger the changed event for this instance, triggered by Set(ByVal value As DataType) of ProeprtyType.
    ''' </summary>
    Public Sub OnChanged()
        RaiseEvent Changed()
    End Sub
    ''' <summary>
    ''' Method used to trigger the dirty event for this instance, triggered by Set(ByVal value As DataType) of ProeprtyType.
    ''' </summary>
    Public Sub OnDirty()
        RaiseEvent Dirty()
    End Sub
    ''' <summary>
    ''' Method used to trigger the clearing event for this type, triggered by Clear() of class.
    ''' </summary>
    Public Sub OnClearing(ByRef DoClear As Boolean, ClassType As Type)
        ' Clearing is shared, so any instance raises it for handlers attached to the type. DoClear
        ' is ByRef so that handlers can change it.
        RaiseEvent Clearing(DoClear, ClassType)
    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' The copyright header of the engine classes; DataConnect puts it in the key that encrypts
    ''' its connection strings.
    ''' </summary>
    Public Const CopyRightHeader As String = "Copyright MIROVAN"

    ''' <summary>
    ''' Gets whether the Dispose() method has been called and object destroyed.
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property Disposed() As Boolean
        Get
            Return l_Disposed
        End Get
    End Property
    ''' <summary>
    ''' Gets the ClassType of the current class
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property ClassType() As Type
        Get
            Return Me.GetType
        End Get
    End Property
    ''' <summary>
    ''' Gets the collection of properties for this class
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property Properties() As PropertyInfo()
        Get
            ' Reflects on every call. The result includes public properties declared on this base
            ' class, including the shared BaseName. Reflection does not guarantee property order.
            Return Me.ClassType.GetProperties
        End Get
    End Property


    ''' <summary>
    ''' Gets the base name of the current type class
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public Shared ReadOnly Property BaseName() As String
        Get
            ' This always gives the base class name, never a derived type's name.
            Return GetType(EngineClassBase).FullName
        End Get
    End Property


    ''' <summary>
    ''' Gets the type class name of the current class
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property TypeClassName() As String
        Get
            Return Me.ClassType.Name
        End Get
    End Property
    ''' <summary>
    ''' Indicates whether to turn off all dirty and changed events
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public Property OnDirtyEvent() As Boolean
        Get
            Return l_OnDirtyEvent
        End Get
        Set(ByVal value As Boolean)
            l_OnDirtyEvent = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets whether to Raise Errors when Exceptions occur
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public Property RaiseError() As Boolean
        Get
            Return l_RaiseError
        End Get
        Set(ByVal value As Boolean)
            l_RaiseError = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or Sets whether to Handle Runtime Exceptions
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public Property HandleExceptions() As Boolean
        Get
            Return l_HandleExceptions
        End Get
        Set(ByVal value As Boolean)
            l_HandleExceptions = value
        End Set
    End Property

    ''' <summary>
    ''' Gets the last ERR description
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LastErrDescription() As String
        Get
            Return ieErrDescription
        End Get
    End Property
    ''' <summary>
    ''' Gets the last ERR number
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LastErrNumber() As Integer
        Get
            Return ieCodeValue
        End Get
    End Property
    ''' <summary>
    ''' Gets the last ERR source
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LastErrSource() As String
        Get
            Return ieErrSource
        End Get
    End Property
    ''' <summary>
    ''' Gets the last runtime exception
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property LastException() As Exception
        Get
            Return ere
        End Get
    End Property
    ''' <summary>
    ''' Gets or Sets the unique key used to identify this object within a collection type
    ''' </summary>
    ''' <remarks>This key must be unique.</remarks>
    <Browsable(False), XmlIgnore()> _
    Public Property ItemKey() As String
        Get
            ' Nothing here enforces the uniqueness that the remarks require; the collection that
            ' uses the key has to enforce it.
            Return l_ItemKey
        End Get
        Set(ByVal value As String)
            l_ItemKey = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or Sets the Tag property (can contain any information to tag this object)
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public Property Tag() As Object
        Get
            Return _Tag
        End Get
        Set(ByVal value As Object)
            _Tag = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets whether the data for this object is considered "Dirty" or modified and needs to be saved.
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public Property IsDirty() As Boolean
        Get
            Return l_DirtyFlag
        End Get
        Set(ByVal value As Boolean)

            If Me.OnDirtyEvent Then
                If value = False Then
                    ' Clearing never raises an event, so Dirty only ever signals a change to True.
                    Me.SetIsDirty(False)
                Else
                    ' The flag is set before the event so Dirty handlers read IsDirty as True, and
                    ' it is set again afterwards so a handler that clears it does not win.
                    l_DirtyFlag = True
                    Me.OnDirty()
                    l_DirtyFlag = value
                End If
            Else
                'only clear the flag and not bubble the event changes
                l_DirtyFlag = value
            End If

        End Set
    End Property
    ''' <summary>
    ''' Gets or Sets whether the data for this object is considered "Changed" or modified and needs to be saved.
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public Property IsChanged() As Boolean
        Get
            Return l_IsChangedFlag
        End Get
        Set(ByVal value As Boolean)

            If Me.OnDirtyEvent Then
                If value = False Then
                    ' Clearing never raises an event, so Changed only ever signals a change to
                    ' True.
                    Me.SetIsChanged(False)
                Else
                    ' The flag is set before the event so Changed handlers read IsChanged as True,
                    ' and it is set again afterwards so a handler that clears it does not win.
                    l_IsChangedFlag = True
                    Me.OnChanged()
                    l_IsChangedFlag = value
                End If
            Else
                'only clear the flag and not bubble the event changes
                l_IsChangedFlag = value
            End If

        End Set
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Sets the Dirty state at the parent level of the class only
    ''' </summary>
    Public Sub SetIsDirty(Optional ByVal pState As Boolean = True, Optional ByVal pAllProperties As Boolean = False)

        ' Unlike the IsDirty setter, this ignores OnDirtyEvent: passing True always raises Dirty.
        If Not pState Then

            l_DirtyFlag = False

        Else

            l_DirtyFlag = True
            Me.OnDirty()

        End If

    End Sub

    ''' <summary>
    ''' Sets the IsDirty flag status to False
    ''' </summary>
    Public Sub SetIsClean()

        Me.SetIsDirty(False)

    End Sub

    ''' <summary>
    ''' Sets the Changed state at the parent level of the class only
    ''' </summary>
    Public Sub SetIsChanged(Optional ByVal pState As Boolean = True, Optional ByVal pAllProperties As Boolean = False)


        ' Unlike the IsChanged setter, this ignores OnDirtyEvent: passing True always raises
        ' Changed.
        If Not pState Then

            l_IsChangedFlag = False

        Else

            l_IsChangedFlag = True
            Me.OnChanged()

        End If

    End Sub


    ''' <summary>
    ''' Creates an exact duplicate of all properties of the given Object
    ''' </summary>
    Public Function CopyObject() As EngineClassBase

        'deep copy
        Return Me.DeepCopy()

    End Function

    ''' <summary>
    ''' Copy the current object by cloning its properties to another object
    ''' </summary>
    ''' <remarks>Makes a shallow copy of class by creating a new object with the exact values as the original</remarks>
    <ObfuscationAttribute(ApplyToMembers:=False)> _
    Public Function ShallowCopy() As EngineClassBase

        'perform shallow copy here
        Return DirectCast(Util.ShallowClone(Me), EngineClassBase)

    End Function
    ''' <summary>
    ''' Copy the current object by cloning its properties to another object
    ''' </summary>
    ''' <remarks>Makes a deep copy by deep coping the properties of the class to the new object (no reference any longer)</remarks>
    <ObfuscationAttribute(ApplyToMembers:=False)> _
    Public Function DeepCopy() As EngineClassBase

        'perform deep copy here
        Return DirectCast(Me.DeepClone(), EngineClassBase)

    End Function

    ''' <summary>
    ''' Copy the current object by cloning its properties to another object
    ''' </summary>
    Public Overridable Sub CopyProperties(ByVal Dest As EngineClassBase, Optional ByVal pDirty As Boolean = False)

        ' Both SetIsDirty calls act on Dest: the copy ends dirty only when pDirty asks for it, and
        ' the source keeps its own state.
        Dest.SetIsDirty(False, True)
        Util.CloneProperties(Me, Dest)
        Dest.SetIsDirty(pDirty, True)

    End Sub
    ''' <summary>
    ''' Copys the properties of the source object to the destination object
    ''' </summary>
    ''' <typeparam name="T1">Source object type</typeparam>
    ''' <typeparam name="T2">Destination object type</typeparam>
    ''' <param name="src">Source object</param>
    ''' <param name="dest">Destination object</param>
    Public Sub CopyProperties(Of T1, T2)(ByVal src As T1, ByVal dest As T2)

        CopyExtensions.CopyProperties(Of T1, T2)(src, dest)

    End Sub

    ''' <summary>
    ''' Copy the current object's properties to another object without cloning the actual class type of the destination object
    ''' </summary>
    <ObfuscationAttribute(ApplyToMembers:=False)> _
    Public Shared Sub CloneProperties(ByVal src As Object, ByVal dest As Object)

        CopyExtensions.CopyProperties(src, dest)

    End Sub

    ''' <summary>
    ''' Copys the current class properites to a new class
    ''' </summary>
    Public Overridable Function CopyProperties(Optional ByVal pDirty As Boolean = False) As EngineClassBase

        ' The runtime type needs a public parameterless constructor, and creating it raises
        ' Clearing like any other construction.
        Dim retVal As EngineClassBase = Activator.CreateInstance(Me.ClassType)

        Me.CopyProperties(retVal, pDirty)

        Return retVal

    End Function

    ''' <summary>
    ''' Returns the property names to string
    ''' </summary>
    ''' <param name="pDelim">Default delimiter = ","</param>
    ''' <param name="pAltDelim">Default alt delimiter is a double quote</param>
    ''' <returns>String containing the delimited Property Names</returns>
    Public Function GetPropertyNames(Optional ByVal pDelim As String = ",", Optional ByVal pAltDelim As String = """", Optional ByVal fIncludeKey As Boolean = False) As String
        Dim retString As String = ""
        Dim retHidden As New ArrayList
        Dim cHidden As HiddenPropCollection = GetHiddenProperties(Me.ClassType)
        Dim hp As HiddenProperty
        Dim i As Integer

        Dim sProperty As PropertyInfo
        For Each sProperty In Me.Properties

            If cHidden.Contains(sProperty.Name) Then

                hp = DirectCast(cHidden.Item(sProperty.Name), HiddenProperty)
                ' Every level adds the same "TypeName.Property" string, and the Contains check
                ' keeps only one copy per hidden property.
                For i = 1 To hp.Levels
                    Dim retName As String = Me.TypeClassName
                    If retName <> String.Empty Then retName &= "."
                    retName &= sProperty.Name
                    If Not retHidden.Contains(retName) Then
                        retHidden.Add(retName)
                    End If
                Next

                Continue For

            End If

            ' Each name is wrapped in pAltDelim. With the defaults, properties A and B give
            ' "A","B". IIf evaluates both branches, which is harmless here.
            retString &= IIf(retString = String.Empty, String.Empty, pDelim) & pAltDelim & sProperty.Name & pAltDelim
        Next

        For Each strHidden As String In retHidden
            ' Each recorded hidden name is removed from the whole output string by plain text
            ' replacement.
            retString = Replace(retString, strHidden, "")
        Next

        Return retString

    End Function

    ''' <summary>
    ''' Returns the current object properites as a delimited csv string (used to export to csv)
    ''' </summary>
    ''' <returns>Returns CSV String</returns>
    Public Overridable Function PropertiesToCSV(Optional ByVal fIncludeKey As Boolean = False) As String

        Dim retValue As String = ""
        Dim retHidden As New ArrayList
        Dim cHidden As HiddenPropCollection = GetHiddenProperties(Me.ClassType)
        Dim hp As HiddenProperty
        Dim i As Integer

        For Each sProperty As PropertyInfo In Me.Properties

            If cHidden.Contains(sProperty.Name) Then

                hp = DirectCast(cHidden.Item(sProperty.Name), HiddenProperty)
                For i = 1 To hp.Levels
                    Dim retName As String = Me.TypeClassName
                    If retName <> String.Empty Then retName &= "."
                    retName &= sProperty.Name
                    If Not retHidden.Contains(retName) Then
                        retHidden.Add(retName)
                    End If
                Next

                Continue For

            End If

            ' Values are wrapped in double quotes and joined with commas in the same property
            ' order as GetPropertyNames, so a header row and its value rows line up. A Nothing
            ' value becomes "".
            retValue &= CStr(IIf(retValue = String.Empty, "", ",")) & """" & PropertyValueToString(sProperty.GetValue(Me, Nothing)) & """"

        Next

        For Each strHidden As String In retHidden
            retValue = Replace(retValue, strHidden, "")
        Next

        Return retValue

    End Function

    ''' <summary>
    ''' Converts a property value to text: CStr where it applies, ToString otherwise
    ''' </summary>
    Private Shared Function PropertyValueToString(ByVal value As Object) As String
        If value Is Nothing OrElse TypeOf value Is IConvertible OrElse TypeOf value Is Char() Then Return CStr(value)
        Return value.ToString()
    End Function

    ''' <summary>
    ''' Returns a string containing the property values of the current object, separated by the specified delimter (no character delimiter)
    ''' </summary>
    ''' <param name="pDelim">Delimiter. Default is ";"</param>
    Public Overridable Function PropertiesToString(Optional ByVal pDelim As String = ";", Optional ByVal fIncludeKey As Boolean = False) As String

        Dim retValue As String = ""
        ' CR and LF are stripped from the delimiter and from string values so each object yields a
        ' single line. With Name = "a" CrLf "b", Count = 3 and ";", the output is "ab";3.
        Dim delim As String = pDelim.Replace(vbCrLf, "")
        delim = delim.Replace(vbCr, "")
        delim = delim.Replace(vbLf, "")

        For Each sProperty As PropertyInfo In Me.Properties

            Select Case sProperty.PropertyType.Name

                Case "String"

                    Dim sp As String = Util.IsNull(sProperty.GetValue(Me, Nothing), String.Empty)
                    sp = sp.Replace(vbCrLf, "")
                    sp = sp.Replace(vbLf, "")
                    sp = sp.Replace(vbCr, "")

                    ' Only String-typed properties are quoted; embedded quotes are kept as they
                    ' are.
                    retValue &= String.Concat(IIf(retValue = String.Empty, String.Empty, delim).ToString, String.Concat("""", sp, """"))

                Case Else

                    ' Non-string values go through CStr where it applies and ToString otherwise;
                    ' Nothing becomes an empty string.
                    retValue &= CStr(IIf(retValue = String.Empty, String.Empty, delim)) & PropertyValueToString(sProperty.GetValue(Me, Nothing))

            End Select


        Next


        Return retValue

    End Function


    ''' <summary>
    ''' Returns a XML string representing the current class object properties
    ''' </summary>
    ''' <param name="pSortDelim">String - Default is empty</param>
    ''' <returns>String</returns>
    Public Overridable Function PropertiesToXML(Optional ByVal pSortDelim As String = "", Optional ByVal pSerializeHiddenObjects As Boolean = False) As String

        'create the xml document
        Dim retXML As XmlDocument = Nothing
        ' Both parameters go unread; the output is the XML of Serialize.
        retXML = Me.Serialize.GetXMLDocument

        Return retXML.InnerXml()

    End Function

    ''' <summary>
    ''' Serializes the current class to a XML string
    ''' </summary>
    Public Overridable Function Serialize() As String
        ' All base-class properties are XmlIgnore, so the XML holds only the properties that
        ' derived classes declare without that attribute.
        Return UtilityLib.Extensions.SerializationExtensions.Serialize(Of EngineClassBase)(Me)
    End Function
    ''' <summary>
    ''' Serializes the provided object to a XML string
    ''' </summary>
    <ObfuscationAttribute(ApplyToMembers:=False)> _
    Public Shared Function Serialize(ByVal o As Object) As String
        Return UtilityLib.Extensions.SerializationExtensions.Serialize(o)
    End Function
    ''' <summary>
    ''' Serializes the current class to a XML string
    ''' </summary>
    Public Overridable Function Serialize(ByVal settings As System.Xml.XmlWriterSettings) As String
        Return UtilityLib.Extensions.SerializationExtensions.Serialize(Of EngineClassBase)(Me, settings)
    End Function
    ''' <summary>
    ''' Serializes the provided object to a XML string
    ''' </summary>
    <ObfuscationAttribute(ApplyToMembers:=False)> _
    Public Shared Function Serialize(ByVal o As Object, ByVal settings As System.Xml.XmlWriterSettings) As String
        Return UtilityLib.Extensions.SerializationExtensions.Serialize(o, settings)
    End Function
    ''' <summary>
    ''' Serializes the current class using the specified encoding
    ''' </summary>
    Public Overridable Function Serialize(ByVal writer As System.Text.Encoding) As String
        Return UtilityLib.Extensions.SerializationExtensions.Serialize(Of EngineClassBase)(Me, writer)
    End Function
    ''' <summary>
    ''' Serializes the current class to a file
    ''' </summary>
    Public Overridable Function Serialize(ByVal file As String) As String
        ' A String argument binds here, not to the shared Serialize(Object), so a call with a
        ' string writes to that file path.
        Return UtilityLib.Extensions.SerializationExtensions.Serialize(Of EngineClassBase)(Me, file)
    End Function
    ''' <summary>
    ''' Serializes the current class to a file using specified encoding
    ''' </summary>
    Public Overridable Function Serialize(ByVal file As String, ByVal encoding As System.Text.Encoding) As String
        Return UtilityLib.Extensions.SerializationExtensions.Serialize(Of EngineClassBase)(Me, file, encoding)
    End Function

    ''' <summary>
    ''' Serializes and returns a device specific xml string based on the type of class inheriting the base class
    ''' </summary>
    Public Overridable Function SerializeMe(Optional ByVal pWebServer As String = "", Optional ByVal pKey As String = "", Optional ByVal pDomain As String = "") As String
    End Function

    ''' <summary>
    ''' Deserializes an xml string into the current class
    ''' </summary>
    Public Overridable Function DeserializeFile(ByVal file As String) As Object

        ' This overload reads the file as UTF-32. A file written in any other encoding needs the
        ' two-argument overload.
        Return Me.DeserializeFile(file, Encoding.UTF32)

    End Function

    ''' <summary>
    ''' Deserializes an xml string into the current class
    ''' </summary>
    Public Overridable Function DeserializeFile(ByVal file As String, ByVal encoding As Encoding) As Object

        ' A missing file returns Nothing instead of throwing.
        If Not IO.File.Exists(file) Then Return Nothing
        Return Me.Deserialize(GetFileContents(file, encoding))

    End Function

    ''' <summary>
    ''' Deserializes an xml string into the current class
    ''' </summary>
    Public Overridable Function Deserialize(ByVal xml As String) As Object

        Return Util.Deserialize(xml, Me)

    End Function
    ''' <summary>
    ''' Deserialzes the current object from an XmlDocument
    ''' </summary>
    Public Overridable Function Deserialize(ByVal xml As System.Xml.XmlDocument) As Object

        Return Util.Deserialize(xml, Me)

    End Function
    ''' <summary>
    ''' Deserializes the current class from a given text reader
    ''' </summary>
    ''' <param name="reader">TextReader instance</param>
    Public Overridable Function Deserialize(ByVal reader As System.IO.TextReader) As Object

        Dim xml As XmlTextReader = New XmlTextReader(reader)
        ' A document that contains a DOCTYPE throws an XmlException instead of being processed.
        xml.DtdProcessing = DtdProcessing.Prohibit
        ' A new object of the runtime type is returned; this instance is not filled in. The type
        ' needs a public parameterless constructor for XmlSerializer.
        Dim x As XmlSerializer = New XmlSerializer(Me.ClassType)

        Return x.Deserialize(xml)

    End Function
    ''' <summary>
    ''' Deserializes the supplied object (generic) from a given text reader
    ''' </summary>
    ''' <param name="o">Object to deserialize (define variable type)</param>
    ''' <param name="reader">TextReader instance</param>
    <ObfuscationAttribute(ApplyToMembers:=False)> _
    Public Shared Function Deserialize(ByVal o As Object, ByVal reader As System.IO.TextReader) As Object

        Dim xml As XmlTextReader = New XmlTextReader(reader)
        xml.DtdProcessing = DtdProcessing.Prohibit
        ' o only supplies the type; passing Nothing throws before anything is read.
        Dim x As XmlSerializer = New XmlSerializer(o.GetType)

        Return x.Deserialize(xml)

    End Function
    ''' <summary>
    ''' Deserializes a given object type from a given reader
    ''' </summary>
    ''' <param name="type">Object type to deserialize to</param>
    ''' <param name="reader">Textreader instance</param>
    <ObfuscationAttribute(ApplyToMembers:=False)> _
    Public Shared Function Deserialize(ByVal type As System.Type, ByVal reader As System.IO.TextReader) As Object

        Dim xml As XmlTextReader = New XmlTextReader(reader)
        xml.DtdProcessing = DtdProcessing.Prohibit
        Dim x As XmlSerializer = New XmlSerializer(type)

        Return x.Deserialize(xml)

    End Function

    ''' <summary>
    ''' Deserializes an XML file string into a class object
    ''' </summary>
    ''' <param name="file">File name (xml) to deserialize</param>
    Public Overridable Function DeSerializeMe(ByVal file As String) As EngineClassBase

    End Function


    ''' <summary>
    ''' Creates a same type duplicate of all properties of the given Object. Useful to recreate the 
    ''' exact instance type passing the object property values and create a duplicate Object type.
    ''' </summary>
    <ObfuscationAttribute(ApplyToMembers:=False)> _
    Public Overridable Function DeepClone() As Object

        Return Util.DeepClone(Me)

    End Function
    Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
        ' ICloneable.Clone goes through DeepClone, not through the public Clone method, which
        ' calls Util.Clone.
        Return Me.DeepClone
    End Function

    ''' <summary>
    ''' Creates a duplicate of the current class object
    ''' </summary>
    <ObfuscationAttribute(ApplyToMembers:=False)> _
    Public Overridable Function ShallowClone() As EngineClassBase

        Return Util.ShallowClone(Me)

    End Function

    ''' <summary>
    ''' Shallow clone of the current class object
    ''' </summary>
    ''' <param name="obj">Caller supplied in the method</param>
    <ObfuscationAttribute(ApplyToMembers:=False)> _
    Public Shared Function ShallowClone(ByVal obj As Object) As Object

        Return Util.ShallowClone(obj)

    End Function

    ''' <summary>
    ''' Gets or sets a value that indicates the current object is different from the provided object
    ''' </summary>
    <ObfuscationAttribute(ApplyToMembers:=False)> _
    Public Shared Function IsDifferent(ByVal a As Object, ByVal b As Object, Optional ByVal fIgnoreIsDirty As Boolean = False) As Boolean

        'compares the properties within the two classes and returns True if there are any differences between them

        Return Util.IsDifferent(a, b, fIgnoreIsDirty)

    End Function
    ''' <summary>
    ''' Gets or sets a value that indicates the current object is different from the provided object
    ''' </summary>
    <ObfuscationAttribute(ApplyToMembers:=False)> _
    Public Overridable Function IsDifferent(ByVal b As Object, Optional ByVal fIgnoreIsDirty As Boolean = False) As Boolean

        Return Util.IsDifferent(Me, b, fIgnoreIsDirty)

    End Function

    ''' <summary>
    ''' Returns True if property exists
    ''' </summary>
    <ObfuscationAttribute(ApplyToMembers:=False)> _
    Public Function HasProperty(ByVal name As String) As Boolean

        Return Util.HasProperty(Me, name)

    End Function

    ''' <summary>
    ''' Copy the current object by cloning its properties to another object
    ''' </summary>
    <ObfuscationAttribute(ApplyToMembers:=False)> _
    Public Function CopyMe() As Object

        Return Util.CopyProperties(Me)

    End Function
    ''' <summary>
    ''' Copy the current object by cloning its properties to another object
    ''' </summary>
    <ObfuscationAttribute(ApplyToMembers:=False)> _
    Public Shared Function CopyProperties(ByVal o As Object) As Object

        Return Util.CopyProperties(o)

    End Function

    ''' <summary>
    ''' Converts an object of one type to the prescribed type T
    ''' </summary>
    ''' <param name="o">Object to convert</param>
    Public Shared Function ConvertTo(Of T As New)(ByVal o As Object) As T

        Dim retObject As New T()
        ' T is created first with its parameterless constructor, and the values of o are then
        ' copied onto it.
        Copy(Of T)(o, retObject)
        Return retObject

    End Function
    ''' <summary>
    ''' This is not the ICloneable implementation.
    ''' </summary>
    Public Function Clone() As Object

        Return Util.Clone(Me)

    End Function
    ''' <summary>
    ''' Clones the current object into a copy
    ''' </summary>
    Public Shared Function Clone(ByVal o As Object, Optional ByVal flagsRange As System.Reflection.BindingFlags = Nothing) As Object

        ' Leaving flagsRange out passes BindingFlags.Default (0) on to Util.Clone.
        Return Util.Clone(Of Object)(o, flagsRange)

    End Function
    ''' <summary>
    ''' Clones the current object into a copy
    ''' </summary>
    Public Shared Function Clone(Of T As New)(ByVal o As Object, Optional ByVal flagsRange As System.Reflection.BindingFlags = Nothing) As T

        Return Util.Clone(Of T)(o, flagsRange)

    End Function
#End Region

#Region " Adonet Providers Methods "

    <ObfuscationAttribute(ApplyToMembers:=False)> _
    Public Sub SetError(Optional ByVal pError As ErrObject = Nothing, _
                        Optional ByVal pMethod As String = "", _
                        Optional ByVal pRaise As Boolean = False)

        ' With no argument, the global Err object of the current call is recorded.
        If pError Is Nothing Then pError = Err

        ' With HandleExceptions False nothing is recorded and nothing is raised, even when pRaise
        ' is True.
        If Not Me.HandleExceptions Then Exit Sub

        With pError

            ieCodeValue = .Number
            ieErrDescription = .Description
            ieErrSource = .Source

            If pRaise Or Me.RaiseError Then
                ' Re-raises with the same number, source and description that were just recorded.
                Err.Raise(.Number, .Source, .Description)
            End If

        End With

    End Sub

    Public Sub SetException(ByVal e As System.Exception, Optional ByVal pMethod As String = "")

        Dim errmsg As String = e.Message
        ere = e

        ' The exception is always kept in LastException, but the Err-style fields are filled only
        ' when HandleExceptions is True. The code is 0 because an Exception carries no Err number.
        If l_HandleExceptions Then
            ieCodeValue = 0
            ieErrDescription = errmsg
            ieErrSource = e.Source
        End If
        ' This rethrows whether or not HandleExceptions is set, which is the reverse of SetError.
        ' Throw e starts a new stack trace here.
        If l_RaiseError Then Throw e

    End Sub

#End Region

End Class
#End Region


End Namespace
