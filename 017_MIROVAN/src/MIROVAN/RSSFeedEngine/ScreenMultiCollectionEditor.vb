' Supplies a collection editor whose types for new items come from one shared Type array rather
' than from each instance. Callers set that array through IncludedTypes on either class, or
' through Types on an instance, before the editor asks CreateNewItemTypes for it; until then it
' returns Nothing. Each class's shared constructor runs a license check when the class is first
' used.
Imports System.Windows.Forms.Design, System.Collections.ObjectModel, System.ComponentModel

Imports System.ComponentModel.Design

Imports MIROVAN.RSSFeedEngine.ScreenTemplate

Namespace MIROVAN.RSSFeedEngine
    <LicenseProvider(GetType(FeedLicenseProvider))> _
    Public Class ScreenMultiCollectionEditor2
        Inherits ScreenMultiCollectionEditor

        Public Sub New(ByVal type As Type)
            MyBase.New(type)
        End Sub

        Public Shared Shadows Property IncludedTypes() As Type()
            Get
                Return includedTypeArray
            End Get
            Set(ByVal Value As Type())
                includedTypeArray = Value
            End Set
        End Property

        Shared Sub New()
            ' Validates ScreenMultiCollectionEditor rather than this class, so both classes are
            ' checked against the same licensed type.
            LicenseManager.Validate(GetType(ScreenMultiCollectionEditor))

        End Sub

        Protected Overrides Function CreateNewItemTypes() As Type()
            Return includedTypeArray
        End Function
    End Class

    <LicenseProvider(GetType(FeedLicenseProvider))> _
Public Class ScreenMultiCollectionEditor
        Inherits ScreenCollectionEditor

        ''' <summary>
        ''' The types the Add button offers, shared by every instance and by
        ''' ScreenMultiCollectionEditor2.
        ''' </summary>
        Protected Shared includedTypeArray As Type()

        Public Sub New(ByVal type As Type)
            MyBase.New(type)
        End Sub

#Region "Properties"
        ''' <summary>
        ''' Although this is an instance property, it reads and writes the shared array, so setting
        ''' it on one editor changes what every editor offers.
        ''' </summary>
        Public Shadows Property Types() As Type()
            Get
                Return Me.includedTypeArray
            End Get
            Set(ByVal Value As Type())
                Me.includedTypeArray = Value
            End Set
        End Property

        Public Shared Shadows Property IncludedTypes() As Type()
            Get
                Return includedTypeArray
            End Get
            Set(ByVal Value As Type())
                includedTypeArray = Value
            End Set
        End Property
#End Region

#Region "Global Methods"
        Shared Sub New()
            LicenseManager.Validate(GetType(ScreenMultiCollectionEditor))

        End Sub

        Protected Overrides Function CreateNewItemTypes() As Type()
            Return includedTypeArray
        End Function


#End Region
    End Class

End Namespace
