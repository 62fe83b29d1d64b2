#Region " Option Statements "

Option Explicit On
Option Strict On
Option Infer Off

#End Region

#Region " Imports Statements "

Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design

Imports MIROVAN.Common

#End Region

Namespace DataReportEngine

#Region " ReportTableCellStylings Class "

  ''' <summary>
  ''' Report Table Cell Stylings Class
  ''' </summary>
  <Serializable()> _
  <XmlType(TypeName:="ReportTableCellStylings")> _
  <XmlRoot("ReportTableCellStylings")> _
  Public Class ReportTableCellStylings
    Inherits ReportStylings

    ''' <summary>
    ''' Default Constructor
    ''' </summary>
    Public Sub New()

      ' initialize the base class
      MyBase.New()

    End Sub

    ''' <summary>
    ''' Merges the Report Table Cell Stylings into a single Styling.
    ''' </summary>
    ''' <returns>ReportTableCellStyling Object</returns>
    Public Function Merge() As ReportTableCellStyling

      Try
        ' The Using block disposes the DebugStack on every way out of the method, including the
        ' Return inside it and any thrown exception.
        Using o As New DebugStack(System.Reflection.MethodInfo.GetCurrentMethod)

          ' no validation rules for object at this time

          ' define the return value
          Dim v As ReportTableCellStyling

          ' assign rules
          v = Nothing

          ' return the object
          Return v

        End Using
      Catch exp As System.Exception
        ' The exception goes to ExceptionManager and is not rethrown here, so control falls
        ' through to the final Return Nothing.
        ExceptionManager.Manage(exp)
      End Try

      Return Nothing

    End Function

  End Class

#End Region

#Region " ReportTableCellText Class "

  ''' <summary>
  ''' Report Table Cell Text Class
  ''' </summary>
  <Serializable()> _
  <XmlType(TypeName:="ReportTableCellText")> _
  <XmlRoot("ReportTableCellText")> _
  Public Class ReportTableCellText
    Inherits ReportItem

#Region " Variables and Properties "

    ' variables
    Private mContent As String
    ''' <summary>
    ''' The default constructor sets mTextType to RTF; mOrientation starts at the enum's zero value,
    ''' and mAsImage and mHidden start as False.
    ''' </summary>
    Private mTextType As ReportText.TextTypes
    ''' <summary>
    ''' Both collections are created in the default constructor, and the name overload runs that
    ''' constructor first, so every new item starts with empty lists rather than Nothing. Only an
    ''' explicit assignment through the setters can make them Nothing.
    ''' </summary>
    Private mExpressions As ReportExpressionItems
    Private mFields As ReportFieldings
    Private mOrientation As System.Drawing.RotateFlipType
    Private mAsImage As Boolean
    Private mHidden As Boolean

#Region " Text Type "

    ''' <summary>
    ''' The Report Text Type as either Plain Text, RTF or HTML.
    ''' </summary>
    <Category("Report Output")> _
    <Description("The Report Text Type as either Plain Text, RTF or HTML.")> _
    <DisplayName("Text Type")> _
    Public Property TextType As ReportText.TextTypes
      Get
        Return Me.mTextType
      End Get
      Set(ByVal value As ReportText.TextTypes)
        Me.mTextType = value
      End Set
    End Property

#End Region

#Region " Expressions "

    ''' <summary>
    ''' The list of Report Expressions for the Text Content.
    ''' </summary>
    <ItemName("ReportExpression")> _
    <Title("Report Expressions")> _
    <Category("Report Text")> _
    <DisplayName("Expressions")> _
    <Description("The list of Report Expressions for the Text Content.")> _
    Public Property Expressions() As ReportExpressionItems
      Get
        Return Me.mExpressions
      End Get
      Set(ByVal value As ReportExpressionItems)
        Me.mExpressions = value
      End Set
    End Property

#End Region

#Region " Fields "

    ''' <summary>
    ''' The list of Report Fields for the Text Content.
    ''' </summary>
    <Title("Report Fields")> _
    <Description("The list of Report Fields for the Text Content.")> _
    <ItemName("ReportField")> _
    <Category("Report Text")> _
    <DisplayName("Fields")> _
    Public Property Fields() As ReportFieldings
      Get
        Return Me.mFields
      End Get
      Set(ByVal value As ReportFieldings)
        Me.mFields = value
      End Set
    End Property

#End Region

#Region " BuildOption "

    ''' <summary>
    ''' The Build Option for the Report Item. The Report Item can be Included in the HTML and / or PDF Builds.
    ''' </summary>
    <Category("Report Output")> _
    <Description("The Build Option for the Report Item. The Report Item can be Included in the HTML and / or PDF Builds.")> _
    <DisplayName("Build Option")> _
    <System.ComponentModel.Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor))> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Shadows Property BuildOption As ReportBaseOutput.BuildOptions
      Get
        ' This property is Shadows only to attach the flag-enum editor and RefreshProperties to
        ' the grid entry. The value is stored in the base class, so base-typed and derived-typed
        ' reads always return the same value.
        Return MyBase.BuildOption
      End Get
      Set(ByVal value As ReportBaseOutput.BuildOptions)
        MyBase.BuildOption = value
      End Set
    End Property

