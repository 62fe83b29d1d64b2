' Base UserControl that carries a Settings instance and a dirty flag as plain read/write
' properties for controls inheriting it.
Imports MIROVAN.DataConnect.Core
Imports MIROVAN.IndigoDQM.Configuration

Public Class OptionsBase
    Inherits System.Windows.Forms.UserControl

    Private oSettings As Settings
    ''' <summary>
    ''' Nothing here sets or clears this flag; it starts False and changes only through IsDirty.
    ''' </summary>
    Private bIsDirty As Boolean

    ' ############################################################################
    Public Property Settings() As Settings
        Get
            Return oSettings
        End Get
        Set(ByVal Value As Settings)
            oSettings = Value
        End Set
    End Property

    ' ############################################################################
    Public Property IsDirty() As Boolean
        Get
            Return bIsDirty
        End Get
        Set(ByVal Value As Boolean)
            bIsDirty = Value
        End Set
    End Property

End Class
