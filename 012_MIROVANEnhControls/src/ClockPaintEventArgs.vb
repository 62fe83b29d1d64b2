#Region "Uses Directives"
Imports System.ComponentModel
#End Region

''' --------------------------------------------------------------------------------
''' <summary>
''' ClockPaintEventArgs Class
''' </summary>
''' --------------------------------------------------------------------------------
<LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))>
Public Class ClockPaintEventArgs
	Inherits PaintEventArgs

	''' <summary>
	''' This class only holds the brush. Nothing here creates or disposes it, so whoever sets it
	''' keeps ownership.
	''' </summary>
	Private mBrush As Brush

#Region " Constructors "
	Shared Sub New()
		' Validate license
		LicenseManager.Validate(GetType(ClockPaintEventArgs))

	End Sub 'New

	''' <summary>
	''' Brush is Nothing until a handler or the raiser sets it, so readers must allow for
	''' Nothing.
	''' </summary>
	Public Sub New(ByVal graphics As Graphics, ByVal clipRect As Rectangle)
		MyBase.New(graphics, clipRect)
	End Sub 'New

#End Region 'Constructors

#Region " Events "

#Region "Properties"
	Public Property Brush() As Brush
		Get
			' Return the current brush
			Return Me.mBrush
		End Get
		Set(ByVal value As Brush)
			' Set the new brush
			Me.mBrush = value
		End Set
	End Property

#End Region

#End Region 'Events

#Region " Overridable Functions "

#Region "Methods"
	''' <summary>
	''' mBrush is not disposed here, so a brush the caller still uses stays valid after these
	''' args are disposed.
	''' </summary>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' Call the base one
		MyBase.Dispose(disposing)
	End Sub 'Dispose

#End Region

#End Region 'OverridableFunctions

End Class 'ClockPaintEventArgs
