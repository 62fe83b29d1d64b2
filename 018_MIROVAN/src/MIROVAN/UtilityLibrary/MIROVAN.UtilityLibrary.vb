' Provides helpers for a Windows Forms application: IComparer sorters for ListView items, fixed
' unit conversion factors, and a recently used file list kept under HKEY_CURRENT_USER. The sorters
' send their comparisons through NumberCaseInsensitiveComparer, which compares integer text as
' Int64 and anything else case-insensitively. ListViewSorter picks a text, image or checkbox
' comparison by its modifier; ListViewColumnSorter tries dates first. MRUFileManager keeps paths
' oldest-first in an ArrayList, rewrites the registry after every Add or Remove and reads it back
' in LoadMRU. Its menu handling needs the Initialize overload that receives the form and menu
' item.
#Region " Imports "

Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Drawing
Imports System.ComponentModel

#End Region

Namespace MIROVAN.UtilityLibrary

#Region " MIROVAN.UtilityLibrary.ListView.vb "

#Region " ListViewSorter "

    ''' <summary>
    ''' Compares two ListViewItems by one column's text, by image index or by check state depending
    ''' on _SortModifier, then reverses the result for a descending order.
    ''' </summary>
    Public Class ListViewSorter : Implements IComparer

#Region " Variables "

        Private m_ColumnToSort As Integer
        Private m_OrderOfSort As SortOrder
        Private numberComparer As NumberCaseInsensitiveComparer
        Private imageComparer As ImageTextComparer
        Private checkboxComparer As CheckboxTextComparer
        ''' <summary>
        ''' Defaults to SortByText, the first enum member, until _SortModifier is set.
        ''' </summary>
        Private m_Modifier As SortModifiers

        Public Enum SortModifiers
            SortByText
            SortByImage
            SortByCheckbox
        End Enum

#End Region

#Region " Constructors "

        Public Sub New()

            Initialize()

        End Sub

        Public Sub New(ByVal newOrder As SortOrder)

            Initialize()
            m_OrderOfSort = newOrder

        End Sub

        ''' <summary>
        ''' Every constructor calls Initialize first, so the three comparers always exist; the
        ''' overloads then replace the column and the order.
        ''' </summary>
        Public Sub New(ByVal columnNumber As Integer, ByVal newOrder As SortOrder)

            Initialize()
            m_ColumnToSort = columnNumber
            m_OrderOfSort = newOrder

        End Sub

#End Region

#Region " Initializer "

        ''' <summary>
        ''' Public, so calling it later resets the column to 0 and the order to None while keeping
        ''' the current modifier.
        ''' </summary>
        Public Sub Initialize()

            m_ColumnToSort = 0
            m_OrderOfSort = SortOrder.None
            numberComparer = New NumberCaseInsensitiveComparer
            imageComparer = New ImageTextComparer
            checkboxComparer = New CheckboxTextComparer

        End Sub

#End Region


#Region " Properties "

        ''' <summary>
        ''' Gets or sets the sort modifier to use for the listview
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property _SortModifier() As SortModifiers

            Get

                Return m_Modifier

            End Get
            Set(ByVal value As SortModifiers)

                m_Modifier = value

            End Set

        End Property

        ''' <summary>
        ''' Gets or sets the column number to sort on
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property SortColumn() As Integer

            Get

                Return m_ColumnToSort

            End Get
            Set(ByVal value As Integer)

                m_ColumnToSort = value

            End Set

        End Property

        ''' <summary>
        ''' Gets or sets the sort order (ascending / descending / none)
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Order() As SortOrder

            Get

                Return m_OrderOfSort

            End Get
            Set(ByVal value As SortOrder)

                m_OrderOfSort = value

            End Set

        End Property

#End Region

#Region " Method Overrides "

        ''' <summary>
        ''' Every item's first subitem must be integer text; Int32.Parse throws FormatException
        ''' otherwise. An item whose value there is 0 is replaced by the other item, so any
        ''' comparison involving a 0 compares one item with itself and yields 0. Values 0 and 7 both
        ''' end up pointing at the 7 item.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

            Dim listViewX, listViewY As ListViewItem
            listViewX = CType(x, ListViewItem)
            listViewY = CType(y, ListViewItem)

            If (Int32.Parse(listViewX.SubItems(0).Text) = 0) Then
                listViewX = listViewY
            End If

            If (Int32.Parse(listViewY.SubItems(0).Text) = 0) Then
                listViewY = listViewX
            End If
            ' A value outside the three members matches no Case, and the function then returns
            ' Integer's default of 0.
            Select Case m_Modifier
                Case SortModifiers.SortByText
                    If (Int32.Parse(listViewX.SubItems(0).Text) = 0) Then
                        listViewX.Text = listViewY.Text
                    End If

                    If (Int32.Parse(listViewY.SubItems(0).Text) = 0) Then
                        listViewY.Text = listViewX.Text
                    End If
                    ' SortColumn must be below each item's SubItems count. The text goes through
                    ' NumberCaseInsensitiveComparer, so "9" sorts before "10".
                    Return ApplyOrder(numberComparer.Compare(listViewX.SubItems(m_ColumnToSort).Text, listViewY.SubItems(m_ColumnToSort).Text))

                Case SortModifiers.SortByImage
                    If (Int32.Parse(listViewX.SubItems(0).Text) = 0) Then
                        listViewX.ImageIndex = listViewY.ImageIndex
                    End If

                    If (Int32.Parse(listViewY.SubItems(0).Text) = 0) Then
                        listViewY.ImageIndex = listViewX.ImageIndex
                    End If
                    ' ImageTextComparer compares the two image indexes numerically.
                    Return ApplyOrder(imageComparer.Compare(listViewX, listViewY))

                Case SortModifiers.SortByCheckbox
                    If (Int32.Parse(listViewX.SubItems(0).Text) = 0) Then
                        listViewX.Checked = listViewY.Checked
                    End If

                    If (Int32.Parse(listViewY.SubItems(0).Text) = 0) Then
                        listViewY.Checked = listViewX.Checked
                    End If
                    ' CheckboxTextComparer puts unchecked items before checked ones before
                    ' ApplyOrder is applied.
                    Return ApplyOrder(checkboxComparer.Compare(listViewX, listViewY))
            End Select

        End Function

        Private Function ApplyOrder(ByVal result As Integer) As Integer
            ' Ascending and None both keep the comparer's sign; only Descending negates it.
            If m_OrderOfSort = SortOrder.Descending Then Return -result
            Return result
        End Function