#End Region

#Region " Content "

    ''' <summary>
    ''' The Report Text Content.
    ''' </summary>
    <Category("Report Text")> _
    <Description("The Report Text Content.")> _
    <DisplayName("Content")> _
    <System.ComponentModel.Editor(GetType(ContentEditor), GetType(UITypeEditor))> _
    Public Overridable Property Content As String
      Get
        ' ToOutput returns this value unchanged, so an unset Content is output as Nothing.
        Return Me.mContent
      End Get
      Set(ByVal value As String)
        Me.mContent = value
      End Set
    End Property

#End Region

#Region " Orientation "

    ''' <summary>
    ''' The Report Table Cell Text Orientation.
    ''' </summary>
    <Category("Report Text")> _
    <Description("The Report Table Cell Text Orientation.")> _
    <DisplayName("Orientation")> _
    Public Property Orientation As System.Drawing.RotateFlipType
      Get
        Return Me.mOrientation
      End Get
      Set(ByVal value As System.Drawing.RotateFlipType)
        Me.mOrientation = value
      End Set
    End Property

#End Region

#Region " AsImage "

    ''' <summary>
    ''' The Report Table Cell Text as an Image.
    ''' </summary>
    <Category("Report Text")> _
    <Description("The Report Table Cell Text as an Image.")> _
    <DisplayName("As Image")> _
    Public Property AsImage As Boolean
      Get
        Return Me.mAsImage
      End Get
      Set(ByVal value As Boolean)
        Me.mAsImage = value
      End Set
    End Property

#End Region

#Region " Hidden "

    ''' <summary>
    ''' Builds for Contextual Data but Hides the Report Item Output.
    ''' </summary>
    <Category("Report Text")> _
    <DisplayName("Hidden")> _
    <Description("Builds for Contextual Data but Hides the Report Item Output.")> _
    Public Overridable Property Hidden As Boolean
      Get
        Return Me.mHidden
      End Get
      Set(ByVal value As Boolean)
        Me.mHidden = value
      End Set
    End Property

#End Region

#Region " Editor "

    ''' <summary>
    ''' The Report Properties Page Editor for the Report Item.
    ''' </summary>
    <Category("Report Item")> _
    <Description("The Report Properties Page Editor for the Report Item.")> _
    <DisplayName("Editor")> _
    <XmlIgnore()> _
    <System.ComponentModel.Editor(GetType(ReportItemEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property Editor() As ReportTableCellText
      Get
        ' Returning the item itself passes the whole object from the property grid to
        ' ReportItemEditor. The setter ignores its value, and XmlIgnore keeps this self reference
        ' out of the serialized XML.
        Return Me
      End Get
      Set(ByVal value As ReportTableCellText)
      End Set
    End Property

#End Region

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Default Constructor
    ''' </summary>
    Public Sub New()

      ' initialize the base class
      MyBase.New()

      ' initialize variables
      Me.mTextType = ReportText.TextTypes.RTF

      ' initialize collections
      Me.mExpressions = New ReportExpressionItems
      Me.mFields = New ReportFieldings

    End Sub

    ''' <summary>
    ''' Overloaded Constructor
    ''' </summary>
    ''' <param name="name">Unique Name of the Item.</param>
    Public Sub New(ByVal name As String)

      ' initialize class
      Me.New()

      ' set name
      Me.Name = name

    End Sub

#End Region

