' Holds one report foreground Color and treats black as "no fore colour": Clear resets to black,
' and HasForeColor compares against black by ARGB value. The TypeConverter attribute lets a
' property grid show the colour as an expandable object.
Imports MIROVAN.DataReportEngine.mData.mColorConvert
Imports MIROVAN.DataReportEngine.ReportEngine
Imports System.ComponentModel

Namespace DataReportEngine

<Serializable()> <TypeConverter(GetType(ReportForeColourPropertiesConverter))> Public Class ReportForeColour
Inherits ReportBase

	Private sHTMLForeColor As String
	''' <summary>
	''' A parameterless instance keeps Color's default value, whose ARGB is 0, so HasForeColor is
	''' True until black is assigned.
	''' </summary>
	Private mColor As Color

	Sub New()
	End Sub

	Sub New(ByVal e As Color)
		Me.Color = e
	End Sub

  #Region "Properties"

  <Browsable(false)> Public Property HTMLForeColor As String
			Get
        Return Nothing
			End Get
			Set(value As String)
				
			End Set
			
	End Property

  <Xml.Serialization.XmlIgnore()> _
  <DisplayName("Fore Color"), Category("Report Color")> _
  <Description("The Report Fore Color.")> _
  Public Property Color() As Color

		Get
			Return mColor
		End Get
		
		Set(value As Color)
			mColor = value
		End Set
		
		End Property

  <Browsable(False)> <Xml.Serialization.XmlIgnore()> Public ReadOnly Property HasForeColor As Boolean
		
		Get
			' Comparing ToArgb values means a named Black and Color.FromArgb(255, 0, 0, 0) both
			' give False.
			If Not Me.Color.ToArgb = Color.Black.ToArgb Then Return True Else Return False
		End Get
	End Property

	Public Sub Clear()
		' Black is the value HasForeColor reads as unset.
		Me.Color = Color.Black
	End Sub
#End Region

End Class
  
  
Public Class ReportForeColourPropertiesConverter
	Inherits ExpandableObjectConverter

	Public Sub New()
	End Sub

	Public Overloads Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext,sourceType As System.Type) As Boolean
		' Source-type support is left entirely to ExpandableObjectConverter.
		Return MyBase.CanConvertFrom(context, sourceType)
	End Function

	Public Overloads Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext,destinationType As System.Type) As Boolean
		Return true
	End Function

	Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object

    Return Nothing

	End Function
End Class

End Namespace
