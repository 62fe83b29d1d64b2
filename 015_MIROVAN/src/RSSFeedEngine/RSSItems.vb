' Collects the RSSItem objects of one feed on top of EngineCollectionBase(Of RSSItem) and is
' marked serializable. The FeedRSS back-reference is excluded from XML serialization by XmlIgnore
' and from the designer by Browsable(False). As written, its getter returns Nothing and its setter
' ignores the value.
Option Compare Text

Imports System.Xml
Imports System.Xml.Serialization
Imports MIROVAN.XmlEditor
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports RSSGlobals


Namespace RSSFeedEngine
<Serializable()> _
Public Class RSSItems : Inherits EngineCollectionBase(Of RSSItem)

#Region " Private vars "
  Private _RSSFeed As FeedRSS
  Private bDirty As Boolean  'is this record dirty - aka has changed with respect to disk.
#End Region


#Region " RSSFeeds "

  <Browsable(False), XmlIgnore()> _
  Public Property FeedRSS() As FeedRSS
    Get
      Return Nothing
    End Get
    Set(ByVal value As FeedRSS)

    End Set
  End Property

#End Region


#Region " Public Code "
  ''' <summary>
  ''' Every Add and Insert overload returns Nothing, so callers get no item back to fill in.
  ''' </summary>
  Public Function Add() As RSSItem
    Return Nothing
  End Function

  Public Function Insert() As RSSItem
    Return Nothing
  End Function

  Public Function Add(ByVal item As RSSItem) As RSSItem
    Return Nothing
  End Function
#End Region

#Region " XML Load "


  ''' <summary>
  ''' Both AddXML overloads return True without reading their input.
  ''' </summary>
  Public Function AddXML(ByVal xmlText As String) As Boolean
    Return True
  End Function


  Public Function AddXML(ByVal node As XmlNode) As Boolean
    Return True
  End Function
#End Region

#Region " GetHTML "
  Public Function GetHTML() As String
    Return Nothing
  End Function
#End Region

#Region " GetXML "
  Public Function GetXML() As String
    Return Nothing
  End Function

  ''' <summary>
  ''' Returns 0 whatever statuses the items hold.
  ''' </summary>
  Public Function GetNewItemsCount() As Integer
    Return 0
  End Function

#End Region
End Class
End Namespace
