#Region "Imports"
Option Explicit On
Option Strict On
Option Infer Off
Imports MIROVAN.ExprEvalEngine.Parse
#End Region

#Region "GenericFunctionBase"
''' <summary>
''' The base class for all Generic Functions.
''' </summary>
Public MustInherit Class FunctionBase

	''' <summary>
	''' No fields are set here, so Name, Description, Category and Arguments start as Nothing
	''' and both parameter limits start at zero until they are assigned.
	''' </summary>
	Public Sub New()
	End Sub

#Region "Properties"
	Private m_Name As String
	''' <summary>
	''' The name of the Function.
	''' </summary>
	Public Property Name() As String
		Get
			Return Me.m_Name
		End Get
		Set(ByVal Value As String)
			Me.m_Name = Value
		End Set
	End Property

	Private m_Description As String
	''' <summary>
	''' The description of the Function.
	''' </summary>
	Public Property Description() As String
		Get
			Return Me.m_Description
		End Get
		Set(ByVal value As String)
			Me.m_Description = value
		End Set
	End Property

	Private m_Category As String
	''' <summary>
	''' The category of the Function.
	''' </summary>
	Public Property Category() As String
		Get
			Return Me.m_Category
		End Get
		Set(ByVal value As String)
			Me.m_Category = value
		End Set
	End Property

	Private m_Arguments As Variables
	''' <summary>
	''' Local Function Variables.
	''' </summary>
	Public Property Arguments() As Variables
		Get
			Return Me.m_Arguments
		End Get
		Set(ByVal Value As Variables)
			Me.m_Arguments = Value
		End Set
	End Property

	Private min_parameters As Integer
	''' <summary>
	''' The minimum and maximum argument counts are plain stored values; nothing in this class
	''' compares them with each other or with the arguments passed to Evaluate.
	''' </summary>
	Public Property MinParameters() As Integer
		Get
			Return Me.min_parameters
		End Get
		Set(ByVal Value As Integer)
			Me.min_parameters = Value
		End Set
	End Property

	Private max_parameters As Integer
	Public Property MaxParameters() As Integer
		Get
			Return Me.max_parameters
		End Get
		Set(ByVal Value As Integer)
			Me.max_parameters = Value
		End Set
	End Property
#End Region

	''' <summary>
	''' This method is called when the Function is evaluated.
	''' </summary>
	''' <returns>The result of the Function.</returns>
	Public MustOverride Function Evaluate(ByVal p_args() As Object, ByVal p_engine As TreeEvaluator) As Object

End Class
#End Region