#End Region

    End Class

#End Region

#Region " Image Text Comparer "

    ''' <summary>
    ''' The Integer image indexes pass through CStr in the shared comparer and are parsed back as
    ''' Int64, so they order numerically: index 2 before 10.
    ''' </summary>
    Public Class ImageTextComparer : Implements IComparer

        Private numberComparer As NumberCaseInsensitiveComparer = New NumberCaseInsensitiveComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

            Return (numberComparer.Compare(CType(x, ListViewItem).ImageIndex, CType(y, ListViewItem).ImageIndex))

        End Function

    End Class

#End Region

#Region " Checkbox Text Comparer "

    Public Class CheckboxTextComparer : Implements IComparer

        Private numberComparer As NumberCaseInsensitiveComparer = New NumberCaseInsensitiveComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

            ' Both sides reach the comparer as "True" or "False" text, y through CStr. Neither is
            ' numeric, so the case-insensitive text order puts "False" first, which sorts
            ' unchecked items ahead in ascending order.
            If CType(x, ListViewItem).Checked Then
                Return (numberComparer.Compare("True", CType(y, ListViewItem).Checked))
            Else
                Return (numberComparer.Compare("False", CType(y, ListViewItem).Checked))
            End If

        End Function

    End Class

#End Region

#Region " NumberCaseInsensitiveComparer "

    ''' <summary>
    ''' Shadows rather than overrides Compare, so this logic runs only when the call goes through a
    ''' NumberCaseInsensitiveComparer variable, as every caller here does. Through an IComparer or
    ''' CaseInsensitiveComparer reference, the base comparison runs instead.
    ''' </summary>
    Public Class NumberCaseInsensitiveComparer : Inherits CaseInsensitiveComparer

        Public Shadows Function Compare(ByVal x As Object, ByVal y As Object) As Integer

            Dim x1 As String = CStr(x)
            Dim y1 As String = CStr(y)

            ' Only x is tested for the prefix. Once it matches, y is cut at the same offset when y
            ' is at least four characters long.
            If ((x1.StartsWith("0x") = True) And _
                (x1.Length >= 5)) Then

                ' derive Sub-String (i.e. Rm/RF->Rm)
                Dim technician As String = x1.Substring(0, 4)



                ' The prefix path needs x to be 5 or 6 characters long and to start with 0x01
                ' through 0x09 or 0x0a. The remainders are then compared case-insensitively:
                ' "0x03B" against "0x07a" compares "B" with "a". Any other x that starts with 0x
                ' and is at least 5 long gets a plain text comparison and never reaches the
                ' numeric test.
                If ((((technician = "0x01") Or _
                    (technician = "0x02") Or _
                    (technician = "0x03") Or _
                    (technician = "0x04") Or _
                    (technician = "0x05") Or _
                    (technician = "0x06") Or _
                    (technician = "0x07") Or _
                    (technician = "0x08") Or _
                    (technician = "0x09") Or _
                    (technician = "0x0a")) And _
                    ((x1.Length = 5) Or _
                    (x1.Length = 6))) And (y1.Length >= 4)) Then
                    ' is technician
                    Return (MyBase.Compare(x1.Substring(4), y1.Substring(4)))

                Else
                    ' is not technician
                    Return (MyBase.Compare(x1, y1))

                End If

            End If

            Dim Int64x, Int64y As Int64

            ' Both sides are parsed, since And does not short-circuit, and only when both succeed
            ' are they compared as Int64. "9" against "10" comes out negative, where text order
            ' would put "10" first. Mixed pairs, non-numeric pairs and values beyond Int64 fall
            ' back to case-insensitive text.
            If ((Int64.TryParse(x1, Int64x) = True) And _
                (Int64.TryParse(y1, Int64y) = True)) Then

                ' is number
                Return (MyBase.Compare(Int64x, Int64y))

            Else

                ' is not number
                Return (MyBase.Compare(x1, y1))

            End If

        End Function

    End Class

#End Region

#Region " ListViewColumnSorter "

    ''' <summary>
    ''' Compares items by one column's text, trying dates before numbers and text, then negates the
    ''' result for Descending.
    ''' </summary>
    Public Class ListViewColumnSorter : Implements IComparer

        Private m_ColumnToSort As Integer
        Private m_WhichOrder As SortOrder

        Public Sub New(ByVal ColumnNumber As Integer, _
                ByVal NewOrder As SortOrder)

            m_ColumnToSort = ColumnNumber
            m_WhichOrder = NewOrder

        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
                Implements IComparer.Compare

            Dim ListViewX, ListViewY As ListViewItem

            ListViewX = CType(x, ListViewItem)
            ListViewY = CType(y, ListViewItem)

            Dim i As Integer = 0

            ' Nothing sorts before any item and two Nothings are equal; a descending order
            ' reverses this too.
            If ListViewX Is Nothing Then

                If ListViewY Is Nothing Then
                    i = 0
                Else
                    i = -1
                End If

            ElseIf ListViewY Is Nothing Then

                i = 1

            Else

                Dim sx As String = ListViewX.SubItems(Me.m_ColumnToSort).Text
                Dim sy As String = ListViewY.SubItems(Me.m_ColumnToSort).Text

                Dim dx, dy As DateTime

                ' Dates are used only when both cells parse under the current culture. If only one
                ' side parses, both fall through to NumberCaseInsensitiveComparer, so a date and a
                ' plain word compare as text.
                If DateTime.TryParse(sx, dx) AndAlso _
                    DateTime.TryParse(sy, dy) Then

                    i = DateTime.Compare(dx, dy)

                Else

                    Dim xi As New NumberCaseInsensitiveComparer

                    i = xi.Compare(sx, sy)

                End If

            End If

            If Me.m_WhichOrder = SortOrder.Descending Then i *= -1

            Return i

        End Function

    End Class

#End Region

#End Region
#Region " MIROVAN.UtilityLibrary.Math.vb "

#Region " Measurement Conversions "

    ''' <summary>
    ''' Each conversion apart from temperature is one multiplication by a fixed factor. 2.54 cm per
    ''' inch, 0.3048 m per foot and 0.9144 m per yard are exact, while most reverse factors are
    ''' rounded reciprocals.
    ''' </summary>
    Public Class Measurement

