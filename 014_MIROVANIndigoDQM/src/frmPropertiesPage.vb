Imports System.Windows.Forms
Imports MIROVAN.DataConnect
Imports Microsoft.Reporting.WinForms
Imports MIROVAN.DataAssetDesigner
Imports ICSharpCode.TextEditor.Document
Imports System.Xml.XPath


Public Class frmPropertiesPage

	Public Property BinarySerialisation As Boolean
		Get
			Return True
		End Get
		Set(value As Boolean)

		End Set
	End Property
	Public Property BinaryToBase64 As Boolean
		Get
			Return True
		End Get
		Set(value As Boolean)

		End Set
	End Property
	Public Property FileExtensions As String
		Get
			Return Nothing
		End Get
		Set(value As String)

		End Set
	End Property

	Public Property ShowOpenSave As Boolean
		Get
			Return btnOpen.Enabled
		End Get
		Set(value As Boolean)
			btnOpen.Enabled = value
			btnSave.Enabled = value
		End Set
	End Property

	Public Property CloseOnly As Boolean
		Get
			Return True
		End Get
		Set(value As Boolean)

		End Set
	End Property

	''' <summary>
	''' The object shown in the property grid; the title names its type.
	''' </summary>
	Public Property SelectedObject As Object
		Get
			Return m_selectedObject
		End Get
		Set(value As Object)
			m_selectedObject = value
			Properties.SelectedObject = value
			m_alteredItemLabel = If(value Is Nothing, "", value.GetType().Name)
			LoadData()
		End Set
	End Property

	Private m_alteredItemLabel As String
	Private m_bClosingPending As Boolean
	Private m_bisDirty As Boolean
	Private m_selectedObject As Object

	Private m_bUpdatingValues As Boolean
	Private m_bIsAltered As Boolean

	Private m_sOriginalXML As String
	Private m_bExternalEditing As Boolean
	Private m_bIsClosing As Boolean
	Private m_sOpenLocation As String

	''' <summary>
	''' The extension of the program's report pack files.
	''' </summary>
	Private Const extIDQM As String = "idqm"

	Public Sub Initialize()

	End Sub
	''' <summary>
	''' Stores e as the dirty flag (True when called with no argument), then refreshes the label.
	''' </summary>
	Public Sub SetIsDirty(Optional e As Boolean = True)
		Dim clsCurrentContainer As Object = Me

		If clsCurrentContainer IsNot Nothing Then
			If e = False Then
				m_bisDirty = e
			Else
				If e = True Then
					m_bisDirty = e
				End If

			End If
			SetLabelText()
		End If
	End Sub

	Private Sub SetLabelText()
		' A changed object not yet applied is marked in the title.
		Me.Text = "Properties for " & m_alteredItemLabel & If(m_bisDirty, " *", "")
	End Sub

	Public Overloads Sub LoadData()

		' An unset label yields just "Properties for ", since Nothing concatenates as an empty
		' string.
		Me.Text = "Properties for " & m_alteredItemLabel

	End Sub

	''' <summary>
	''' Writes the object shown back to the XML file it was opened from, if any, else keeps the
	''' data store's items (the store shown, or the item of it shown) in the store; the page is
	''' then no longer dirty.
	''' </summary>
	Public Overloads Sub SaveData()
		If m_selectedObject IsNot Nothing AndAlso Not String.IsNullOrEmpty(m_sOpenLocation) Then
			Dim serializer As New System.Xml.Serialization.XmlSerializer(m_selectedObject.GetType())
			Using writer As New System.IO.StreamWriter(m_sOpenLocation)
				serializer.Serialize(writer, m_selectedObject)
			End Using
		ElseIf m_selectedObject IsNot Nothing Then
			AppData.DataAssetStore.Save()
		End If
		SetIsDirty(False)
	End Sub

	Private Function CheckData() As Boolean

		Return True

	End Function

	Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
		Try
			SaveData()
			Close()
		Catch ex As Exception
			DoErrorLog(ex.Message, "btnOK_Click")
			MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' Writes the object shown to an XML file the user names; that file is then the one the page
	''' writes back to.
	''' </summary>
	Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
		Try
			If m_selectedObject Is Nothing Then Exit Sub
			Dim dlg As New SaveFileDialog
			dlg.Filter = "ReportPack (*." & extIDQM & ")|*." & extIDQM & "|All Files (*.*)|*.*"
			dlg.FileName = m_sOpenLocation
			If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
				m_sOpenLocation = dlg.FileName
				SaveData()
			End If
		Catch ex As Exception
			DoErrorLog(ex.Message, "btnSave_Click")
		End Try
	End Sub

	Private Sub btnXML_Click(sender As Object, e As EventArgs) Handles btnXML.Click
		Try
			' The object shown, as the XML its type writes, in the XML explorer.
			If m_selectedObject Is Nothing Then Exit Sub
			Dim serializer As New System.Xml.Serialization.XmlSerializer(m_selectedObject.GetType())
			Using writer As New System.IO.StringWriter
				serializer.Serialize(writer, m_selectedObject)
				m_sOriginalXML = writer.ToString()
			End Using
			Dim explorer As New XMLExplorerForm
			explorer.DataXML = m_sOriginalXML
			explorer.Show(Me)
		Catch ex As Exception
			DoErrorLog(ex.Message, "btnXML_Click")
			MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

		Close()


	End Sub

	Private Sub frmPropertiesPage_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		Try

			m_bIsClosing = True
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Confirms before calling DoRestart; answering No leaves every property as it is, and any
	''' error is logged rather than raised.
	''' </summary>
	Private Sub btnClear_Click(sender As Object, e As EventArgs)
		Try
			If MessageBox.Show("Are You sure you want to clear all current properties", "Confirm", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
				DoRestart()
			Else
				Exit Sub
			End If

		Catch ex As Exception
			DoErrorLog(ex.Message, "btnClear_Click")
		End Try
	End Sub

	Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
		Try
			Dim dlg As New OpenFileDialog
			dlg.InitialDirectory = m_sOpenLocation
			' The extIDQM extension is spliced in twice, once for the visible label and once for
			' the match pattern.
			dlg.Filter = "ReportPack (*." & extIDQM & ")|*." & extIDQM & "|All Files (*.*)|*.*"


			If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
				DoConfigOpen(dlg.FileName)
				' Remembered once the file has opened, so a file that held no object is not written to.
				m_sOpenLocation = dlg.FileName
			Else
				Exit Sub
			End If
		Catch ex As Exception
			DoErrorLog(ex.Message, "btnOpen_Click")
			MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	Private Sub PropertyGridEx1_ResetRequired(s As Object, e As EventArgs) Handles Properties.ResetRequired
		Try

		Catch ex As Exception

		End Try
	End Sub

	Private Sub Properties_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs) Handles Properties.PropertyValueChanged
		SetIsDirty()
	End Sub

	Private Sub SetSelectedReportDefinition()

	End Sub

	''' <summary>
	''' Clears the properties shown: the grid is emptied and the page is no longer dirty.
	''' </summary>
	Private Sub DoRestart()
		m_selectedObject = Nothing
		Properties.SelectedObject = Nothing
		SetIsDirty(False)
	End Sub

	''' <summary>
	''' Reads the object shown from an XML file written for its type, and shows it in the grid.
	''' </summary>
	Private Sub DoConfigOpen(ByVal fileName As String)
		If m_selectedObject Is Nothing Then Exit Sub
		Dim serializer As New System.Xml.Serialization.XmlSerializer(m_selectedObject.GetType())
		Using reader As New System.IO.StreamReader(fileName)
			m_selectedObject = serializer.Deserialize(reader)
		End Using
		Properties.SelectedObject = m_selectedObject
		SetIsDirty()
	End Sub

	''' <summary>
	''' Writes an error to the program's log.
	''' </summary>
	Private Sub DoErrorLog(ByVal message As String, ByVal source As String)
		AppEvents.OnLogUpdated(source & ": " & message)
	End Sub

	''' <summary>
	''' Always warns and returns True whatever sData holds; newtype must not be Nothing.
	''' </summary>
	Public Function ValidateRDL(sData As String, newtype As System.Type) As Boolean
		MsgBox("Specified type [" + newtype.ToString + "] is not a type include in the current XSD. Converted data may note be compatible")
		ValidateRDL = True
	End Function

End Class
