Imports System.IO
Imports System.Data.OleDb
Imports System.Xml
Imports System.Xml.Schema
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Xml.Xsl
Imports JALRINIA.Data.Reports.Modules

Namespace DataReportDesigner
Public Class ReportBuildGlobalDetailsForm

    Private mbIsLoading As Boolean

    Private mbAlwaysOnTop As Boolean = True
    Property AlwaysOnTop() As Boolean
        Get
            Return mbAlwaysOnTop
        End Get
        Set(ByVal bNewValue As Boolean)
            mbAlwaysOnTop = bNewValue
        End Set
    End Property

    Private moGlobalsForm As ReportBuildGlobalsForm
    Property GlobalsForm() As ReportBuildGlobalsForm
        Get
            'Property to store the Globals Form
            Return moGlobalsForm
        End Get
        Set(ByVal oNewForm As ReportBuildGlobalsForm)
            moGlobalsForm = oNewForm
        End Set
    End Property

    Private moGlobals As IEnumerable
    Property ReportGlobals() As IEnumerable
        Get
            Return moGlobals
        End Get
        Set(ByVal oNewCol As IEnumerable)
            moGlobals = oNewCol
        End Set
    End Property


    Private mbIsDirty As Boolean
    Property IsDirty() As Boolean
        Get
            'Attribute to store if the report design has been changed since last save
            Return mbIsDirty
        End Get
        Set(ByVal bNewValue As Boolean)
            mbIsDirty = bNewValue
        End Set
    End Property

    Private mlLogID As Integer
    Property LogID() As Integer
        Get
            'Property to store the current log ID for error log output
            Return mlLogID
        End Get
        Set(ByVal lNewID As Integer)
            mlLogID = lNewID
        End Set
    End Property


#Region "User Interaction Events"
    ''' <summary>
    ''' OK and Cancel both just hide the form, so it and its properties stay alive for the owner to
    ''' read or show again.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.Hide()
    End Sub

    Private Sub cmdUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUp.Click
        Dim iIndex As Integer
        Dim bMoved As Boolean
        ' Moving and copying only apply while the first tab is showing.
        If tabDetails.SelectedTab Is _tabDetails_TabPage0 Then
            'Find the node index on the tree to move
            iIndex = moGlobalsForm.DataReportTree.SelectedNode.Index
            ' Index 0 is already the top of its level, so there is nothing to move up.
            If iIndex > 0 Then
                bMoved = moGlobalsForm.DataReportTree.MoveNodeUp(moGlobalsForm.DataReportTree.SelectedNode)
                ''Mark the form as now requiring a save
                If bMoved = True Then IsDirty = True

            End If
        End If
    End Sub
    Private Sub cmdDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDown.Click
        Dim iIndex As Integer
        Dim bMoved As Boolean
        If tabDetails.SelectedTab Is _tabDetails_TabPage0 Then
            'Find the node index on the tree to move
            iIndex = moGlobalsForm.DataReportTree.SelectedNode.Index
            If iIndex > -1 Then
                bMoved = moGlobalsForm.DataReportTree.MoveNodeDown(moGlobalsForm.DataReportTree.SelectedNode)
                'Mark the form as now requiring a save
                If bMoved = True Then IsDirty = True
            End If
        End If
    End Sub
    Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click
        Dim oGlobal As New MIROVAN.DataReportDesigner.CReportCustomGlobal
        If tabDetails.SelectedTab Is _tabDetails_TabPage0 Then
            ' The copy keeps the displayed GUID rather than creating a new one.
            oGlobal.GUID = txtGUID.Text
            oGlobal.ReportItem = txtReportItem.Text
            ' CType on a string parses it as a number and rounds, so "2.5" becomes 2 with banker's
            ' rounding; empty or non-numeric text throws before anything reaches the tree.
            oGlobal.Number = CType(txtNumber.Text, Integer)
            oGlobal.Name = txtName.Text
            oGlobal.Type = txtType.Text

            Dim oData As New DataSet
            Dim sData As String = txtDetails.Text
            ' The XML is parsed once and the same document backs both ReportData and
            ' SourceXmlDocument. Malformed text throws here, so no partial global is added.
            Dim oXD As XmlDocument = XmlTools.GenerateXmlDocument(sData)
            oData.ReadXml(New XmlNodeReader(oXD))
            oGlobal.Details = sData
            oGlobal.SourceXmlDocument = oXD
            oGlobal.ReportData = oData

            'Pass back the column object
            moGlobalsForm.DataReportTree.AddCustomGlobal(oGlobal)
            IsDirty = True

        End If
    End Sub
#End Region

    Private Sub DisplayDetails(ByVal oCol As CReportCustomGlobal)
        'Need to load the TextView

        DisplayXMLText(oCol.ReportData.GetXml)


        ''Populate the Global Form
        txtReportItem.Text = oCol.ReportItem
        txtNumber.Text = CType(oCol.Number, String)
        txtGUID.Text = oCol.GUID
        txtName.Text = oCol.Name
        txtType.Text = oCol.Type
    End Sub



    Private Sub DisplayXMLText(ByVal sXml As String)
        Dim strFiles() As String
        Dim oFileNames = New Hashtable
        Dim sFile As String
        Dim sFilePath As String

        'Need to build up an XSD for the XML
        Dim oXD As XmlDocument = XmlTools.GenerateXmlDocument(sXml)
        ' The schema is inferred from this XML itself, so the editor validates and completes
        ' against the global's current shape.
        Dim oSchema As XmlSchema = ReportSchemaLibrary.Utilities.ConvertXMLDocumentToXsd(oXD)
        Using oStream As StringWriter = New StringWriter
            oSchema.Write(oStream)
            Dim sSchema As String = oStream.ToString()
            Me.txtDetails.SetSchema(sSchema)
        End Using


        ' The schema is set before the text is loaded.
        Me.txtDetails.Text = oXD.OuterXml
        strFiles = Me.moGlobalsForm.ListIntellisenseFiles(oFileNames)
        For Each sFile In strFiles
            'Get the filepath for the name
            sFilePath = CType(oFileNames(sFile), String)
            ' The first listed file whose path ends in "3GLS.xml" is used, with a case-sensitive
            ' match. Later matches are ignored.
            If sFilePath.EndsWith("3GLS.xml") = True Then
                Me.txtDetails.SetSchemaFile(sFilePath)
                Exit For
            End If
        Next

    End Sub

#Region "Form Right Click Functions"
    Private Sub ContextStripSelect(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextSelectToolStripMenuItem.Click
        'Select all the text in the text box
        Me.txtDetails.SelectAll()
    End Sub

    ''' <summary>
    ''' This only flags the form as changed. It does not write the editor text anywhere.
    ''' </summary>
    Private Sub ContextStripSave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextSaveToolStripMenuItem.Click
        'This will save the current changes to the current text
        IsDirty = True
    End Sub

    Private Sub ContextStripCopy(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextCopyToolStripMenuItem.Click
        'Copy text from right click menu to clipboard
        Me.txtDetails.Copy()

    End Sub

    ''' <summary>
    ''' Reverting reloads every field and the editor from the selected tree node, which discards
    ''' unsaved edits in the editor.
    ''' </summary>
    Private Sub ContextStripCancel(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelToolStripMenuItem.Click
        'Cancel any changes to the current text
        DisplayDetails(CType(moGlobalsForm.DataReportTree.SelectedNode.Tag, CReportCustomGlobal))

    End Sub


#End Region


End Class
End Namespace
