' Keeps a tree of report explorer entries and persists it as XML. Folders hold nested collections,
' and file entries name report files. ReportExplorer owns the root ReportExplorerItems, and GetXML
' serializes the whole object with XmlSerializer. Save writes that text to a file named by
' ReportDRSFile inside a given folder, and Load reads the same location back, keeping only the
' deserialized Items. ReportExplorerItems flattens the tree through a recursive walk, which
' ResetGUID uses to give items new identifiers.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.IO
Imports System.Xml.Serialization

Namespace DataReportEngine

#Region "Report Explorer"

    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor on this type; none is declared here,
    ''' so the implicit one serves both GetXML and Load.
    ''' </summary>
    <Serializable()> _
    Public Class ReportExplorer
        Inherits EngineClassBase

#Region "Enumerators"

        Private mstrPathName As String
        Private mblnIsLoaded As Boolean

#End Region

#Region "Class Declarations"

        ''' <summary>
        ''' Root collection of the tree. Load, when the file exists and parses, puts an empty
        ''' collection here if the value is Nothing. Save does the same once GetXML has succeeded.
        ''' </summary>
        Private WithEvents mobjItems As ReportExplorerItems
        Private mblnIsBusy As Boolean

#End Region

#Region "Ignored Properties"

        ''' <summary>
        ''' Runtime-only flag: it is hidden from the property grid and kept out of the XML, so it is
        ''' never saved or restored.
        ''' </summary>
        <Browsable(False), XmlIgnore()> _
        Public Property IsBusy() As Boolean
            Get
                Return mblnIsBusy
            End Get
            Set(ByVal value As Boolean)
                mblnIsBusy = value
            End Set
        End Property

        ''' <summary>
        ''' Also kept out of the XML and the grid. Load and Save take their folder as an argument
        ''' and neither read nor update this value.
        ''' </summary>
        <Browsable(False), XmlIgnore()> _
        Public Property PathName() As String
            Get
                Return mstrPathName
            End Get
            Set(ByVal value As String)
                mstrPathName = value
            End Set
        End Property

#End Region


#Region "Public Properties"

        ''' <summary>
        ''' Of this class's own members, Items is the one XmlSerializer writes, since it is
        ''' read/write and not XmlIgnore; IsLoaded and NodeCount are read-only and ignored.
        ''' </summary>
        <Browsable(False)> _
        Public Property Items() As ReportExplorerItems
            Get
                Return mobjItems
            End Get
            Set(ByVal value As ReportExplorerItems)
                mobjItems = value
            End Set
        End Property

        <XmlIgnore(), DisplayName("Is Loaded"), Description("True if the Report Explorer has been successfully Loaded."), Browsable(False), Category("Report Explorer")> _
        Public ReadOnly Property IsLoaded() As Boolean
            Get
                Return True
            End Get
        End Property

        <DisplayName("Node Count"), Description("The number of Elements in the Report Explorer."), Category("Report Explorer"), XmlIgnore(), Browsable(False)> _
        Public ReadOnly Property NodeCount() As Integer
            Get
                Return 0
            End Get
        End Property
#End Region

#Region "Public Functions"

        Public Sub Initialize()

            On Error GoTo ERROR_HANDLER

            Exit Sub
