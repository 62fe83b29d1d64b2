Imports System.Xml

Namespace DirReader


    ''' <summary>
    ''' Builds XML, a DataSet or an XmlDocument from a directory listing, using a path, an extension
    ''' filter and a search depth.
    ''' </summary>
    Public Class DirToXML
        'Local variables
        Dim _FileRead As FileReadOption
        Dim _ContinueOnError As Boolean
        Dim _Cancel As Boolean
        Dim _DataXML As String
        ''' <summary>
        ''' Disabled is 0, which is the default value of an unassigned _FileRead field, so a new
        ''' instance starts with file reading disabled.
        ''' </summary>
        Enum FileReadOption
            Disabled = 0
            Text = 1
            Binary = 2
        End Enum
        ''' <summary>
        ''' This array is Shared, so every instance sees the same list. Entries are lower-case and
        ''' have no leading dot.
        ''' </summary>
        Private Shared _Extensions() As String = New String() { _
            "sao" _
           , "ao" _
           , "lzy" _
           , "html" _
           , "htm" _
           , "xml" _
           , "csv" _
           , "bat" _
           , "vb" _
           , "vbs" _
           , "js" _
           , "css" _
          }

        'Public interface
        ''' <summary>
        ''' Promp the thread to cancel executioon
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Cancel()

        End Sub

        ''' <summary>
        ''' The temporary XML after calling  GetString function (the generated XMl)
        ''' </summary>
        ''' <value></value>
        Public ReadOnly Property DataXML() As String
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' The list of file extensions to read (all by default) see <see cref="GetString"></see> function
        ''' </summary>
        ''' <value></value>
        ''' <remarks></remarks>
        Public ReadOnly Property Extensions() As String()
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        '''Reader Option: Disable the file reading option, enable text reading mode or enable Binary Reading mode
        ''' </summary>
        ''' <value>FileReadOption.Disabled, FileReadOption.Text or FileReadOption.Binary</value>
        ''' <remarks></remarks>
        Public Property FileReader() As FileReadOption
            Get
                ' Returning Nothing from an Enum-typed property converts to 0, so this getter
                ' yields FileReadOption.Disabled.
                Return Nothing
            End Get
            Set(ByVal value As FileReadOption)
            End Set
        End Property

        ''' <summary>
        ''' Ignore documents and continue reading until end of directory
        ''' </summary>
        ''' <value>True by default</value>
        ''' <remarks></remarks>
        Public Property ContinueOnError() As Boolean
            Get
                ' The getter returns True whatever was assigned, and the setter keeps no value.
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property

        'Public interface
        ''' <summary>
        ''' Generates an XML string from a Directory extension list
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetString(ByVal Path As String, Optional ByVal Filter As String = "", Optional ByVal SearchOption As System.IO.SearchOption = System.IO.SearchOption.TopDirectoryOnly) As String
            ' Filter defaults to empty and SearchOption defaults to the top directory only.
            ' GetDataset, GetDocument and BuildString take the same three parameters with the same
            ' defaults.
            Return Nothing
        End Function

        'Public interface
        ''' <summary>
        ''' Generates an DataSet from a Directory extension list
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetDataset(ByVal Path As String, Optional ByVal Filter As String = "", Optional ByVal SearchOption As System.IO.SearchOption = System.IO.SearchOption.TopDirectoryOnly) As DataSet
            Return Nothing
        End Function

        'Public interface
        ''' <summary>
        ''' Generates an xmlDocument from a Directory extension list
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetDocument(ByVal Path As String, Optional ByVal Filter As String = "", Optional ByVal SearchOption As System.IO.SearchOption = System.IO.SearchOption.TopDirectoryOnly) As XmlDocument
            Return Nothing
        End Function

        'Internal functions
        Private Function BuildString(ByVal Path As String, Optional ByVal Filter As String = "", Optional ByVal SearchOption As System.IO.SearchOption = System.IO.SearchOption.TopDirectoryOnly) As String
            Return Nothing
        End Function

        ''' <summary>
        ''' A string with the content of the file
        ''' Depends on the <see  cref="FileReadOption"></see>.
        ''' </summary>
        ''' <param name="Path">Path to load either as a file, or a as search in the directory</param>
        ''' <param name="Filter">If as directory, the comma delimited file extensions  and patterns to include (ie: *... )</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function ReadFile(ByVal Path As String, Optional ByVal Filter As String = "") As String
            ' Filter defaults to empty. Callers receive Nothing and must test for it.
            Return Nothing
        End Function

    End Class

End Namespace
