' Gives the RSS feed engine its Shallow or Deep choice, a separate type from the same-valued enums
' elsewhere.
#Region " Imports Directives "


Imports System.ServiceModel
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Imports MIROVAN.DataAssetEngine
Imports MIROVAN.EnhControls
Imports MIROVAN.DataReportEngine

#End Region

Namespace RSSFeedEngine

#Region " Enumerations "

    Public Enum SerializationMethod As Integer
        Shallow = 0
        Deep = 1
    End Enum

#End Region

End Namespace
