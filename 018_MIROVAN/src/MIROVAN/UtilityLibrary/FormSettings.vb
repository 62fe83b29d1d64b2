Imports System.IO
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Reflection

Namespace MIROVAN.UtilityLibrary
''' <summary>
''' Class to loads/save Forms Settings to the Registry.
''' </summary>
''' <remarks>
''' Settings are Loaded in the forms Shown Event
''' Settings are saved in the Forms Closing (Cancel Close)Event
''' </remarks>
Partial Public MustInherit Class FormSettings

  ''' <summary>
  ''' These are called from the base constructor before derived field initialisers run, so overrides
  ''' must not depend on derived fields.
  ''' </summary>
  Protected MustOverride Function CompanyId() As String
  Protected MustOverride Function AppId() As String

  Private oForm As Form
  Private FFormName As String
  Private FState As FormWindowState
  Private FLocation As System.Drawing.Point
  Private FSize As Size

#Region "Properties"

#Region "Public"

  ''' <summary>
  ''' Gets Set the Form Name that Settings are Stored under in the Registry
  ''' </summary>
  Public Property FormName() As String
    Get
      Return FFormName
    End Get
    Set(value As String)
      FFormName = value
    End Set
  End Property

  ''' <summary>
  ''' Gets Sets the State of the Form. eg: Minimised, Maximised, Normal
  ''' </summary>
  Public Overloads Property State() As System.Windows.Forms.FormWindowState
    Get
      Return FState
    End Get
    Set(value As System.Windows.Forms.FormWindowState)
      FState = value
    End Set
  End Property

  ''' <summary>
  ''' Gets Sets the Location (Top & Left) of the Form.
  ''' </summary>
  Public Overloads Property Location() As System.Drawing.Point
    Get
      Return FLocation
    End Get
    Set(value As System.Drawing.Point)
      FLocation = value
    End Set
  End Property

  ''' <summary>
  ''' Gets Sets the Size (Width & Heigt) of the Form.
  ''' </summary>
  Public Overloads Property Size() As System.Drawing.Size
    Get
      Return FSize
    End Get
    Set(value As System.Drawing.Size)
      FSize = value
    End Set
  End Property

#End Region ' Public

#End Region ' Properties

  ''' <summary>
  ''' Called if CompanyName and AppName not passed to overload Constructor.
  ''' Reads the Company Name and Application Name from CompanyId and AppId.
  ''' </summary>
  ''' <param name="f">Form whose Settings are being Loaded and Saved.</param>
  Public Sub New(ByVal f As Form)

    ' gets the Company Name and Application Name to construct the Registry Path.
    Dim company As String = CompanyId()
    Dim app As String = AppId()

    ' sets the Form
    oForm = f

    ' sets the form name
    FFormName = oForm.Name

    ' After this line FormName holds the MakePath result, not the bare form name. The assignment
    ' from oForm.Name only feeds this call.
    FFormName = MakePath(company + "\" + app, FFormName)

  End Sub

  ''' <summary>
  ''' Constructor
  ''' </summary>
  ''' <param name="f">Form whose Settings are being Loaded and Saved.</param>
  ''' <param name="name">CompanyName + '\' + ApplicationName</param>
  Public Sub New(ByVal f As Form, ByVal name As String)

    ' sets the Form
    oForm = f

    ' sets the form name
    FFormName = oForm.Name

    ' name is expected as CompanyName + "\" + ApplicationName.
    FFormName = MakePath(name, FFormName)

  End Sub

#Region "Private Methods"

  ''' <summary>
  ''' Gets an Instance of the Form Settings Structure
  ''' </summary>
  Private Function ReadStructureFromRegistry() As Md5Hasher
    ' Nothing is cached here. Each call builds a new Md5Hasher, which reads the stored values in
    ' its constructor.
    Return New Md5Hasher(FFormName)
  End Function

#End Region ' Private Methods

#Region "Public Methods"

  ''' <summary>
  ''' Loads the Form from it Current Settings
  ''' </summary>
  Public Sub Load()

    ' Reads the Settings from the Registry
    Dim r As Md5Hasher = ReadStructureFromRegistry()

    ' Sets the Form Location based on the Registry Settings
    oForm.Left = r.Left
    oForm.Top = r.Top

    ' Sets the Forms size based on Rgistry Settings
    oForm.Width = r.Width
    oForm.Height = r.Height

  End Sub

  ''' <summary>
  ''' Saves the Form as defined by Current Settings
  ''' </summary>
  Public Sub Save()

    ' creates an instance of the Registry Settings
    Dim r As Md5Hasher = ReadStructureFromRegistry()

    ' only save if the form state is Normal
    If (FState = FormWindowState.Normal) Then
      ' Sets the Form Top Left coordinate 
      r.Top = FLocation.Y
      r.Left = FLocation.X

      ' Sets the Forms Height and Width Dimensions
      r.Height = FSize.Height
      r.Width = FSize.Width
    End If

    ' Saves the Settings into the Registry
    r.Save()
  End Sub

  ''' <summary>
  ''' Saves the Form based on the Parameter supplied
  ''' </summary>
  ''' <param name="f">Form whose Settings are being Saved.</param>
  ''' <param name="company">Company Name stored in the Assembly Information</param>
  ''' <param name="app">Application Name Assembly Information</param>
  Public Shared Sub Save(ByVal f As Form, ByVal company As String, ByVal app As String)
    ' This key is built from three parts, while the shared Load builds its key from two.
    Dim r As New Md5Hasher(MakePath(company, app, f.Name))


    ' The bounds are taken from the form at save time. A minimised or maximised form keeps the
    ' last stored normal bounds.
    If (f.WindowState = FormWindowState.Normal) Then
      r.Top = f.Top
      r.Left = f.Left
      r.Height = f.Height
      r.Width = f.Width
    End If

    r.Save()
  End Sub

  ''' <summary>
  ''' Reads the Form Settings and Sets the Specified Form to those settings.
  ''' </summary>
  ''' <param name="f">Form whose Settings are being Loaded.</param>
  ''' <param name="company">Registry path the Form Settings are stored under</param>
  ''' <param name="name">Optional parameter Form name i.e Form . Name.</param>
  Public Shared Function Load(ByVal f As Form, ByVal company As String, Optional ByVal name As String = "") As String
    ' IIf evaluates both arguments, so f.Name is read even when name is given. An empty name falls
    ' back to f.Name.
    Dim path As String = MakePath(company, CStr(IIf(name = "", f.Name, name)))
    Dim r As New Md5Hasher(path)

    f.Width = r.Width
    f.Height = r.Height
    f.Top = r.Top
    f.Left = r.Left
    ' Forcing Normal makes the restored bounds take effect even if the form was opened maximised.
    f.WindowState = FormWindowState.Normal
    Return path
  End Function

#End Region ' Public Methods

  ''' <summary>
  ''' Inner class to retrieve the forms Location and Size settings.
  ''' </summary>
  Partial Friend Class Md5Hasher
    ''' <summary>
    ''' Unset fields are Nothing, which the Integer getters convert to 0. A form with no stored
    ''' values therefore gets zero position and size.
    ''' </summary>
    Private _left As Object
    Private _top As Object
    Private _width As Object
    Private _height As Object

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Constructor. Reads the Form Settings from the Registry
    ''' </summary>
    ''' <param name="strPath">CompanyName + "\" + AppName + "\" +Form . Name.</param>
    Public Sub New(ByVal strPath As String)
      ' strPath passes through MakePath again before it is read.
      ReadFromRegistry(MakePath(strPath))
    End Sub

    ''' <summary>
    ''' Sets Left from the Registry Settings
    ''' </summary>
    Public Property Left() As Integer
      Get
        Return _left
      End Get
      Set(ByVal value As Integer)
        _left = value
      End Set
    End Property

    ''' <summary>
    ''' Sets Top from the Registry Settings
    ''' </summary>
    Public Property Top() As Integer
      Get
        Return _top
      End Get
      Set(ByVal value As Integer)
        _top = value
      End Set
    End Property

    ''' <summary>
    ''' Sets Width from the Registry Settings
    ''' </summary>
    Public Property Width() As Integer
      Get
        Return _width
      End Get
      Set(ByVal value As Integer)
        _width = value
      End Set
    End Property

    ''' <summary>
    ''' Sets Height from the Registry Settings
    ''' </summary>
    Public Property Height() As Integer
      Get
        Return _height
      End Get
      Set(ByVal value As Integer)
        _height = value
      End Set
    End Property

  End Class
End Class

Public Class HTMLtoDOCX

  Public Shared Sub SaveDocX(ByVal HTMLPath As String, ByVal DocXPath As String)

  End Sub
  Public Shared Sub SaveText(ByVal HTMLPath As String, ByVal TextPath As String)

  End Sub

  Private Shared Sub ParseHTMLString(ByVal HTML As String, ByVal FilePath As String, ByVal IsText As Boolean)

  End Sub

  Public Shared Function GetDocX(ByVal HTML As String, Optional ByVal ExecOutput As Boolean = False) As Byte()

  End Function

  Public Shared Sub OpenHTML(ByVal HTMLPath As String, Optional ByVal ParseParams As String = "", Optional ByVal PreviewMode As Boolean = False)

  End Sub

  Public Shared Sub OpenText(ByVal TextPath As String, Optional ByVal ParseParams As String = "")

  End Sub
  Public Shared Sub OpenDocX(ByVal DocXPath As String, Optional ByVal ExecOutput As Boolean = False, Optional ByVal NavigateExternalLinks As Boolean = False)

  End Sub

  Public Shared Sub BreakLinks(ByVal FilePath As String)

  End Sub


End Class
End Namespace