#Region " Length "

        Public Shared Function InchToCM(ByVal value As Double) As Double
            Return value * 2.54
        End Function
        Public Shared Function InchToMM(ByVal value As Double) As Double
            Return value * 25.4
        End Function
        Public Shared Function CMToInch(ByVal value As Double) As Double
            Return value * 0.3937007874
        End Function
        Public Shared Function MMToInch(ByVal value As Double) As Double
            Return value * 0.03937007874
        End Function
        Public Shared Function FeetToMetre(ByVal value As Double) As Double
            Return value * 0.3048
        End Function
        Public Shared Function MetreToFeet(ByVal value As Double) As Double
            Return value * 3.2808398951
        End Function
        Public Shared Function YardToMetre(ByVal value As Double) As Double
            Return value * 0.9144
        End Function
        Public Shared Function MetreToYard(ByVal value As Double) As Double
            Return value * 1.0936132983
        End Function
        Public Shared Function MileToKm(ByVal value As Double) As Double
            Return value * 1.609344
        End Function
        Public Shared Function KmToMile(ByVal value As Double) As Double
            ' This factor is shorter than the reciprocal of MileToKm's, so a round trip drifts:
            ' MileToKm(1) is 1.609344 and KmToMile of that is about 0.999998.
            Return value * 0.62137
        End Function