ERROR_HANDLER:
        End Sub

        Public Sub Clear()
            On Error Resume Next
        End Sub

        ''' <summary>
        ''' Serializes the whole explorer, with its Items tree, to a string in memory. Serializer
        ''' errors are not caught here and reach the caller; Save catches them. A StringWriter's
        ''' encoding is UTF-16, so the XML declaration names utf-16. Save then writes the text with
        ''' File.WriteAllText, and Load parses it from a StringReader, where the declared encoding
        ''' is not acted on.
        ''' </summary>
        Public Function GetXML() As String
            Dim objWriter As System.IO.StringWriter = Nothing
            Dim strResult As String = Nothing

            'Serialize the Report Explorer
            Dim xmlSerializer As XmlSerializer = New XmlSerializer(GetType(ReportExplorer))

            'Write the XML String
            objWriter = New StringWriter()
            ' Every object in the tree must be a ReportExplorerItem, ReportExplorerFolder or
            ' ReportExplorerFile. Any other subclass is unknown to the serializer and makes this
            ' call throw.
            xmlSerializer.Serialize(objWriter, Me)

            'Read the XML string from Memory
            strResult = objWriter.ToString

            Return strResult
        End Function

        ''' <summary>
        ''' Reads from the given folder joined with the file name that a default ReportDRSFile
        ''' reports. With the default empty folder, Path.Combine returns that file name alone, which
        ''' resolves against the process's current directory. Returns True only when the file exists
        ''' and deserializes without error. A missing file, unreadable text or malformed XML all end
        ''' in False, with the exception swallowed and Items left as it was.
        ''' </summary>
        Public Function Load(Optional pstrPathName As String = "") As Boolean

            'Attempt to Deserialize from the Defined Location
            Try
                'Declare Local Parameters
                Dim objFile As ReportDRSFile = New ReportDRSFile

                'Include the Folder Path
                pstrPathName = IO.Path.Combine(pstrPathName, objFile.File)

                'Make Sure the File Exists
                If IO.File.Exists(pstrPathName) Then
                    'Read the XML file from the Physical Path
                    Dim strContents As String = IO.File.ReadAllText(pstrPathName)

                    'Attempt to Deserialize the Report Explorer from the Content
                    Dim xmlSerializer As XmlSerializer = New XmlSerializer(GetType(ReportExplorer))

                    'Load the XML string into Memory
                    Dim objReader As New IO.StringReader(strContents)

                    'Perform the Deserialization
                    Dim objWrapper As ReportExplorer = xmlSerializer.Deserialize(objReader)

                    'Make Sure the Wrapper is Valid
                    If objWrapper IsNot Nothing Then
                        ' Only Items is taken from the deserialized copy. Me stays the same
                        ' instance, so anything already holding this explorer sees the new tree.
                        ' Parent values inside it are XmlIgnore and are not restored.
                        Me.mobjItems = objWrapper.Items
                    End If

                    'Make Sure the Items Collection is Valid
                    If Me.mobjItems Is Nothing Then
                        ' XML with no Items element deserializes with Items as Nothing;
                        ' substituting an empty collection means a True result always leaves Items
                        ' usable.
                        Me.mobjItems = New ReportExplorerItems
                    End If

                    Return True
                End If

            Catch ex As Exception
            End Try

            Return False
        End Function

        ''' <summary>
        ''' Needs a non-empty folder path; for "" it returns False without writing. The target is
        ''' pstrPathName combined with the File value of a ReportDRSFile built from pstrPathName
        ''' itself. The file is written only when GetXML produced text, and any exception along the
        ''' way is swallowed and reported as False.
        ''' </summary>
        Public Function Save(Optional pstrPathName As String = "") As Boolean

            'Attempt to Save the Report Explorer
            Try
                'Make Sure the File Name is Valid
                If pstrPathName = "" Then Return False

                Try
                    'Declare Local Parameters
                    Dim objFile As ReportDRSFile = New ReportDRSFile(pstrPathName)
                    ' GetXML runs before the empty-collection substitution below. An explorer
                    ' whose Items is Nothing is therefore saved without an Items element, while
                    ' the in-memory object ends up with an empty collection. Load turns the
                    ' missing element back into an empty collection, so the round trip agrees.
                    Dim strContents As String = GetXML()

                    'Make Sure the Items Collection is Valid
                    If Me.mobjItems Is Nothing Then
                        Me.mobjItems = New ReportExplorerItems
                    End If

                    'Save the File to the Defined File Location
                    If strContents <> "" Then
                        'Include the Folder Path
                        pstrPathName = IO.Path.Combine(pstrPathName, objFile.File)

                        'Save the Physical File
                        IO.File.WriteAllText(pstrPathName, strContents)

                        ' True means File.WriteAllText, which creates or overwrites the target,
                        ' completed without error.
                        Return True
                    End If

                Catch ex As Exception
                End Try

            Catch ex As Exception

            End Try

            Return False
        End Function

        Public Function Delete(pstrPathName As String) As Boolean
            Return True
        End Function

#End Region

#Region "Form Event Handlers"


