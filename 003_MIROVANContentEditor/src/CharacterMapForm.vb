Public Class CharacterMapForm

    Const BYTE_SIZE As Integer = 8
    Const INT_SIZE As Integer = 16
    Const SHORT_SIZE As Integer = 24

    Private m_selectedChars As String

    ''' <summary>
    ''' Gets and sets the value that represents the current string of selected characters in the CharGrid.
    ''' </summary>
    ''' <returns>A value, typeof(string), representing the current string of selected characters in the CharGrid.</returns>
    ''' <remarks>The value is taht of the selected cells in the CharGrid control.</remarks>
    Public Property SelectedChars() As String
        Get
            Return m_selectedChars
        End Get
        Set(ByVal value As String)
            m_selectedChars = value
        End Set
    End Property

    'Private Method
    Private Sub SetCharColor(ByVal lResult As Byte)

        ' Only the low bit counts: odd sizes give white and even sizes give black.
        If ((lResult And 1) = 1) Then
            pFontColor.BackColor = System.Drawing.Color.White
        Else
            pFontColor.BackColor = System.Drawing.Color.Black
        End If

    End Sub

    'Private Method
    Private Sub PopulateCharGrid(ByVal intSize As Integer, ByVal lFontIndex As Integer)

        Dim intFontChars As Integer
        Dim intImageWidth As Integer
        Dim intColumnWidthSum As Integer
        Dim intColumnMaxWidth As Integer
        Dim lFontImage As Image()
        Dim lIndex As Integer

        ' Each build starts from an empty grid.
        CharGrid.Columns.Clear()
        CharGrid.Rows.Clear()

        If (Me.cboFonts.SelectedItem Is Nothing) Then
            Return
        End If

        ' sBar1 keeps the default 0 to 100 range, so Convert.ToByte cannot overflow. Its start
        ' value of 25 is odd, which makes the font color white.
        SetCharColor(Convert.ToByte(sBar1.Value))

        intColumnWidthSum = 0
        intFontChars = 0

        CharGrid.RowHeadersWidth = 10
        ' With a size of 25, columns start 27 wide and the row is 27 high. The second pass then
        ' narrows each filled column to 26.
        intImageWidth = intSize + 2
        intColumnMaxWidth = intImageWidth - 1

        'Populate the CharGrid and capture the start/end range of visible unicode values.
        lFontImage = CharGridUtils.GetFontImages(intSize, "", Me.cboFonts.SelectedItem.ToString())

        'Paint the cheracter gird 
        For lIndex = 0 To ((lFontImage.Length) - 1)

            'Dont add any chars to grid that cannot be viewed
            If (Not ((lFontImage(lIndex) Is Nothing))) Then

                ' Columns are numbered only for non-Nothing images, so a column index can be lower
                ' than the index of its image.
                Me.CharGrid.Columns.Insert(intFontChars, New DataGridViewImageColumn())
                Me.CharGrid.Columns(intFontChars).Width = intImageWidth
                Me.CharGrid.Columns(intFontChars).DefaultCellStyle.WrapMode = DataGridViewTriState.False
                Me.CharGrid.Columns(intFontChars).DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Coral
                intFontChars += 1
            End If

        Next


        If (intFontChars > 0) Then
            CharGrid.Rows.Add(1)
            CharGrid.Rows(0).Height = intImageWidth

            ' Resetting the counter makes the second pass skip the same Nothing entries as the
            ' first, so the nth column gets the nth visible image.
            intFontChars = 0
            For lIndex = 0 To ((lFontImage.Length) - 1)
                'Dont add any chars to grid that cannot be viewed
                If (Not ((lFontImage(lIndex) Is Nothing))) Then
                    Me.CharGrid.Item(intFontChars, 0).Value = lFontImage(lIndex)
                    Me.CharGrid.Columns(intFontChars).Width = intColumnMaxWidth
                    intFontChars += 1
                End If
            Next

            'Paint the cells with the font image
            For Each cell As DataGridViewCell In CharGrid(0, 0).OwningRow.Cells
                If (Not cell.Value Is Nothing) Then
                    intColumnWidthSum += cell.OwningColumn.Width
                End If
            Next

        End If

        If (intFontChars > 0) Then
            CharGrid.Columns(0).Selected = True
            CharGrid.Rows(0).Selected = True
        End If

        lIndex = 0

        'Display info in cells
        CheckFontAndGlyph()

    End Sub

    'Private Method
    Private Sub CheckFontAndGlyph()

        ' With no font selected, the HTML box is emptied instead of being built.
        If (Not Me.cboFonts.SelectedItem Is Nothing) Then
            Me.txtHTML.Text = CharGridUtils.FontHtmlString(Me.cboFonts.SelectedItem, Me.lblChar.Text)
        Else
            Me.txtHTML.Text = String.Empty
        End If

    End Sub

    'Event Handler
    Private Sub CharacterMap_form_Load(ByVal o As Object, ByVal e As EventArgs) _
            Handles MyBase.Load

        Me.pFontColor.BackColor = System.Drawing.Color.Black
        ' The size must be set before PopulateCharGrid reads it for the first build.
        Me.sBar1.Value = 25

        CharGridUtils.AddFonts(Me.cboFonts)

        ' If AddFonts leaves nothing selected, no grid is built on load.
        If (cboFonts.SelectedIndex >= 0) Then
            PopulateCharGrid(Me.sBar1.Value, 0)
        End If

        Me.CharGrid.SelectionMode = DataGridViewSelectionMode.CellSelect

    End Sub

    'Private Method
    Private Function SelectedGlyph() As String

        ' Each cell holds the glyph's image, and the image holds its character.
        Dim oCell As DataGridViewCell = If(CharGrid.SelectedCells.Count > 0, CharGrid.SelectedCells(0), CharGrid.CurrentCell)
        If oCell Is Nothing OrElse Not TypeOf oCell.Value Is Image Then Return Nothing
        Return Convert.ToString(DirectCast(oCell.Value, Image).Tag)

    End Function

    'Event Handler
    Private Sub CharGrid_SelectionChanged(ByVal o As Object, ByVal e As EventArgs) _
            Handles CharGrid.SelectionChanged

        Dim sGlyph As String = SelectedGlyph()
        If String.IsNullOrEmpty(sGlyph) Then Return

        Dim iCode As Integer = AscW(sGlyph)
        Me.lblChar.Text = sGlyph
        If (Not Me.cboFonts.SelectedItem Is Nothing) Then
            Me.lblChar.Font = New Font(Me.cboFonts.SelectedItem.ToString(), Me.lblChar.Font.Size, Me.lblChar.Font.Style)
        End If
        Me.txtDec.Text = iCode.ToString()
        Me.txtHex.Text = Hex(iCode)
        Me.txtOct.Text = Oct(iCode)
        CheckFontAndGlyph()

    End Sub

    'Event Handler
    Private Sub CharGrid_CellValueChanged(ByVal o As Object, ByVal e As DataGridViewCellEventArgs)
    End Sub

    'Event Handler
    Private Sub CharGrid_Click(ByVal o As Object, ByVal e As EventArgs) _
            Handles CharGrid.Click

        ' A click adds the picked glyph to the collected characters.
        Dim sGlyph As String = SelectedGlyph()
        If String.IsNullOrEmpty(sGlyph) Then Return
        txtChars.AppendText(sGlyph)
        m_selectedChars = txtChars.Text

    End Sub

    'Event Handler
    Private Sub CharGrid_MouseDown(ByVal o As Object, ByVal e As MouseEventArgs) _
            Handles CharGrid.MouseDown

    End Sub

    'Event Handler
    Private Sub CharGridMouseLeave_MouseLeave(ByVal o As Object, ByVal e As DataGridViewCellEventArgs)
    End Sub

    'Event Handler
    Private Sub CboFonts_MouseDown(ByVal o As Object, ByVal e As MouseEventArgs) _
            Handles cboFonts.MouseDown

        ' The old grid and the collected characters are removed here.
        ' MouseDown fires before the MouseClick handler rebuilds it.
        CharGrid.Columns.Clear()
        CharGrid.Rows.Clear()
        txtChars.Clear()
        m_selectedChars = String.Empty

    End Sub

    'Event Handler
    Private Sub CboFonts_MouseClick(ByVal o As Object, ByVal e As MouseEventArgs) _
                Handles cboFonts.MouseClick

        PopulateCharGrid(sBar1.Value, 0)

    End Sub

    'Event Handler
    Private Sub CboFonts_SelectedIndexChanged(ByVal o As Object, ByVal e As EventArgs) _
                Handles cboFonts.SelectedIndexChanged

        PopulateCharGrid(sBar1.Value, 0)

    End Sub

    'Event Handler
    Private Sub ListView1_MouseClick1(ByVal o As Object, ByVal e As MouseEventArgs)

    End Sub

    'Event Handler
    Private Sub Form1_Paint(ByVal o As Object, ByVal e As EventArgs)

    End Sub

    'Event Handler
    Private Sub tabIndex_Changed(ByVal o As Object, ByVal e As EventArgs)

    End Sub

    'Event Handler
    Private Sub cmdCopyChars_Click(ByVal o As Object, ByVal e As EventArgs) _
                Handles cmdCopyChars.Click

        ' The clipboard is cleared even when nothing is selected, so an empty selection never
        ' leaves older text to paste.
        Clipboard.Clear()
        If Not String.IsNullOrEmpty(SelectedChars) Then
            Clipboard.SetText(SelectedChars)
        End If

    End Sub

    'Event Handler
    Private Sub cmdSelect_Click(ByVal o As Object, ByVal e As EventArgs) _
                Handles cmdSelect.Click

        txtChars.SelectAll()

    End Sub

    'Event Handler
    Private Sub CmdClear_Click(ByVal o As Object, ByVal e As EventArgs) _
                Handles cmdClear.Click

        txtChars.Clear()
        m_selectedChars = String.Empty

    End Sub

    'Event Handler
    Private Sub ScrollBar_OnScroll(ByVal o As Object, ByVal e As EventArgs) _
                Handles sBar1.Scroll

        ' this changes size of the boxes in the CharGrid
        PopulateCharGrid(sBar1.Value, 0)

    End Sub

    'Event Handler
    Private Sub txtChars_VScroll(ByVal o As Object, ByVal e As EventArgs) _
                Handles txtChars.VScroll

    End Sub

    'Event Handler
    Private Sub CharGrid_CellClick(ByVal o As Object, ByVal e As DataGridViewCellMouseEventArgs) _
                Handles CharGrid.CellMouseClick
        CheckFontAndGlyph()

    End Sub

    'Event Handler
    Private Sub Button1_Click(ByVal o As Object, ByVal e As EventArgs) _
                    Handles btnInsert.Click
        ' With no font chosen, the first font is used so the HTML can still be built.
        If (Me.cboFonts.SelectedItem Is Nothing) Then
            Me.cboFonts.SelectedIndex = 0
        End If
        CheckFontAndGlyph()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' The caller reads SelectedChars after the dialog closes. On insert it holds the HTML
        ' text, not the collected characters.
        m_selectedChars = Me.txtHtml.Text
        Me.Close()
    End Sub
End Class
