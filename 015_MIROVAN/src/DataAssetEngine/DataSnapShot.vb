Imports System.ComponentModel
Imports System.Xml
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataEngine.Core

Namespace DataAssetEngine

    ''' <summary>
    ''' The Data Snapshot Class.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class DataSnapshot
        Inherits EngineDataClassBase

        ''' <summary>
        ''' Gets or sets the Command Text.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <[ReadOnly](True)> _
        Public Overrides Property CommandText As String

        ''' <summary>
        ''' Gets or sets the Result XML.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Browsable(False)> _
        Public Property ResultXML As String '  All text in an XML Column.

        ''' <summary>
        ''' Gets or sets the Result XSD.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Browsable(False)> _
        Public Property ResultXSD As String '  All text in an XML Column.

        ''' <summary>
        ''' Gets or sets the Date Stamp.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <[ReadOnly](True)> _
        Public Overloads Property DateStamp As Date

        ''' <summary>
        ''' Gets the Data Row Data Items.
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub GetRowDataItems()
            ' No snapshot values are read here, so CommandText, ResultXML, ResultXSD and DateStamp
            ' are persisted only as far as the base class handles them.
            With Me
                '  Call the Base Method.
                MyBase.GetRowDataItems()
            End With
        End Sub

        ''' <summary>
        ''' Sets the Data Row Data Items.
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub SetRowDataItems()
            ' This mirrors GetRowDataItems and writes no snapshot-specific keys, so any new
            ' property needs a matching line in both methods.
            With Me
                '  Call the Base Method.
                MyBase.SetRowDataItems()
            End With
        End Sub

    End Class

End Namespace
