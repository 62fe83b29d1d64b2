#Region " Imports "

Imports System.ComponentModel

#End Region

#Region "--- 2.) DataColumnFormat Class --------------------- "

''' <summary>
''' The TypeConverter attribute makes the property grid show this format as an expandable item
''' with its own properties. The Editor attribute supplies the drop-down or dialog editor.
''' </summary>
<Serializable(), LicenseProvider(GetType(MIROVAN.Security.MirovanLicenseProvider)), Editor(GetType(DataFormattingEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(DataColumnFormatPropertiesConverter))> Public Class DataColumnFormat

    Inherits DataReportEngine.ReportBaseDataFormat

    Private m_Enabled As Boolean

    ''' <summary>
    ''' This runs once before the type is first used. If the license check fails, the type
    ''' cannot be initialized and every later use of it fails.
    ''' </summary>
    Shared Sub New()

        LicenseManager.Validate(GetType(DataColumnFormat))

    End Sub

    <Category("Data Formatting"), Description("Enables the Data Formatting on the Data Column."), DisplayName("Enabled")> Public Property Enabled As Boolean
        Get
            Return m_Enabled
        End Get
        Set(value As Boolean)
            m_Enabled = value
        End Set
    End Property

End Class

#Region "    --- 2.4.) DataColumnPropertiesConverter Class --- "

' --- 2.x.) DataColumnPropertiesConverter Class
<LicenseProvider(GetType(MIROVAN.Security.MirovanLicenseProvider))> Public Class DataColumnFormatPropertiesConverter

    Inherits ExpandableObjectConverter

    ''' <summary>
    ''' This is the same one-time license check as the format class, so the grid cannot build
    ''' this converter without a valid license.
    ''' </summary>
    Shared Sub New()

        LicenseManager.Validate(GetType(DataColumnFormatPropertiesConverter))

    End Sub

    ''' <summary>
    ''' Initializes a new instance of the <see cref="DataColumnFormatPropertiesConverter"></see> class. 
    ''' </summary>
    Public Sub New()

        MyBase.New()

    End Sub

    ''' <summary>
    ''' Returns whether this converter can convert an object of the given type to the type of this converter, using the specified context.
    ''' </summary>
    ''' <param name="context">An <see cref="ITypeDescriptorContext"></see> that provides a format context.</param>
    ''' <param name="sourceType">A <see cref="Type"></see> that represents the type you want to convert from.</param>
    ''' <returns>
    '''   <c>true</c> if this converter can be used to convert from the source type; otherwise, <c>false</c>.
    ''' </returns>
    Public Overloads Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean

        ' Only an existing DataColumnFormat is accepted as a source. Text typed into the grid
        ' row is refused, so the item is changed only through its sub-properties or the
        ' editor.
        If (Not sourceType Is GetType(DataColumnFormat)) Then
            Return False
        End If

        Return True

    End Function
    ''' <summary>
    ''' Returns whether this converter can convert the object to the specified type, using the specified context.
    ''' </summary>
    ''' <param name="context">An <see cref="ITypeDescriptorContext"></see> that provides a format context.</param>
    ''' <param name="destinationType">A <see cref="Type"></see> that represents the type to which you want to convert.</param>
    ''' <returns>
    '''   <c>true</c> if this converter can be used to convert to the specified type; otherwise, <c>false</c>.
    ''' </returns>
    Public Overloads Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean

        If (destinationType Is GetType(DataColumnFormat)) Then
            Return True
        End If

        Return MyBase.CanConvertTo(context, destinationType)

    End Function
    ''' <summary>
    ''' Converts the given object to the specified type, using the specified context and culture information.
    ''' </summary>
    ''' <param name="context">An <see cref="ITypeDescriptorContext"></see> that provides a format context.</param>
    ''' <param name="culture">A <see cref="Globalization.CultureInfo"></see>. If <c>null</c> is passed, the current culture is assumed.</param>
    ''' <param name="value">The <see cref="DataColumnFormat"></see> to convert.</param>
    ''' <param name="destinationType">The <see cref="Type"></see> to convert the <paramref name="value"></paramref> to.</param>
    ''' <returns>An <see cref="Object"></see> that represents the converted value.</returns>
    Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object

        ' Only the String destination produces a value. Any other destination type, or a value
        ' that is not a DataColumnFormat, returns Nothing rather than throwing.
        Dim v_DataColumnFormat As DataColumnFormat = Nothing

        ' - Convert to String
        If (destinationType Is GetType(System.String) AndAlso TypeOf (value) Is DataColumnFormat) Then
            v_DataColumnFormat = CType(value, DataColumnFormat)
            ' This text appears on the collapsed row in the property grid.
            Return v_DataColumnFormat.ToString()
        End If

        Return Nothing

    End Function

End Class

#End Region

#End Region
