Imports System.ComponentModel
Imports MIROVAN.UtilityLibrary
Imports System.ComponentModel.Design
Imports MIROVAN.ExprEvalEngine
Imports MIROVAN.DataAssetEngine
Imports System.Data.Common
Imports MIROVAN.DataAssetDesigner.StringFuntions
Imports MIROVAN.DataAssetDesigner.NumericFuntions
Imports MIROVAN.DataAssetDesigner.DateFuntions
Imports MIROVAN.DataAssetDesigner.BooleanFuntions
Imports MIROVAN.DataAssetDesigner.ArrayFuntions

<LicenseProvider(GetType(Licensing.LicenseProvider))> _
Partial Public Class InsertFunctionForm


#Region "Constructors"

    ''' <summary>
    ''' Validate the licence for the form
    ''' </summary>
    ''' <remarks></remarks>
    Shared Sub New()

        ' Runs once before the form is first used. LicenseManager.Validate throws if the licence
        ' check fails, so no instance of this form can be created without a valid licence.
        LicenseManager.Validate(GetType(InsertFunctionForm))

    End Sub

    ''' <summary>
    ''' Default constructor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        InitializeComponent()

    End Sub

#End Region

#Region "Event Handler"

    ''' <summary>
    ''' Handle the Insert function control Click event
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertItemToolStripMenuItem.Click, btnInsert.Click
        'Check that we have an item selected
        If lsvItems.SelectedItems IsNot Nothing AndAlso _
                    lsvItems.SelectedItems.Count > 0 Then
            'Get the element selected
            SelectedFunction = lsvItems.SelectedItems.Item(0).Text
            ' An item with empty text leaves the dialog open, so the caller never receives OK with
            ' an empty name from this path.
            If String.IsNullOrEmpty(Me.SelectedFunction) = False Then
                ' Set the result before closing so ShowDialog reports OK. Closing alone would
                ' report Cancel.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If
      
    End Sub

    ''' <summary>
    ''' Handle the print preview button click event
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click, PrintToolStripButton.Click, CopyToolStripButton.Click
        ' The list's own print preview, printing and copy.
        If sender Is btnPrintPreview Then lsvItems.PrintPreview()
        If sender Is PrintToolStripButton Then lsvItems.Print()
        If sender Is CopyToolStripButton Then lsvItems.CopyText(vbCrLf, True)
    End Sub

    ''' <summary>
    ''' The find window on the list.
    ''' </summary>
    Private Sub FindToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindToolStripMenuItem.Click, FindToolStripButton.Click
        Dim search As New frmSearchText With {.lsvItems = lsvItems}
        search.Show(Me)
    End Sub

    ''' <summary>
    ''' Handle the refresh function control Click event
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripButton.Click, RefreshListContextMenu.Click
        LoadData()
    End Sub

    ''' <summary>
    ''' If the item is cancelled then close (no action)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ExitToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelToolStripMenuItem1.Click, ExitToolStripButton.Click
        ' DialogResult is left unset, so ShowDialog reports Cancel. SelectedFunction may still
        ' hold an earlier value, so callers must check the result before reading it.
        Me.Close()
    End Sub

#Region "Form Events"

    ''' <summary>
    ''' The list is filled on every Load, so each showing of the dialog rebuilds it.
    ''' </summary>
    Private Sub QueryFunctionsDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Load the items
        Call LoadData()

    End Sub

    ''' <summary>
    ''' Execute a query and load items for the form
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadData()


        Call PopulateList(Me.lsvItems)
    End Sub

    ''' <summary>
    ''' Add the HTML Code Fragment items
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddHTMLCodeFragments()


    End Sub

    ''' <summary>
    ''' Handle the detail toolbar button click event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetails.Click


    End Sub


    ''' <summary>
    ''' Form close event handler
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub QueryFunctionsDialog_FormClosing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.FormClosing
    End Sub

#Region "Dialog Box Buttons"

    ''' <summary>
    ''' Trim element name and close the form
    ''' </summary>
    ''' <param name="sender">Sender object</param>
    ''' <param name="e">Click envent information</param>
    ''' <remarks>Do not allow trailing spaces</remarks>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        'Populate the name
        If lsvItems.SelectedItems IsNot Nothing AndAlso _
                    lsvItems.SelectedItems.Count > 0 Then
            ' btnOK has DialogResult OK, so the form closes with OK after this handler. With no
            ' selection the name keeps its previous value, which may be Nothing. Unlike the Insert
            ' path, this path trims the name.
            Me.SelectedFunction = lsvItems.SelectedItems(0).SubItems(0).Text.Trim
        End If

    End Sub

#End Region


#End Region


#End Region

#Region "Private Procedures"

    ''' <summary>
    ''' Lists the functions the dialog offers, by name in alphabetical order: those handed in
    ''' through Functions, else the evaluator's default functions.
    ''' </summary>
    Private Sub PopulateList(ByVal list As MIROVAN.EnhControls.EnhListView)
        Dim source As ExprEvalEngine.Functions = If(m_functions, ExprEvalEngine.Functions.Defaults)
        list.Items.Clear()
        For Each name As String In source.Keys.OrderBy(Function(n) n, StringComparer.OrdinalIgnoreCase)
            list.Items.Add(name, name, 0)
        Next
    End Sub

#End Region

    Private m_selectedFunction As String
    Private m_functions As ExprEvalEngine.Functions
#Region "PROPERTIES Select Functions"

  
   
    Public Property Functions() As ExprEvalEngine.Functions
        Get
            Return m_functions
        End Get
        Set(ByVal value As ExprEvalEngine.Functions)
            m_functions = value
        End Set
    End Property


    ''' <summary>
    ''' Return selected function
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SelectedFunction As String
        Get
            ' Nothing until a selection has been made.
            Return m_selectedFunction
        End Get
        Set(ByVal value As String)
            m_selectedFunction = value
        End Set
    End Property

#End Region


End Class