#End Region

#Region "Event Handlers"


#End Region

    End Class

    ''' <summary>
    ''' Leaf entry of the tree: a report file location plus the common item details inherited from
    ''' ReportExplorerItem.
    ''' </summary>
    <Serializable()> _
    Public Class ReportExplorerFile
        Inherits ReportExplorerItem

#Region "Structures"


#End Region

#Region "Enumerators"


#End Region

#Region "Private Properties"

        Private mstrReportFile As String

#End Region

#Region "Public Properties"

        ''' <summary>
        ''' Stored as plain text. The dialog filter and UIFilenameEditor only shape the grid's file
        ''' picker (.drs, .drt, .xml or any file), and nothing here checks that the file exists.
        ''' </summary>
        <DisplayName("Report File"), Category("Report Explorer"), Description("The Location to the Report File."), FileDialogFilter("DRS files (*.drs)|*.drs|DRT files (*.drt)|*.drt|XML files (*.xml)|*.xml|All files (*.*)|*.*"), Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))>
        Public Property ReportFile() As String
            Get
                Return mstrReportFile
            End Get
            Set(ByVal value As String)
                mstrReportFile = value
            End Set
        End Property

#End Region

    End Class

    ''' <summary>
    ''' Branch entry whose own Items can hold files and further folders, giving the tree any depth.
    ''' The collection starts as Nothing and is not created here, so a caller must assign it before
    ''' adding children.
    ''' </summary>
    <Serializable()> _
    Public Class ReportExplorerFolder
        Inherits ReportExplorerItem

#Region "Structures"


#End Region

#Region "Enumerators"


#End Region

#Region "Private Properties"

        Private mobjItems As ReportExplorerItems

#End Region

#Region "Public Properties"

        ''' <summary>
        ''' Browsable(False) only hides the children from the property grid. The property is still
        ''' serialized, which is how nested folders reach the XML.
        ''' </summary>
        <Browsable(False)> _
        Public Property Items() As ReportExplorerItems
            Get
                Return mobjItems
            End Get
            Set(ByVal value As ReportExplorerItems)
                mobjItems = value
            End Set
        End Property

#End Region

#Region "Public Functions"

        ''' <summary>
        ''' Returns False both when Items is Nothing and when it is empty. ReportExplorerItemLoop
        ''' relies on this to stop at leaf folders without a null check of its own.
        ''' </summary>
        Public Function HasChildren() As Boolean
            Return (Me.Items IsNot Nothing AndAlso Me.Items.Count > 0)
        End Function

#End Region

    End Class

    ''' <summary>
    ''' XmlInclude registers the two subclasses, so collections typed as ReportExplorerItem can
    ''' write and read folders and files, tagged with xsi:type. A new subclass must be listed here
    ''' too.
    ''' </summary>
    <Serializable()>
    <XmlInclude(GetType(ReportExplorerFolder)), XmlInclude(GetType(ReportExplorerFile))>
    Public Class ReportExplorerItem
        Inherits EngineClassBase

#Region "Structures"


#End Region

#Region "Enumerators"


#End Region

#Region "Private Properties"

        Private mstrName As String
        Private mstrDescription As String
        Private mstrReference As String
        Private mstrNotes As String
        Private mstrGUID As String
        Private mstrCreatedBy As String
        Private mstrModifiedBy As String
        Private mdtCreatedDate As Date
        Private mdtModifiedDate As Date
        Private mobjParent As ReportExplorerItem

#End Region

