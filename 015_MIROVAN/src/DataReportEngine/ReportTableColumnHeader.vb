#Region " Option Statements "

Option Explicit On
Option Strict On
Option Infer Off

#End Region

#Region " Imports Statements "

Imports System.ComponentModel

#End Region

Namespace DataReportEngine

#Region " Report Table Column Header Entity Class "

  ''' <summary>
  ''' Report Table Column Header Class
  ''' </summary>
  <Serializable()> _
  <TypeConverter(GetType(ReportTableColumnHeaderPropertiesConverter))> _
  Public Class ReportTableColumnHeader
    Inherits ReportTableColumnStyling

#Region " Constructors "

    ''' <summary>
    ''' Default Constructor
    ''' </summary>
    Public Sub New()

      ' initialize the base class
      MyBase.New()

    End Sub

    ''' <summary>
    ''' Overloaded Constructor
    ''' </summary>
    ''' <param name="name">String Name of the style</param>
    ''' <param name="size">Single Font Size</param>
    ''' <param name="fStyle">Font Style Object</param>
    Public Sub New(ByVal name As String,
                   ByVal size As Single,
                   ByVal fStyle As System.Drawing.FontStyle)

      ' initialize the base class
      MyBase.New(name, size, fStyle)

    End Sub

#End Region

  End Class

#End Region

End Namespace