#End Region

#Region " Area "

        Public Shared Function AcreToM2(ByVal value As Double) As Double
            ' M2ToAcre's 0.000247105 is the reciprocal of 4046.8564224 rounded to six significant
            ' figures.
            Return value * 4046.8564224
        End Function
        Public Shared Function M2ToAcre(ByVal value As Double) As Double
            Return value * 0.000247105
        End Function

#End Region

#Region " Volume "

        Public Shared Function USGalToLitre(ByVal value As Double) As Double
            ' US gallons at 3.785411784 L and the imperial gallons of GalToLitre at 4.54609 L are
            ' separate pairs; using the wrong pair is off by about 20%.
            Return value * 3.785411784
        End Function
        Public Shared Function LitreToUSGal(ByVal value As Double) As Double
            Return value * 0.2641720524
        End Function
        Public Shared Function GalToLitre(ByVal value As Double) As Double
            Return value * 4.54609
        End Function
        Public Shared Function LitreToGal(ByVal value As Double) As Double
            Return value * 0.2199692483
        End Function

#End Region

#Region " Weight "

        Public Shared Function OzToGram(ByVal value As Double) As Double
            Return value * 28.349523125
        End Function
        Public Shared Function GramToOz(ByVal value As Double) As Double
            Return value * 0.0352739619
        End Function
        Public Shared Function LbToKg(ByVal value As Double) As Double
            ' 0.45359237 kg per pound is exact, and OzToGram's factor is that value times 1000
            ' divided by 16; the reverse factors are rounded.
            Return value * 0.45359237
        End Function
        Public Shared Function KgToLb(ByVal value As Double) As Double
            Return value * 2.2046226218
        End Function

#End Region