#Region "Public Properties"

        ''' <summary>
        ''' Kept out of the XML because a child pointing back at its folder would form a cycle that
        ''' XmlSerializer cannot write. Neither Add nor Load assigns it.
        ''' </summary>
        <XmlIgnore(), Browsable(False)> _
        Public Property Parent() As ReportExplorerItem
            Get
                Return mobjParent
            End Get
            Set(ByVal value As ReportExplorerItem)
                mobjParent = value
            End Set
        End Property

        <Category("Report Explorer"), DisplayName("Name"), Description("The Report Explorer Item Name.")>
        Public Property Name() As String
            Get
                Return mstrName
            End Get
            Set(ByVal value As String)
                mstrName = value
            End Set
        End Property

        <Description("The Description for the Report Explorer Item."), Category("Report Explorer"), DisplayName("Description")>
        Public Property Description() As String
            Get
                Return mstrDescription
            End Get
            Set(ByVal value As String)
                mstrDescription = value
            End Set
        End Property

        <Description("The Reference for the Report Explorer Item."), Category("Report Explorer")>
        Public Property Reference() As String
            Get
                Return mstrReference
            End Get
            Set(ByVal value As String)
                mstrReference = value
            End Set
        End Property

        <Description("The Report Explorer Item Notes."), Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor)), Category("Report Explorer"), DisplayName("Notes")>
        Public Property Notes() As String
            Get
                Return mstrNotes
            End Get
            Set(ByVal value As String)
                mstrNotes = value
            End Set
        End Property

        ''' <summary>
        ''' Read-only only in the property grid, so code can still set it. ResetGUID does so with
        ''' Guid.NewGuid().ToString, the 36-character hyphenated form.
        ''' </summary>
        <[ReadOnly](True), DisplayName("GUID"), Category("Report Explorer"), Browsable(True), Description("The GUID (Global Unique Identifier) for the Report Explorer Item.")>
        Public Property GUID() As String
            Get
                Return mstrGUID
            End Get
            Set(ByVal value As String)
                mstrGUID = value
            End Set
        End Property

        ''' <summary>
        ''' The audit values below are shown read-only in the grid but are ordinary settable,
        ''' serialized properties.
        ''' </summary>
        <DisplayName("Created By"), [ReadOnly](True), Category("Report Explorer"), Description("The Creator of the Report Explorer Item.")>
        Public Overloads Property CreatedBy() As String
            Get
                Return mstrCreatedBy
            End Get
            Set(ByVal value As String)
                mstrCreatedBy = value
            End Set
        End Property

        <Category("Report Explorer"), Description("The Created Date of the Report Explorer Item."), [ReadOnly](True), DisplayName("Created Date")>
        Public Overloads Property CreatedDate() As Date
            Get
                Return mdtCreatedDate
            End Get
            Set(ByVal value As Date)
                mdtCreatedDate = value
            End Set
        End Property

        <Description("The Modifier of the Report Explorer Item."), DisplayName("Modified By"), Category("Report Explorer"), [ReadOnly](True)>
        Public Overloads Property ModifiedBy() As String
            Get
                Return mstrModifiedBy
            End Get
            Set(ByVal value As String)
                mstrModifiedBy = value
            End Set
        End Property

        <Category("Report Explorer"), [ReadOnly](True), Description("The Modified Date of the Report Explorer Item."), DisplayName("Modified Date")>
        Public Overloads Property ModifiedDate() As Date
            Get
                Return mdtModifiedDate
            End Get
            Set(ByVal value As Date)
                mdtModifiedDate = value
            End Set
        End Property

        <Description("The Type Name of the Report Explorer Item."), DisplayName("Type Name"), Category("Report Explorer"), XmlIgnore(), [ReadOnly](True)> _
        Public ReadOnly Property TypeName() As String
            Get
                Return ""
            End Get
        End Property

#End Region

#Region "Public Functions"

        Public Function IsValid() As Boolean
            Return True
        End Function

#End Region


    End Class

    ''' <summary>
    ''' Ordered list of explorer entries built on EngineCollectionBase. The GetCollection overloads
    ''' return new collections that share the same item instances rather than copies.
    ''' </summary>
    <Serializable()>
    Public Class ReportExplorerItems
        Inherits EngineCollectionBase(Of ReportExplorerItem)

#Region "Enumerators"


#End Region

#Region "Public Properties"


#End Region

