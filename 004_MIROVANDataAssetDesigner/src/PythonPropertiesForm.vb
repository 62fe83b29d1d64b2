' Lists each entry of the Variables dictionary as a row in a two-column list view, showing its
' name and runtime type. Loading the form sets up the columns and fills the rows, and LoadData
' later refills them from the dictionary's current contents.
Imports MIROVAN.DataEnginePro.Core
Imports Microsoft.Scripting.Hosting

Public Class PythonPropertiesForm

    Public Property ScriptEngine As ScriptEngine

    Public Property Variables As Dictionary(Of String, Object)

#Region " Form Load/Unload "
    Private Sub PythonPropertiesForm_Load(sender As Object, _
                                          e As EventArgs) _
        Handles MyBase.Load

        Call InitListView()
        Call LoadTypeList()

    End Sub

#End Region

#Region " Other Methods "
    Private Sub InitListView()

        Call lsvVariables.ClearEvents()
        lsvVariables.Columns.Clear()
        lsvVariables.Columns.Add("Variable", 123)
        lsvVariables.Columns.Add("Type", 250)

        lsvVariables.BackColor = SystemColors.Control

        AddHandler lsvVariables.DoubleClick, AddressOf lsvVariables_DoubleClick

    End Sub

    ''' <summary>
    ''' Variables must be assigned before the form loads or LoadData runs, since enumerating Nothing
    ''' throws.
    ''' </summary>
    Private Sub LoadTypeList()

        For Each v In Variables
            ' A Nothing value gets an empty type cell; otherwise the full type name shows, e.g. 5
            ' gives System.Int32.
            Dim item As String() = New String() {v.Key & "",
                                                 If(v.Value Is Nothing, "", v.Value.GetType.ToString) & ""}
            lsvVariables.AppendListViewItem(item)
        Next

    End Sub

    Public Sub LoadData()

        ' Clearing first keeps repeated calls from appending duplicate rows.
        lsvVariables.Items.Clear()
        Call LoadTypeList()

    End Sub

    Private Sub lsvVariables_DoubleClick(sender As Object,
                                         e As EventArgs)

    End Sub


#End Region

End Class