#Region " Temperature "

        ''' <summary>
        ''' c=(5/9)(f-32)
        ''' </summary>
        ''' <param name="temp"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function DegFToDegC(ByVal temp As Double) As Double
            ' Multiplying by 5 before dividing by 9 keeps whole results exact, so 212 °F gives 100 °C.
            Return (temp - 32) * 5.0 / 9.0
        End Function

        ''' <summary>
        ''' f=(9/5)c+32
        ''' </summary>
        ''' <param name="temp"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function DegCToDegF(ByVal temp As Double) As Double
            ' 1.8 equals 9/5, so 100 °C gives 212 °F and -40 °C gives -40 °F.
            Return (1.8 * temp) + 32
        End Function

#End Region

#Region " Power "
        Public Shared Function HPToWatt(ByVal value As Double) As Double
            ' The watt factor is rounded to 745.7, and the kilowatt and reverse factors follow
            ' from it by dividing by 1000 or inverting. The PS functions use 735.499 W per unit
            ' instead.
            Return value * 745.7
        End Function
        Public Shared Function HPToKw(ByVal value As Double) As Double
            Return value * 0.7457
        End Function
        Public Shared Function WattToHP(ByVal value As Double) As Double
            Return value * 0.0013410216
        End Function
        Public Shared Function KwToHP(ByVal value As Double) As Double
            Return value * 1.3410216
        End Function
        Public Shared Function PSToWatt(ByVal value As Double) As Double
            Return value * 735.499
        End Function
        Public Shared Function PSToKw(ByVal value As Double) As Double
            Return value * 0.735499
        End Function
        Public Shared Function WattToPS(ByVal value As Double) As Double
            Return value * 0.00135962158
        End Function
        Public Shared Function KwToPS(ByVal value As Double) As Double
            Return value * 1.35962158
        End Function
#End Region

    End Class

#End Region

#End Region
#Region " MIROVAN.UtilityLibrary.Files.MRUFileManager.vb "

