' Offers the names of the Functions enum as a fixed set of choices for a string property in a
' property grid. LoadList fills the shared array from the enum, and GetStandardValues hands that
' array to the editor, so LoadList must run first for the list to hold the names.
Imports System
Imports System.Xml.Serialization

Namespace DataReportEngine
Public Class FieldFunctionsList
    Inherits System.ComponentModel.StringConverter

    ''' <summary>
    ''' Shared by every instance, so one LoadList call serves all converters, and the Values setter
    ''' can replace the list wholesale.
    ''' </summary>
    Private Shared values_ As String()
    <XmlIgnore()> _
    Public Shared Property Values() As String()
        Get
            Return values_
        End Get
        Set(ByVal Value As String())
            values_ = Value
        End Set
    End Property

    ''' <summary>
    ''' Only member names reach the list, so renaming a member changes the offered text; None is 0
    ''' and the others count up from 1.
    ''' </summary>
    Enum Functions As Long
        None = 0

        File_Size
        File_Name
        File_Name_Without_Extension
        File_Extension
        File_Location

        Expression_Evaluator

        HTML_To_Text
        Text_To_HTML
        Extract_Links
        Extract_EMails
        Link_Count
        EMail_Count
        Domain_From_URL
        IP_From_Host
        Host_From_IP
        Content_Length

        Latitude
        Longitude
        LatLong

        HTML_Encode
        HTML_Decode

        Printable_Chars

        Unix_Epoch_To_DateTime

        Text_To_Hexadecimal
        Text_To_Octal
    End Enum

    Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Return New StandardValuesCollection(values_)
    End Function
    Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Exclusive limits the editor to these names rather than free text.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Shared Sub LoadList()
        values_ = [Enum].GetNames(GetType(Functions))
    End Sub
End Class
End Namespace
