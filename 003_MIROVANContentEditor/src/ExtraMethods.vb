Imports System.Runtime.CompilerServices

Namespace ExtraMethods

    ''' <summary>
    ''' Helpers of the content editor's item lists (InsertFieldForm): their sort order, their column
    ''' widths and switching them on and off.
    ''' </summary>
    Public Module ListMethods

        ''' <summary>
        ''' Sorts list items by the text of their first column, A to Z, ignoring case.
        ''' </summary>
        Public ReadOnly Property ColumnComparer() As IComparer
            Get
                Return New MIROVAN.ListViewSort.ListComparer(Nothing, Nothing)
            End Get
        End Property

        ''' <summary>
        ''' Shares the list's client width out evenly over its first iColumns columns, sets those
        ''' widths and returns them as text, separated by commas (empty when there are no columns).
        ''' </summary>
        Public Function CalcColumnWidths(ByVal oList As MIROVAN.EnhControls.ListViewClassBass, ByVal iColumns As Integer) As String
            If iColumns <= 0 Then Return String.Empty
            Dim iWidth As Integer = oList.ClientSize.Width \ iColumns
            Dim sWidths(iColumns - 1) As String
            For i As Integer = 0 To iColumns - 1
                oList.Columns(i).Width = iWidth
                sWidths(i) = iWidth.ToString()
            Next
            Return String.Join(",", sWidths)
        End Function

        ''' <summary>
        ''' Enables or disables the control.
        ''' </summary>
        <Extension()>
        Public Sub Enable(ByVal oControl As Control, ByVal bEnabled As Boolean)
            oControl.Enabled = bEnabled
        End Sub

    End Module

End Namespace
