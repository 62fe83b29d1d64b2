' Supplies the names of installed font families as a fixed list of choices for string properties
' edited through this type converter. The names are loaded into a shared array the first time
' Fonts is read and are then reused by every instance. Calling LoadList again replaces the array
' with a new snapshot.
#Region " Imports "

Imports System.ComponentModel
Imports System.Xml.Serialization

#End Region

''' <summary>Defines the standard collection and behaviors for Font lists.</summary>
<LicenseProvider(GetType(Global.Licensing.ComponentLicenseProvider))> _
Public Class FontList
    Inherits StringConverter

#Region " Implementation: Fields "

    ''' <summary>
    ''' This is Nothing until the first load, and Fonts uses that as its not-yet-loaded signal.
    ''' </summary>
    Private Shared _fonts As String()

#End Region

#Region " Implementation: Constructors "

    Public Sub New()

    End Sub

#End Region

#Region " Implementation: Properties "

    <XmlIgnore()> Public Shared ReadOnly Property Fonts() As String()
        Get
            If _fonts Is Nothing Then
                LoadList()
            End If
            Return _fonts
        End Get
    End Property

#End Region

#Region " Implementation: Methods - (Public) "

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection

        ' All instances offer the same shared names, and the first call triggers the load.
        Return New StandardValuesCollection(Fonts)

    End Function

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean

        Return True

    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean

        ' Returning True makes the list exclusive, so editors offer only these names.
        Return True

    End Function

#End Region

#Region " Implementation: Methods - (Shared) "

    Public Shared Sub LoadList()

        Using installed As New System.Drawing.Text.InstalledFontCollection()
            ' Only the family names are kept, and Using disposes the collection after they are
            ' copied.
            _fonts = installed.Families.Select(Function(f) f.Name).ToArray()
        End Using

    End Sub

    Friend Shared Function IsLicenseValid() As Boolean

        Return True

    End Function

    Friend Shared Function IsFontEditingAllowed() As Boolean

        Return True

    End Function

#End Region

End Class