#Region " MRUFileManager "
    Partial Public Class MRUFileManager
        ''' <summary>
        ''' Tag value that marks the tool strip items the parameterless Remove deletes.
        ''' </summary>
        Private Const FILE_TYPE As String = "file"


        ''' <summary>
        ''' Shell function that shortens a path with an ellipsis so it fits in cchMax characters,
        ''' counting the terminating null.
        ''' </summary>
        <DllImport("shlwapi.dll", CharSet:=CharSet.Auto)> _
        Private Shared Function PathCompactPathEx(ByVal pszOut As System.Text.StringBuilder _
         , ByVal szPath As String, ByVal cchMax As Integer, ByVal dwFlags As Integer) As Boolean
        End Function

        Private m_FirstRecentFilesMenuItem As ToolStripMenuItem
        Private m_RecentFilesToolStrip As ToolStrip
        Private m_OpenFilter As String
        Private m_OwnerForm As Form
        Private M_InitialDirectory As String
        ''' <summary>
        ''' _MaxDisplayNameLength goes straight to PathCompactPathEx and can't fall below 6 through
        ''' its property. _MaxMRULength caps both the in-memory list and the number of registry
        ''' slots written and read.
        ''' </summary>
        Private _MaxDisplayNameLength As Integer = 50
        Private _MaxMRULength As Integer = 128

        Private _NoDisplayedItem As Integer = 5
        Private _strDisplayPath As String = ""
        ''' <summary>
        ''' Oldest path first, newest last; SaveToRegistry and LoadFromRegistry both rely on this
        ''' order.
        ''' </summary>
        Private RecentFilesList As ArrayList = New ArrayList
        Private _RegistryPath As String
        Private _CurrentDir As String

        Public Sub New()

        End Sub

        ''' <summary>
        ''' The form that owns the recent files dialog.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property OwnerForm() As Form
            Get
                Return m_OwnerForm
            End Get
            Set(ByVal value As Form)
                m_OwnerForm = value
            End Set
        End Property

        ''' <summary>
        ''' The directory path used to open MRU files if they are no longer available
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property InitialDirectory() As String
            Get
                Return M_InitialDirectory
            End Get
            Set(ByVal value As String)
                M_InitialDirectory = value
            End Set
        End Property

        ''' <summary>
        ''' Get the list of MRU file names
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property List() As ArrayList
            Get
                Return RecentFilesList
            End Get

        End Property

        ''' <summary>
        ''' The path in the registry where the mru information is to be stored.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property RegistryPath() As String
            Get
                Return _RegistryPath
            End Get
            Set(ByVal Value As String)
                _RegistryPath = Value
            End Set
        End Property

        ''' <summary>
        ''' The maximum length of a file path displayed in a menu item. Paths longer 
        ''' than this getting the middle chopped out.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property MaxDisplayNameLength() As Integer
            Get
                Return _MaxDisplayNameLength
            End Get
            Set(ByVal value As Integer)
                ' Values of 6 or less are stored as 6, so setting 3 leaves 6.
                If value > 6 Then
                    _MaxDisplayNameLength = value
                Else
                    _MaxDisplayNameLength = 6
                End If
            End Set
        End Property

        ''' <summary>
        ''' The maximum length of the mru string used to record the info in the Registry.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property MaxMRULength() As Integer
            Get
                Return _MaxMRULength
            End Get
            Set(ByVal Value As Integer)
                ' Not checked against the current list. Lowering it doesn't shrink the list at
                ' once, since Add drops only one oldest entry per call, but SaveToRegistry writes
                ' only the newest MaxMRULength paths.
                _MaxMRULength = Value
            End Set
        End Property

        ''' <summary>
        ''' The maximum number of display files displayed.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property MaxMRUDisplayFiles() As Integer
            Get
                Return _NoDisplayedItem
            End Get
            Set(ByVal Value As Integer)
                _NoDisplayedItem = Value
            End Set
        End Property

        ''' <summary>
        ''' The last open directory.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property CurrentDir() As String
            Get
                Return _CurrentDir
            End Get
            Set(ByVal Value As String)
                _CurrentDir = Value
            End Set
        End Property

        ''' <summary>
        ''' You need to call this function to start the mru code running.
        ''' </summary>
        ''' <param name="pathOfRegistryEntry">Path to registry entry</param>
        ''' <param name="initialDir">Directory to be used to load MRU files if they are no longer avaialble</param>
        ''' <remarks></remarks>
        Public Sub Initialize(ByVal pathOfRegistryEntry As String, Optional ByVal initialDir As String = "", Optional ByVal openFilter As String = "")
            ' This overload leaves the owner form and menu item unset, so the private Remove,
            ' which walks m_RecentFilesToolStrip, needs the other overload.
            m_OwnerForm = Nothing
            ' CurrentDir starts at the process's working directory as it is when Initialize is
            ' called.
            CurrentDir = System.Environment.CurrentDirectory
            RegistryPath = pathOfRegistryEntry
            M_InitialDirectory = initialDir
        End Sub

        Public Sub Initialize(ByVal owner As Form, ByVal firstRecentFilesMenuItem As ToolStripMenuItem, ByVal pathOfRegistryEntry As String, Optional ByVal initialDir As String = "", Optional ByVal openFilter As String = "")
            m_OwnerForm = owner
            CurrentDir = System.Environment.CurrentDirectory
            RegistryPath = pathOfRegistryEntry
            M_InitialDirectory = initialDir

            Me.m_FirstRecentFilesMenuItem = firstRecentFilesMenuItem
            If m_FirstRecentFilesMenuItem IsNot Nothing Then
                ' The ToolStrip that owns the first menu item is where the parameterless Remove
                ' looks for items tagged "file".
                Me.m_RecentFilesToolStrip = m_FirstRecentFilesMenuItem.Owner
            End If

        End Sub


        ''' <summary>
        ''' Adds a new path to the list of recent files.
        ''' </summary>
        ''' <param name="pathToAdd">Path to add.</param>
        ''' <remarks></remarks>
        Public Sub Add(ByVal pathToAdd As String)

            ' Removing first keeps each path once and moves a re-added path to the newest end: [a,
            ' b, c] plus a gives [b, c, a]. ArrayList.Remove matches with String.Equals, so paths
            ' that differ only in case count as different.
            RecentFilesList.Remove(pathToAdd)
            RecentFilesList.Add(pathToAdd)
            ' At most one entry, the oldest at index 0, is dropped per call.
            If RecentFilesList.Count > _MaxMRULength Then
                RecentFilesList.RemoveAt(0)
            End If
            ' Each change is written to the registry immediately, before the menu is rebuilt.
            SaveToRegistry()
            RepopulateRecentList()

        End Sub

        ''' <summary>
        ''' Removes a path from the list of recent files.
        ''' </summary>
        ''' <param name="pathToRemove">Path to remove.</param>
        ''' <remarks></remarks>
        Public Sub Remove(ByVal pathToRemove As String)

            RecentFilesList.Remove(pathToRemove)
            SaveToRegistry()
            RepopulateRecentList()

        End Sub

        ''' <summary>
        '''Popup menu of recent files opened
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub RecentFiles_Popup(ByVal sender As Object, ByVal e As System.EventArgs)
            RepopulateRecentList()
        End Sub

        Private Sub Remove()
            Dim i As Integer = 0
            ' The index advances only when nothing was removed, because RemoveAt shifts later
            ' items down. Advancing after a removal would skip the item that moved into slot i.
            While i < m_RecentFilesToolStrip.Items.Count
                If m_RecentFilesToolStrip.Items(i).Tag IsNot Nothing AndAlso m_RecentFilesToolStrip.Items(i).Tag.ToString() = FILE_TYPE Then
                    m_RecentFilesToolStrip.Items.RemoveAt(i)
                Else
                    i += 1
                End If
            End While
        End Sub

        Private Sub MenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim menuItem As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
            If menuItem IsNot Nothing Then
                ' A String Tag is taken as the path; re-adding it moves it to the newest position
                ' and saves the list.
                Dim filePath As String = TryCast(menuItem.Tag, String)
                If filePath IsNot Nothing Then
                    Me.Add(filePath)
                End If
            End If

        End Sub

        Private Sub PopOnDropDownOpening(ByVal sender As Object, ByVal e As CancelEventArgs)
            ' Opening is cancelled while the first menu item has two or fewer drop-down items.
            e.Cancel = m_FirstRecentFilesMenuItem.DropDownItems.Count <= 2
        End Sub

        ' end popup menu of recent files opened

        ''' <summary>
        ''' Use this method to load the files into the MRU 
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub LoadMRU()

            ' Registry first, then the display, so the menu is built from the stored list.
            Me.LoadFromRegistry()
            Me.RepopulateRecentList()


        End Sub

        ''' <summary>
        ''' Return contracted path name.
        ''' </summary>
        ''' <param name="longpath">Path to shorter.</param>
        ''' <returns>String.</returns>
        ''' <remarks></remarks>
        Private Function GetCompactFilePath(ByVal longpath As String) As String
            Return GetCompactFilePath(longpath, _MaxDisplayNameLength)
        End Function

        ''' <summary>
        ''' Return contracted path name.
        ''' </summary>
        ''' <param name="longPath">Path to shorter.</param>
        ''' <param name="newLen">Length.</param>
        ''' <returns>String.</returns>
        ''' <remarks></remarks>
        Private Function GetCompactFilePath(ByVal longPath As String, ByVal newLen As Integer) As String
            ' The buffer has one slot more than newLen to hold the terminator; the Boolean result
            ' of the call isn't checked.
            Dim sb As New StringBuilder(newLen + 1)
            PathCompactPathEx(sb, longPath, newLen, 0)
            Return sb.ToString()
        End Function

        ''' <summary>
        ''' Load most recently used files from the registry.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub LoadFromRegistry()
            ' Cleared before reading. Errors are swallowed, so after a missing key or an exception
            ' the list is left empty or partly filled.
            RecentFilesList.Clear()

            Dim RegKey As RegistryKey
            Dim MruKey As RegistryKey
            Dim KeyName As String

            Try
                RegKey = Registry.CurrentUser.OpenSubKey(RegistryPath)
                If RegKey IsNot Nothing Then
                    ' All MaxMRULength slots that are saved are read. Walking from File1 (newest)
                    ' and inserting each at 0 restores oldest-first order: File1=c, File2=b gives [b, c].
                    For i As Integer = 1 To _MaxMRULength
                        KeyName = "File" & i.ToString
                        MruKey = RegKey.OpenSubKey(KeyName)

                        If MruKey IsNot Nothing Then
                            ' A slot whose value was deleted returns Nothing here and is skipped.
                            Dim value As Object = MruKey.GetValue("File")
                            If value IsNot Nothing Then RecentFilesList.Insert(0, value.ToString)
                            MruKey.Close()
                        End If
                    Next
                    RegKey.Close()
                End If
            Catch
            End Try

        End Sub

        ''' <summary>
        ''' Save most recently used files from the registry.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub SaveToRegistry()

            ' CreateSubKey runs before the Try, so an error here reaches the caller, while errors
            ' inside the loop are swallowed.
            Dim RegKey As RegistryKey = Registry.CurrentUser.CreateSubKey(RegistryPath)
            Dim MruKey As RegistryKey
            Dim FileName As String = String.Empty

            Try
                If RegKey IsNot Nothing Then
                    For i As Integer = 1 To _MaxMRULength
                        FileName = "File" & i.ToString
                        MruKey = RegKey.CreateSubKey(FileName)
                        If i <= RecentFilesList.Count Then
                            ' Slot i takes the i-th newest path: for [a, b, c], File1 = c, File2 =
                            ' b and File3 = a.
                            MruKey.SetValue("File", RecentFilesList(RecentFilesList.Count - i).ToString)
                        Else
                            ' Slots past the list length lose their value, and False means a value
                            ' that is already missing raises no error. The subkeys themselves
                            ' remain, and LoadFromRegistry skips them.
                            MruKey.DeleteValue("File", False)
                        End If
                        MruKey.Close()
                    Next
                    Try
                        RegKey.Close()
                    Catch
                    End Try
                End If
            Catch
            End Try

        End Sub

        ''' <summary>
        ''' Sub menu for more recent files opened
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub MoreResentFile(ByVal sender As Object, ByVal e As System.EventArgs)
            ShowAllRecent()
        End Sub

        ''' <summary>
        ''' Show all latest file that has been open
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub ShowAllRecent()

            ' Static keeps one dialog per MRUFileManager instance, created on the first call and
            ' reused afterwards.
            Static RcForm As New RecentFilesForm
            RcForm.RecentListView.Items.Clear()
            ' The rows are rebuilt each time in oldest-first order, and only paths that still
            ' exist on disk are listed. The second subitem carries the full path that is read back
            ' after OK.
            For Each f As String In RecentFilesList
                If System.IO.File.Exists(f) Then
                    Dim LstItem As New ListViewItem
                    Dim file As New FileInfo(f)
                    LstItem.Text = file.Name
                    LstItem.ImageIndex = RcForm.FindAssociatedIcon(f)
                    LstItem.SubItems.Add(f)
                    LstItem.ToolTipText = file.FullName
                    RcForm.RecentListView.Items.Add(LstItem)
                End If
            Next
            If RcForm.ShowDialog(m_OwnerForm).Equals(Windows.Forms.DialogResult.OK) Then
                ' Takes the first selected row, so OK needs a selection; SelectedItems(0) throws
                ' ArgumentOutOfRangeException when nothing is selected. The chosen path becomes
                ' the newest entry, and CurrentDir moves to its folder.
                Dim f As String = RcForm.RecentListView.SelectedItems(0).SubItems(1).Text
                Me.Add(f)
                CurrentDir = System.IO.Path.GetDirectoryName(f)
            End If

        End Sub

    End Class
#End Region

#End Region

End Namespace
