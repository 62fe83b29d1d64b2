' Describes where a Python script lives, as a URI builder object that a property grid can edit.
' The read class offers an open-file picker and the write class a save-file picker, both filtered
' to .py files. Each class checks its license in its shared constructor and hands every
' constructor on to DataURIBuilderEncrypted. Each overrides File only to attach designer
' attributes, so parsing, defaults and building the URI string all come from the base class.
' Unlike DataJSonBuilderRead, neither class adds its own query parameter.
Imports System.ComponentModel
Imports System.ComponentModel.Design

#Region "Python String Argument Group"
#Region "Python File Read"
<Serializable(), LicenseProvider(GetType(MIROVAN.LicenseHelper.ProjectLicenseManagerProvider))>
Public Class DataPythonBuilderRead
    Inherits DataURIBuilderEncrypted

    Shared Sub New()
        ' Runs once, before the type is first used. If no license is granted, Validate throws, and
        ' the runtime reports a TypeInitializationException on this and every later use of the
        ' class.
        LicenseManager.Validate(GetType(DataPythonBuilderRead))
    End Sub

#Region "Read constructors"
    '''	<summary>
    '''	Create a Data source (Load)
    '''	</summary>
    Public Sub New()
        MyBase.New(String.Empty)
    End Sub


    '''	<summary>
    '''	Create a Data source (uri loaded from string))
    '''	</summary>
    Public Sub New(ByVal dataSource__1 As String)
        MyBase.New(dataSource__1)
    End Sub


    '''	<summary>
    '''	Create a Data source (uri loaded from uri))
    '''	</summary>
    Public Sub New(ByVal dataSource__1 As Uri)
        MyBase.New(dataSource__1)
    End Sub

#End Region

    ''' <summary>
    ''' The getter and setter only pass through to the base. The override exists to give File an
    ''' open-file editor with a .py filter. RefreshProperties.All makes a property grid read every
    ''' property again after File is set.
    ''' </summary>
    <DisplayName("File")> _
    <Category("Location")> _
    <RefreshProperties(RefreshProperties.All)> _
    <Description("The File resource referenced by the URI.")> _
    <FileDialogFilter("PY files (*.py)|*.py|All files (*.*)|*.*")> _
    <System.ComponentModel.Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <OpenFile()> _
    Public Overrides Property File As String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As String)

            MyBase.File = value
        End Set
    End Property


    ''' <summary>
    ''' Adds no checking of its own: Parse(s) returns the same as New DataPythonBuilderRead(s), so
    ''' any bad input fails, or not, in the base constructor.
    ''' </summary>
    Public Shared Function Parse(ByVal dataSource__ As String) As DataPythonBuilderRead
        Return New DataPythonBuilderRead(dataSource__)
    End Function

End Class
#End Region
#Region "Python File Write"
<Serializable(), LicenseProvider(GetType(MIROVAN.LicenseHelper.ProjectLicenseManagerProvider))>
Public Class DataPythonBuilderWrite
    Inherits DataURIBuilderEncrypted

    Shared Sub New()
        LicenseManager.Validate(GetType(DataPythonBuilderWrite))
    End Sub

#Region "Write constructors"""
    Public Sub New()
        MyBase.New(String.Empty)
    End Sub

    Public Sub New(ByVal dataSource__1 As String)
        MyBase.New(dataSource__1)
    End Sub

    Public Sub New(ByVal dataSource__1 As Uri)
        MyBase.New(dataSource__1)
    End Sub

#End Region

    ''' <summary>
    ''' Identical to the reader's File except that it is marked SaveFile instead of OpenFile.
    ''' </summary>
    <Description("The File resource referenced by the URI.")> _
    <System.ComponentModel.Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <DisplayName("File")> _
    <Category("Location")> _
    <SaveFile()> _
    <FileDialogFilter("PY files (*.py)|*.py|All files (*.*)|*.*")> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Overrides Property File As String
        Get
            Return MyBase.File
        End Get
        Set(ByVal value As String)

            MyBase.File = value
        End Set
    End Property

    Public Shared Function Parse(ByVal dataURI__1 As String) As DataPythonBuilderWrite
        Return New DataPythonBuilderWrite(dataURI__1)
    End Function

End Class
#End Region  'File

#End Region
