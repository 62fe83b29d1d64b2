Namespace DataURIHelper
''' <summary>
''' Shows the flag list box with an FBListBoxEditor in a dialog opened through the editor service.
''' </summary>
Public Class FlagEnumUIEditor
	Inherits System.Drawing.Design.UITypeEditor

	''' <summary>
	''' Returns, whether to use DropDown mode, or modal window.
	''' </summary>
	Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
		Return System.Drawing.Design.UITypeEditorEditStyle.DropDown
	End Function

#Region "Edit Form"
    ''' <summary>
    ''' One list box per editor instance, reused across edits, so its items and check states carry
    ''' over.
    ''' </summary>
    Private FLagEnumCheckListBox As New FlagCheckedListBox

    ''' <summary>
	''' Begins to edit the property value, and shows up the Windows Form with FlagCheckedListBox.
	''' </summary>
	Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
		Try

			' An Enum value on a property that has EnumTypeAttribute is returned unchanged without
			' a dialog.
			If TypeOf value Is [Enum] AndAlso context.PropertyDescriptor.Attributes.OfType(Of EnumTypeAttribute).Any Then
				Return value
			End If
			With FLagEnumCheckListBox

				' With no EnumTypeAttribute the lookup yields Nothing, and the exception lands in
				' the Catch, which returns the original value.
				.EnumType = DirectCast(context.PropertyDescriptor.Attributes(AttributeType(Of EnumTypeAttribute)), EnumTypeAttribute).Type
				.EnumValue = Forms.EnumData.ValueToEnum(value, DirectCast(context.PropertyDescriptor.Attributes(AttributeType(Of EnumTypeAttribute)), EnumTypeAttribute).Type)

			End With


			Dim bForm As New Form

			With bForm
				.AutoScaleMode = Windows.Forms.AutoScaleMode.Font
				.MinimumSize = New System.Drawing.Size(100, 100)
				' Height follows the list box's display area; MinimumSize keeps the form at least
				' 100 by 100.
				.ClientSize = New System.Drawing.Size(500, FLagEnumCheckListBox.DisplayRectangle.Height)
				.AutoScroll = True
				.WindowState = FormWindowState.Normal
			End With

			Dim fbListBoxEditor As New FBListBoxEditor

			With fbListBoxEditor

				.SetAvailableItem(FLagEnumCheckListBox.Items)
				.Text = "Select Item to Add to List and click accept"

			End With
			bForm.Controls.Add(fbListBoxEditor)
			bForm.Controls.Add(FLagEnumCheckListBox)
			FLagEnumCheckListBox.Dock = DockStyle.Top
			fbListBoxEditor.Dock = DockStyle.Bottom

			bForm.AutoSize = True

			bForm.AutoSize = True

			' On OK the enum's text is returned rather than the Enum itself; on cancel the
			' original value goes back unchanged.
			Dim result As Object = value
			If provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)).ShowDialog(bForm) = DialogResult.OK Then
				result = DirectCast(FLagEnumCheckListBox.EnumValue, System.Enum).ToString()
			End If
			bForm.Controls.Remove(FLagEnumCheckListBox)
			bForm.Dispose()
			Return result

		Catch ex As Exception
			' Errors are shown to the user and the original value is returned instead of rethrowing.
			MIROVAN.ExceptionParser.Show(ex, "Enum Editor Error")
			Return value
		End Try

	End Function

#End Region


End Class
''' <summary>
''' Despite the DropDown style, no UI is shown; the value is converted and returned as text.
''' </summary>
Public Class StringEnumUIEditor
	Inherits System.Drawing.Design.UITypeEditor


	''' <summary>
	''' Returns, whether to use DropDown mode, or modal window.
	''' </summary>
	Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
		Return System.Drawing.Design.UITypeEditorEditStyle.DropDown
	End Function

#Region "Edit Form"
    Private FLagEnumCheckListBox As New FlagCheckedListBox

    ''' <summary>
	''' Begins to edit the property value, and shows up the Windows Form with FlagCheckedListBox.
	''' </summary>
	Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
		Try


			With FLagEnumCheckListBox

				.EnumValue = Forms.EnumData.ValueToEnum(value, DirectCast(context.PropertyDescriptor.Attributes(AttributeType(Of EnumTypeAttribute)), EnumTypeAttribute).Type)

				' The EnumValue setter rebuilds the value from this list's checked items, so the
				' result depends on those items, not only on value.
				Return Convert.ToString(.EnumValue)
			End With

		Catch ex As Exception
			MIROVAN.ExceptionParser.Show(ex, "Enum Editor Error")

			Return value
		End Try

	End Function
#End Region



    
End Class
End Namespace
