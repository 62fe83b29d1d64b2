' Defines a base WinForms UserControl that lays out the settings shared by derived data-entry
' controls: field colours, label and entry fonts, auto-tab, highlight and restore flags, currency
' and decimal formatting, error details and dirty tracking. Private constants and default fields
' give starting values, and matching m_ fields sit beside them for current values. Each property
' getter returns a fixed literal, and each setter and Sub body is empty, so in this class
' assigning a property changes no field and raises none of the declared events. Derived controls
' override the Protected Overridable Set* routines and the Clear routines to add their own
' behaviour.
Option Explicit On
Option Strict On
Imports System.ComponentModel
Imports System.Drawing

Namespace EnhControls
''' <summary>
''' Descendant classes MUST remember to:
''' a) set the DefaultsLoaded variable to TRUE when Load/SetDefaultValues completes
''' </summary>
''' <remarks></remarks>
Public Class ControlClassBase
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The default colours are instance fields rather than constants because a VB Const cannot have
    ''' a structure type such as Color.
    ''' </summary>
    Private m_def_FixedFieldBackColor As System.Drawing.Color
    Private m_def_FixedFieldForeColor As System.Drawing.Color
    Private m_def_EditableFieldBackColor As System.Drawing.Color
    Private m_def_EditableFieldForeColor As System.Drawing.Color

    ''' <summary>
    ''' These constants hold the default values, and the m_ fields declared below hold current
    ''' values; no shown code copies one into the other.
    ''' </summary>
    Private Const m_def_AutoTab As Boolean = True
    Private Const m_def_AutoHighlight As Boolean = True
    Private Const m_def_AutoRestore As Boolean = True
    Private Const m_def_ShowTooltips As Boolean = True
    Private Const m_def_DisplayErrorMessages As Boolean = True
    Private Const m_def_FocusOnDataLoaded As Boolean = True
    Private Const m_def_ContextMenuOn As Boolean = True
    Private Const m_def_ZeroListSpecifier As String = "NIL"
    Private Const m_def_DecimalSymbol As String = "."
    ''' <summary>
    ''' The default of 2 falls inside the MIN_DECIMAL_PLACES to MAX_DECIMAL_PLACES range of 0 to 8.
    ''' </summary>
    Private Const m_def_DecimalPlaces As Int16 = 2
    Private Const m_def_CurrencySymbol As String = "$"
    Private Const m_def_ShowCurrencySymbol As Boolean = False
    Private m_def_Language As InterfaceLanguage.ControlLanguage
    Private m_FixedFieldBackColor As System.Drawing.Color
    Private m_FixedFieldForeColor As System.Drawing.Color
    Private m_EditableFieldBackColor As System.Drawing.Color
    Private m_EditableFieldForeColor As System.Drawing.Color
    Private m_DisplayErrorMessages As Boolean
    Private m_ShowTooltips As Boolean
    Private m_ShowCurrencySymbol As Boolean
    Private m_ContextMenuOn As Boolean
    Private m_LabelFont As System.Drawing.Font
    Private m_EntryFont As System.Drawing.Font
    Private m_AutoTab As Boolean
    Private m_AutoHighlight As Boolean
    Private m_AutoRestore As Boolean
    Private m_Language As InterfaceLanguage.ControlLanguage
    Private m_CurrencySymbol As String
    Private m_DecimalPlaces As Int16
    Private m_ZeroListSpecifier As String
    Private m_FocusOnDataLoaded As Boolean
    Private m_DecimalSymbol As String
    ''' <summary>
    ''' Both limits are Public so derived controls and callers can range-check a decimal-places
    ''' value, inclusive at each end, before assigning it.
    ''' </summary>
    Public Const MAX_DECIMAL_PLACES As Int16 = 8 'This whould be constant for all controls
    Public Const MIN_DECIMAL_PLACES As Int16 = 0
    Private Const m_def_HasError As Boolean = False
    Private Const ERROR_TITLE As String = "Error"

    ''' <summary>
    ''' These fields hold error state. No shown code assigns them, so the strings stay Nothing, the
    ''' number stays 0 and the flag stays False.
    ''' </summary>
    Private m_HasError As Boolean
    Private m_ErrorDescription As String
    Private m_ErrorNumber As Integer
    Private m_ErrorSource As String
    Private m_ErrorMessage As String
    ''' <summary>
    ''' This is a Microsoft.VisualBasic.Collection, which is 1-based. It is never assigned here, so
    ''' it remains Nothing.
    ''' </summary>
    Private m_Controls As Collection

    Private m_IsDirty As Boolean

    ''' <summary>
    ''' Each change event passes the new value to its handlers. No code in this class raises any of
    ''' them.
    ''' </summary>
    Public Event EditableFieldBackColorChange(ByVal NewValue As System.Drawing.Color)
    Public Event EditableFieldForeColorChange(ByVal NewValue As System.Drawing.Color)
    Public Event FixedFieldForeColorChange(ByVal NewValue As System.Drawing.Color)
    Public Event FixedFieldBackColorChange(ByVal NewValue As System.Drawing.Color)
    Public Event LabelFontChange(ByVal NewValue As System.Drawing.Font)
    Public Event EntryFontChange(ByVal NewValue As System.Drawing.Font)
    Public Event AutoTabChange(ByVal NewValue As Boolean)
    Public Event AutoHighlightChange(ByVal NewValue As Boolean)
    Public Event AutoRestoreChange(ByVal e As Boolean)
    Public Event LanguageChange(ByVal NewValue As InterfaceLanguage.ControlLanguage)
    Public Event ShowTooltipsChange(ByVal e As Boolean)
    Public Event ShowCurrencySymbolChange(ByVal e As Boolean)
    Public Event CurrencySymbolChange(ByVal e As String)
    Public Event DecimalPlacesChange(ByVal e As Int16)
    Public Event ZeroListSpecifierChange(ByVal e As String)
    Public Event DecimalSymbolChange(ByVal e As String)
    Public Event ErrorMessageChange(ByVal NewValue As String)
    Public Event DisplayErrorMessagesChange(ByVal NewValue As Boolean)
    ''' <summary>
    ''' This event passes the ToolStrip click arguments through, so a handler can read which menu
    ''' item was chosen.
    ''' </summary>
    Public Event ContextMenuSelected(ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)

    ''' <summary>
    ''' These are plain public fields rather than properties, so callers and derived classes can set
    ''' them directly without going through a setter or an event.
    ''' </summary>
    Public IsInitializing As Boolean
    Public IsFocused As Boolean
    Public LoadCancelled As Boolean
    Public DefaultsLoaded As Boolean
    Public IsLoaded As Boolean

    ''' <summary>
    ''' Dirty passes the sending object, so one handler can serve several controls.
    ''' </summary>
    Public Event Dirty(ByVal Sender As Object)
    Public Event DataLoaded()

    ''' <summary>
    ''' Both handlers take (Object, EventArgs), the EventHandler shape, so they can be attached with
    ''' AddHandler to standard events.
    ''' </summary>
    Private Sub ControlLoaded(ByVal e As System.Object, ByVal p As System.EventArgs)

    End Sub
    Private Sub ControlCleared(ByVal e As System.Object, ByVal p As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The constructor body is empty, so no defaults are copied into the m_ fields when an instance
    ''' is created.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Shadows hides the Protected Object.MemberwiseClone with a Public function. Calls made
    ''' through a ControlClassBase reference get Nothing instead of a shallow copy.
    ''' </summary>
    Public Shadows Function MemberwiseClone() As Object
        Return Nothing
    End Function

    ''' <summary>
    ''' OnDataLoaded does not raise DataLoaded, and OnContextMenuSelected does not raise
    ''' ContextMenuSelected.
    ''' </summary>
    Public Sub OnDataLoaded()

    End Sub
    Public Sub OnContextMenuSelected(ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)

    End Sub
    ''' <summary>
    ''' This returns 0 and does not read the underlying Control.Handle.
    ''' </summary>
    Public ReadOnly Property hwnd() As Integer
        Get
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' These accessors return Nothing or 0 whatever SetError has received.
    ''' </summary>
    Public ReadOnly Property LastErrDescription() As String
        Get
            Return Nothing
        End Get
    End Property
    Public ReadOnly Property LastErrNumber() As Integer
        Get
            Return 0
        End Get
    End Property
    Public ReadOnly Property LastErrSource() As String
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Because the setter is empty, ErrorMessageChange is not raised and the getter keeps returning
    ''' Nothing.
    ''' </summary>
    Public Property ErrorMessage() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Public Property DisplayErrorMessages() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' The getter returns True even after False is assigned or SetIsDirty(False) is called.
    ''' </summary>
    Public Property IsDirty() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    Public Property ShowTooltips() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    Public Property LabelFont() As System.Drawing.Font
        Get
            Return Nothing
        End Get
        Set(ByVal value As System.Drawing.Font)

        End Set
    End Property

    Public Property EntryFont() As System.Drawing.Font
        Get
            Return Nothing
        End Get
        Set(ByVal value As System.Drawing.Font)

        End Set
    End Property

    Public Property AutoTab() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    Public Property AutoHighlight() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    Public Property AutoRestore() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' Returning Nothing gives the type's default value: zero for an enum or value type, null for a
    ''' reference type.
    ''' </summary>
    Public Property Language() As InterfaceLanguage.ControlLanguage
        Get
            Return Nothing
        End Get
        Set(ByVal value As InterfaceLanguage.ControlLanguage)

        End Set
    End Property

    ''' <summary>
    ''' The getter returns 0, which equals MIN_DECIMAL_PLACES, not the default of 2.
    ''' </summary>
    Public Property DecimalPlaces() As Int16
        Get
            Return 0
        End Get
        Set(ByVal value As Int16)

        End Set
    End Property

    Public Property CurrencySymbol() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Public Property ShowCurrencySymbol() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    Public Property DecimalSymbol() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Public Property ZeroListSpecifier() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Public Property FocusOnDataLoaded() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    Public Property ContextMenuOn() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    Public Property ContextMenuItemClick() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' For the Color structure, Return Nothing yields Color.Empty, so all four colour getters
    ''' return Color.Empty.
    ''' </summary>
    Public Property FixedFieldBackColor() As System.Drawing.Color
        Get
            Return Nothing
        End Get
        Set(ByVal value As System.Drawing.Color)

        End Set
    End Property

    Public Property FixedFieldForeColor() As System.Drawing.Color
        Get
            Return Nothing
        End Get
        Set(ByVal value As System.Drawing.Color)

        End Set
    End Property

    Public Property EditableFieldBackColor() As System.Drawing.Color
        Get
            Return Nothing
        End Get
        Set(ByVal value As System.Drawing.Color)

        End Set
    End Property

    Public Property EditableFieldForeColor() As System.Drawing.Color
        Get
            Return Nothing
        End Get
        Set(ByVal value As System.Drawing.Color)

        End Set
    End Property

    Public Sub InitProperties()

    End Sub

    ''' <summary>
    ''' Called with no argument, the parameter is True, so SetIsDirty() means mark as dirty.
    ''' </summary>
    Public Sub SetIsDirty(Optional ByVal e As Boolean = True)

    End Sub

    ''' <summary>
    ''' Both clear routines are Overridable, so a derived control supplies the actual field
    ''' clearing.
    ''' </summary>
    Public Overridable Sub ClearEntryFields()

    End Sub

    Public Overridable Sub ClearFields()

    End Sub

    ''' <summary>
    ''' Both texts are optional and default to empty strings.
    ''' </summary>
    Protected Overridable Sub SetLabelText(Optional ByVal e As String = "", Optional ByVal p As String = "")

    End Sub

    Protected Overridable Sub SetLabelFont()

    End Sub

    Protected Overridable Sub SetEntryFont()

    End Sub

    Protected Overridable Sub SetAutoTab()

    End Sub

    Protected Overridable Sub SetAutoRestore()

    End Sub

    Protected Overridable Sub SetAutoHighLight()

    End Sub

    ''' <summary>
    ''' The optional System.Type parameter defaults to Nothing, the same pattern SetDecimalPlaces
    ''' uses.
    ''' </summary>
    Protected Overridable Sub SetDecimalSymbol(Optional ByVal e As System.Type = Nothing)

    End Sub

    Protected Overridable Sub SetDecimalPlaces(Optional ByVal e As System.Type = Nothing)

    End Sub

    Public Sub RefreshControls()

    End Sub

    ''' <summary>
    ''' GetControls has two overloads, one filtering by Type and one by String, and each is paired
    ''' with a private CollectControls that also takes a parent control. A call with no argument,
    ''' GetControls(), resolves to the String overload with "".
    ''' </summary>
    Public Function GetControls(ByVal e As System.Type) As Microsoft.VisualBasic.Collection
        Return Nothing
    End Function

    Public Function GetControls(Optional ByVal e As String = "") As Microsoft.VisualBasic.Collection
        Return Nothing
    End Function

    ''' <summary>
    ''' The second parameter is the control whose children would be examined.
    ''' </summary>
    Private Sub CollectControls(ByVal e As System.Type, ByVal p As System.Windows.Forms.Control)

    End Sub

    Private Sub CollectControls(ByVal e As String, ByVal p As System.Windows.Forms.Control)

    End Sub

    Protected Overridable Sub SetShowTooltips()

    End Sub

    Protected Overridable Sub SetUpTextBoxes()

    End Sub

    Protected Overridable Sub SetTextBoxColours()

    End Sub

    Protected Overridable Sub SetTextBoxBorderStyle()

    End Sub

    ''' <summary>
    ''' This takes a Decimal, while FixDecimalPlace below takes a Double plus an Int16 place count.
    ''' A derived control can override this one but not FixDecimalPlace.
    ''' </summary>
    Public Overridable Function FormatCurrencyOutput(ByVal e As Decimal) As String
        Return Nothing
    End Function

    Public Function FixDecimalPlace(ByVal e As Double, ByVal p As Int16, Optional ByVal s As String = "") As String
        Return Nothing
    End Function

    ''' <summary>
    ''' With no argument the parameter is Nothing.
    ''' </summary>
    Public Sub SetCursor(Optional ByVal e As System.Windows.Forms.Cursor = Nothing)

    End Sub

    ''' <summary>
    ''' This accepts the VB ErrObject, as Err, plus an optional text.
    ''' </summary>
    Public Sub SetError(Optional ByVal e As ErrObject = Nothing, Optional ByVal p As String = "")

    End Sub

    Public Sub DisplayError()

    End Sub

    ''' <summary>
    ''' Optional ByRef is allowed in VB. A caller passing a variable would see any change made to
    ''' it, while a literal or an omitted argument would not be affected.
    ''' </summary>
    Public Sub RaiseInvalidPropertyValue(Optional ByRef e As String = "")

    End Sub

End Class
End Namespace
