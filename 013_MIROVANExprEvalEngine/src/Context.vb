Option Explicit On
Option Strict On
Option Infer Off

''' <summary>
''' Context info used in evaluations.
''' </summary>
Public Class Context

    ''' <summary>
    ''' Used to store the default context.
    ''' </summary>
    Private Shared m_defaultContext As Context

    ''' <summary>
    ''' Default global variables.
    ''' </summary>
    Private Shared m_Globals As Variables
    ''' <summary>
    ''' Defines if default globals are in use
    ''' </summary>
    Private Shared m_usingDefaultGlobals As Boolean

    ''' <summary>
    ''' Current variable scope.
    ''' </summary>
    Private m_scope As Variables
    ''' <summary>
    ''' Functions info.
    ''' </summary>
    Private m_functions As Functions
    ''' <summary>
    ''' Variable scope stack.
    ''' </summary>
    Private m_scopeStack As List(Of Variables)

#Region "Constructors"

    ''' <summary>
    ''' Creates and intializes a static Context variable.
    ''' </summary>
    Shared Sub New()
        ' Default globals stay off until LoadDefaultGlobals is called, and that flag then changes
        ' how Reset and LoadFunctions behave for every Context.
        m_usingDefaultGlobals = False
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Access to the default context.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As Context
        Get
            ' This stays Nothing until LoadDefaultGlobals runs.
            Return m_defaultContext
        End Get
    End Property

    ''' <summary>
    ''' Gets and sets function information.
    ''' </summary>         
    Public Property Functions() As Functions
        Get
            Return Me.m_functions
        End Get
        Set(ByVal value As Functions)
            Me.m_functions = value
        End Set
    End Property

    ''' <summary>
    ''' Gets and sets global variable information.
    ''' </summary>
    Public Property Globals() As Variables
        Get
            ' This is backed by a Shared field, so reading or setting Globals on any instance
            ' reads or replaces the single global set used by every Context, including the default
            ' one.
            Return m_Globals
        End Get
        Set(ByVal value As Variables)
            m_Globals = value
        End Set
    End Property

    ''' <summary>
    ''' Gets the current size of the local variable scope stack.
    ''' </summary>
    Public ReadOnly Property StackSize() As Integer
        Get
            If (Me.m_scopeStack Is Nothing) Then
                ' PushScope creates the stack list only when first needed and Clear may drop it,
                ' so Nothing counts as an empty stack.
                Return 0
            End If

            Return Me.m_scopeStack.Count
        End Get
    End Property

    ''' <summary>
    ''' Gets the variable scope.
    ''' </summary>
    Public ReadOnly Property Scope() As Variables
        Get
            Return Me.m_scope
        End Get
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' Creates a new variable scope for the top of the 
    ''' variable scope stack.
    ''' </summary>
    ''' <param name="p_scope">Variables to push.</param>
    Public Sub PushScope(ByVal p_scope As Variables)
        If (Me.m_scopeStack Is Nothing) Then
            Me.m_scopeStack = New List(Of Variables)()
        End If

        ' The current scope, which may be Nothing, is saved before being replaced so that PopScope
        ' can restore it.
        Me.m_scopeStack.Add(Me.Scope)
        Me.m_scope = p_scope
    End Sub

    ''' <summary>
    ''' Pops back into another scope, by popping the top scope
    ''' off the scope stack.
    ''' </summary>
    ''' <returns>The top level variable scope.</returns>
    Public Function PopScope() As Variables
        Dim loc_scope As Variables

        If (Not Me.m_scopeStack Is Nothing AndAlso Me.m_scopeStack.Count > 0) Then
            Dim loc_index As Integer = (Me.m_scopeStack.Count - 1)
            ' The returned value is the scope being restored, which becomes current; the scope
            ' that was current is discarded.
            loc_scope = Me.m_scopeStack.Item(loc_index)
            Me.m_scopeStack.RemoveAt(loc_index)
            Me.m_scope = loc_scope
        Else
            ' With an empty stack the current scope becomes Nothing and Nothing is returned, since
            ' loc_scope is never assigned.
            Me.m_scope = Nothing
        End If

        Return loc_scope
    End Function

    ''' <summary>
    ''' Clears out the current scope, and variable scope stack.
    ''' </summary>
    Public Sub Clear()
        'Clear the current scope
        If (Not Me.Scope Is Nothing) Then
            Me.Scope.Clear()
            ' Leaving m_scope as Nothing lets LoadGlobals below create a fresh Variables for it.
            Me.m_scope = Nothing
        End If

        If (Not Me.m_scopeStack Is Nothing AndAlso Me.m_scopeStack.Count > 0) Then
            'Clear the scope stack
            Me.m_scopeStack.Clear()

            'Free memory
            Me.m_scopeStack = Nothing
        End If

        'Reset the global variables
        Me.LoadGlobals()

        'Reset the functions
        Me.LoadFunctions()
    End Sub

    ''' <summary>
    ''' Resets or initializes the context container.
    ''' </summary>
    ''' <returns>Return true if context is able to reset.</returns>
    Public Function Reset() As Boolean
        Dim loc_count As Integer

        'Clear the scope stack
        If (Not Me.m_scopeStack Is Nothing AndAlso Me.StackSize > 0) Then
            loc_count = Me.StackSize

            For loc_index As Integer = 0 To loc_count - 1
                ' Each saved scope is cleared before the list is emptied, rather than only being
                ' removed.
                If (Not Me.m_scopeStack(loc_index) Is Nothing) Then
                    Me.m_scopeStack(loc_index).Clear()
                End If
            Next loc_index

            Me.m_scopeStack.Clear()
        End If

        'Reset scope
        If (Not Me.Scope Is Nothing) Then
            Me.Scope.Clear()
        End If

        ' When default globals are active, the shared default globals and function set are taken
        ' over instead of being reloaded.
        If (m_usingDefaultGlobals = True AndAlso Not m_defaultContext Is Nothing) Then
            'Reset Global Variables
            Globals = m_defaultContext.Globals

            'Reset functions
            Functions = m_defaultContext.Functions
        Else
            LoadGlobals()

            LoadFunctions()
        End If

        ' Every path reaches this line, so the result is always True.
        Return True
    End Function

    ''' <summary>
    ''' The context loads a set of default parameters.
    ''' </summary>
    Public Sub LoadGlobals()
        'Create scope if it doesn't exist
        If (Me.Scope Is Nothing) Then
            Me.m_scope = New Variables()
        End If

        If (Me.Globals Is Nothing) Then
            ' This requires LoadDefaultGlobals to have run; otherwise m_defaultContext is Nothing
            ' and this throws a NullReferenceException.
            Me.Globals = m_defaultContext.Globals
        End If

        Me.Scope.LoadParent(Me.Globals)
    End Sub

    ''' <summary>
    ''' The context loads a set of default functions.
    ''' </summary>
    Public Sub LoadFunctions()
        If (Me.Functions Is Nothing) Then
            Me.Functions = New Functions()
        End If

        If (m_usingDefaultGlobals = True) Then
            If (Not m_defaultContext Is Nothing AndAlso Not m_defaultContext.Functions Is Nothing) Then
                ' This shares the default function set by reference instead of copying it.
                Me.Functions = m_defaultContext.Functions
            End If
        Else
            ' This copies into this context's own set when the default context and its
            ' Functions exist.
            If (Not m_defaultContext Is Nothing AndAlso Not m_defaultContext.Functions Is Nothing) Then
                m_defaultContext.Functions.CopyTo(Me.Functions)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Create custome constants and variables.
    ''' </summary>
    Public Shared Sub LoadDefaultGlobals()
        'If there is no default context, then create one.
        If (m_defaultContext Is Nothing) Then
            ' The default context is created only once; later calls reuse the same one.
            m_defaultContext = New Context()

            m_defaultContext.Globals = m_Globals

            'Pass by reference only to original "default" context.
            m_defaultContext.Functions = Functions.Defaults
        End If

        'Use the default context if we have it
        Dim loc_context As Context = m_defaultContext

        'If we have no globals defined yet
        If (loc_context.Globals Is Nothing) Then
            'Create a new globals var
            loc_context.Globals = New Variables()

            'Load the globals with passed information
            m_Globals.SetTo(loc_context.Globals)
        End If

        m_usingDefaultGlobals = True
    End Sub
#End Region

End Class