#Region "Public Functions"

        ''' <summary>
        ''' Appends e to the base class's inner list and hands back the same reference. It does no
        ''' check for Nothing or for an item already present.
        ''' </summary>
        Public Function Add(ByVal e As ReportExplorerItem) As ReportExplorerItem
            ' Declare Local Parameters
            Dim pobjResult As ReportExplorerItem = e

            ' Add the Item to the Collection
            Me.Items.Add(pobjResult)

            ' Return the Result
            Return pobjResult
        End Function

        Public Function Remove(ByVal pguidKey As Guid) As Boolean
            Return True
        End Function

        Default Public Overridable Shadows Property Item(pguidKey As Guid) As ReportExplorerItem
            Get
                Return Nothing
            End Get
            Set(value As ReportExplorerItem)
            End Set
        End Property

        Public Function Search(ByVal pstrKey As String, Optional ByRef pobjResult As ReportExplorerItem = Nothing) As Boolean
            Return False
        End Function

        ''' <summary>
        ''' Gives each item returned by GetCollection a fresh GUID string. Because that collection
        ''' holds the tree's own instances, the change lands on the real items. Only items that
        ''' GetCollection reaches are renewed.
        ''' </summary>
        Public Sub ResetGUID(Optional ByVal pblnIncludeNested As Boolean = True)
            Dim objItems As ReportExplorerItems = GetCollection(pblnIncludeNested)
            Dim objItem As ReportExplorerItem = Nothing

            For Each objItem In objItems
                objItem.GUID = System.Guid.NewGuid.ToString
            Next

        End Sub

        ''' <summary>
        ''' Flattens the contents of the top-level folders; top-level entries themselves are not
        ''' added. Example: the top level [FolderA{File1, FolderB{File2}}, File3] gives [File1,
        ''' FolderB, File2] with nesting. Without nesting it gives [File1, FolderB], since a
        ''' top-level folder's direct children are always taken.
        ''' </summary>
        Public Function GetCollection(Optional ByVal pblnIncludeNested As Boolean = True) As ReportExplorerItems
            Dim objResult As ReportExplorerItems = New ReportExplorerItems

            'Loop through all the Report Explorer Items Recursively
            For Each objItem As ReportExplorerItem In Me.Items
                'Check if this is a Folder
                If TypeOf objItem Is ReportExplorerFolder Then
                    ' TypeOf has already matched, so TryCast cannot yield Nothing here.
                    ReportExplorerItemLoop(TryCast(objItem, ReportExplorerFolder), objResult, pblnIncludeNested)

                End If
            Next

            Return objResult
        End Function

        ''' <summary>
        ''' Flattens one folder's contents, without the folder itself. Passing Nothing throws when
        ''' the walk calls HasChildren.
        ''' </summary>
        Public Function GetCollection(ByVal pobjFolder As ReportExplorerFolder, Optional ByVal pblnIncludeNested As Boolean = True) As ReportExplorerItems
            Dim objResult As ReportExplorerItems = New ReportExplorerItems

            'Assign the Item Collection for Recursion
            ReportExplorerItemLoop(pobjFolder, objResult, pblnIncludeNested)

            Return objResult
        End Function

        Public Function GetCollection(ByVal pguidKey As Guid, Optional ByVal pblnIncludeNested As Boolean = True) As ReportExplorerItems
            Return Nothing
        End Function

#End Region

#Region "Private Functions"

        ''' <summary>
        ''' Depth-first, pre-order walk: each child is appended before its own children, so a folder
        ''' always precedes its contents in the result. Recursion goes as deep as the folders nest,
        ''' and a folder that contains itself or an ancestor would never finish.
        ''' </summary>
        Private Sub ReportExplorerItemLoop(ByVal pobjFolder As ReportExplorerFolder, ByVal pcolItems As ReportExplorerItems, Optional ByVal pblnIncludeNested As Boolean = True)

            'Make sure the Folder has Children
            If pobjFolder.HasChildren Then
                'Loop through all the Report Explorer Items Recursively
                For Each objItem As ReportExplorerItem In pobjFolder.Items
                    'Add the Item to the Collection
                    pcolItems.Add(objItem)

                    'Check if this is a Folder
                    If pblnIncludeNested AndAlso TypeOf objItem Is ReportExplorerFolder Then
                        ' The same pcolItems instance is passed down, so every level appends into
                        ' one result.
                        ReportExplorerItemLoop(TryCast(objItem, ReportExplorerFolder), pcolItems, pblnIncludeNested)

                    End If
                Next

            End If

        End Sub

#End Region
    End Class

#End Region
End Namespace
