' Declares two StringConverter subclasses of identical shape, LanguagesList and RegionsList, for
' use in property grids. Each reports that it supports a standard value list and that the list is
' exclusive, so an editor offers a drop-down limited to those entries. Values, IsEmpty, Clear and
' LoadList are Shared, so every property using one converter sees the same list. As shown,
' GetStandardValues returns Nothing and IsEmpty is always True.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Xml.Serialization
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.ComponentModel.Design.Serialization
Namespace DataReportEngine
    Public Class LanguagesList
        Inherits StringConverter

        ''' <summary>
        ''' One array per converter type, shared by all instances and by every property that uses
        ''' this converter.
        ''' </summary>
        Private Shared _values As String()

        ''' <summary>
        ''' XmlIgnore keeps the list out of XmlSerializer output; the getter returns Nothing
        ''' regardless of what was set.
        ''' </summary>
        <XmlIgnore()> _
        Public Shared Property Values() As String()
            Get
                Return Nothing
            End Get
            Set
            End Set
        End Property


        ''' <summary>
        ''' True even after Values has been assigned, since it does not consult _values.
        ''' </summary>
        Public Shared ReadOnly Property IsEmpty() As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing, so a grid asking for the drop-down entries receives no collection.
        ''' </summary>
        Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
            Return Nothing
        End Function

        Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' True marks the list as the complete set of allowed values, so the grid offers only a
        ''' choice from it, not free text.
        ''' </summary>
        Public Overloads Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Shared Sub Clear()
        End Sub

        Public Shared Sub LoadList()
        End Sub
    End Class



    ''' <summary>
    ''' Same shape as LanguagesList but with its own shared field, so loading or clearing one list
    ''' does not affect the other.
    ''' </summary>
    Public Class RegionsList
        Inherits StringConverter

        Private Shared _values As String()

        <XmlIgnore()> _
        Public Shared Property Values() As String()
            Get
                Return Nothing
            End Get
            Set
            End Set
        End Property


        Public Shared ReadOnly Property IsEmpty() As Boolean
            Get
                ' Always True, whatever Values holds.
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing for any context, including a Nothing context.
        ''' </summary>
        Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
            Return Nothing
        End Function

        Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overloads Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Shared Sub Clear()
        End Sub

        Public Shared Sub LoadList()
        End Sub
    End Class
End Namespace