#Region " Functions "

    ''' <summary>
    ''' Returns the Report Table Cell Text Content as an Output String.
    ''' </summary>
    ''' <returns>String Object</returns>
    Public Function ToOutput() As String

      ' return the text content
      Return Me.Content

    End Function

    ''' <summary>
    ''' Builds the Report Table Cell Text.
    ''' </summary>
    Public Sub Build()

    End Sub

    ''' <summary>
    ''' Resolves Parent References for Serialized Objects.
    ''' </summary>
    ''' <param name="entity">Report Entity Object.</param>
    Public Overrides Sub SetReport(ByVal entity As Report)

      ' set report
      MyBase.SetReport(entity)

    End Sub

    ''' <summary>
    ''' Resolves Parent References for Serialized Objects.
    ''' </summary>
    ''' <param name="name">Report Name Space Url String.</param>
    Public Overrides Sub SetNamespace(ByVal name As String)

      ' set namespace
      MyBase.SetNamespace(name)

    End Sub

    ''' <summary>
    ''' Resolves Parent References for Serialized Objects.
    ''' </summary>
    ''' <param name="entity">Report Base Entity Object.</param>
    Public Overrides Sub SetParent(ByVal entity As ReportBase)

      ' set parent
      MyBase.SetParent(entity)

    End Sub

    ''' <summary>
    ''' Sets Report, Namespace and Parent References on De-Serialization of Insert and Append Entities
    ''' </summary>
    ''' <param name="entity">Report Entity</param>
    ''' <param name="parent">ReportBase Parent Entity</param>
    Public Overrides Sub SetItem(ByVal entity As Report,
                                 ByVal parent As ReportBase)

      ' set item
      MyBase.SetItem(entity, parent)

    End Sub

    ''' <summary>
    ''' Sets Report, Namespace and Parent References on De-Serialization of Insert and Append Entities
    ''' </summary>
    ''' <param name="entity">Report Entity</param>
    ''' <param name="parent">ReportBase Parent Entity</param>
    ''' <param name="sender">Proxy Item Sender Object</param>
    Public Overrides Sub SetItem(ByVal entity As Report,
                                 ByVal parent As ReportBase,
                                 ByVal sender As Object)

      ' set item
      MyBase.SetItem(entity, parent, sender)

    End Sub

#Region " RuleToBoolean "

    ''' <summary>
    ''' Validates the Rule Against the RuleContext and Returns a Boolean Result.
    ''' </summary>
    ''' <returns>Boolean Value where True displays the Section and False does not.</returns>
    Public Shadows Function RuleToBoolean() As Boolean

      ' create a boolean
      Dim display As Boolean = False

      ' trap processing errors from the rule
      Try

        ' evaluate the rule
        display = MyBase.RuleToBoolean()

        ' manage exceptions
      Catch exp As System.Exception

        ' set the message
        Dim message As New System.Text.StringBuilder
        ' Any failure in the base rule is replaced by a plain System.Exception whose message is
        ' this header line followed by the original message. The original exception is not
        ' attached, so its type and stack trace are lost. Because the method is Shadows rather
        ' than Overrides, a call through a base-typed reference runs the base RuleToBoolean and
        ' skips this wrapping.
        message.AppendLine("Report Table Cell Text Rule Filter Definition is Not Valid:")
        message.AppendFormat("{0}", exp.Message)

        ' set the exception to the engine
        Throw New System.Exception(message.ToString)

      End Try

      ' return the rule result
      Return display

    End Function

#End Region

#End Region

  End Class

#End Region

#Region " ReportTableCellTextEditor Class "

  ''' <summary>
  ''' Report Table Cell Text Editor Class
  ''' </summary>
  Public Class ReportTableCellTextEditor
    Inherits UITypeEditor

#Region " Constructors "

    ''' <summary>
    ''' Default Constructor
    ''' </summary>
    Public Sub New()

      ' initialize the base class
      MyBase.New()

    End Sub

#End Region

#Region " Events "

#Region " Edit Style "

    ''' <summary>
    ''' Gets the Edit Style for the Control
    ''' </summary>
    ''' <param name="context">Type Descriptor Context</param>
    ''' <returns>UI Type Editor Edit Style</returns>
    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

      ' A Modal style makes the property grid show an ellipsis button that opens EditValue.
      Using o As New DebugStack(System.Reflection.MethodInfo.GetCurrentMethod)

        ' return a modal edit style
        Return UITypeEditorEditStyle.Modal

      End Using

    End Function

#End Region

#Region " Edit Value "

    ''' <summary>
    ''' Edits the Report Item Object.
    ''' </summary>
    ''' <param name="context">Report Item Type Descriptor Context.</param>
    ''' <param name="provider">Service Provider.</param>
    ''' <param name="value">Report Item Object.</param>
    ''' <returns>Object</returns>
    Public Overloads Overrides Function EditValue(ByVal context As ITypeDescriptorContext,
                                                  ByVal provider As IServiceProvider,
                                                  ByVal value As Object) As Object

      Using o As New DebugStack(System.Reflection.MethodInfo.GetCurrentMethod)

        ' return the value
        Return value

      End Using

    End Function

#End Region

#End Region

  End Class

#End Region

End Namespace
