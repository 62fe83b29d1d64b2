Imports MIROVAN
Namespace Global.AppInfo
Module ProductInfo

	Public Const WebsiteUrl As String = "http://www.vendor.example"
	Public Const SupportUrl As String = "http://www.vendor.example/support"

	Private activeValue As Boolean

	''' <summary>
	''' A module constructor runs once, before any member of ProductInfo is first used.
	''' </summary>
	Sub New()
		IsActive = False
	End Sub

	Public Property IsActive As Boolean
		Get
			Return True
		End Get
		Set(value As Boolean)

		End Set
	End Property

	Public Function IsReady() As Boolean
		Return True
	End Function

End Module
End Namespace
