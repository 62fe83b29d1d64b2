' Wraps an inner TextBox (txtTextBox) and a side button (cmdButton) in a user control that adds
' number formatting, decimal-symbol handling and selection helpers. Most properties keep their
' value in a private field. Many setters first pass the current value to StoreOldValue, and some
' re-run LocalizeNumbers or ApplyFormat over the box text so it matches the new setting. Events
' from the inner controls are routed into the control's own events: focus changes and Text
' assignments raise Change, releasing Enter in the box raises CarrageReturn, and mouse-up or a key
' press on the button raises ButtonClick. InitProperties applies a starting configuration when a
' caller invokes it.
Imports System.ComponentModel
Namespace EnhControls
''' <summary>
''' The toolbox icon is looked up as a resource named EnhTextBox.ToolboxBitmap, located relative to
''' this type's namespace.
''' </summary>
<ToolboxBitmap(GetType(EnhTextBox), "EnhTextBox.ToolboxBitmap")> _
Public Class EnhTextBox
    Inherits System.Windows.Forms.UserControl

#Region " EVENTS DEFINITION "

    Public Event DialogCaptionChange(ByVal newCaption As String)
    Public Event FontChange(ByVal newFont As Font)
    Public Event FontSizeChange(ByVal newSize As Single)
    Public Event MaxValueChange(ByVal newMaxValue As Integer)
    Public Event SelLengthChange(ByVal newSelLength As Integer)
    Public Event FontItalicChange(ByVal newItalicState As Boolean)
    Public Event SelTextChange(ByVal newSelText As String)
    Public Event TextChange(ByVal newText As String)
    Public Event ValidationChange(ByVal newValidationState As Boolean)
    Public Event AppearanceChange(ByVal newApparrance As Integer)
    Public Event NumericChange(ByVal newAppearance As Boolean)
    Public Event DecimalSymbolChange(ByVal newDecimalSymbol As String)
    Public Event FontNameChange(ByVal newFontName As String)
    Public Event BorderStyleChange(ByVal newBorderStyle As Windows.Forms.BorderStyle)
    Public Event BackColorChange(ByVal newBackColor As System.Drawing.Color)
    Public Event ForeColorChange(ByVal newForeColor As System.Drawing.Color)
    Public Event MandatoryChange(ByVal newMandatoryState As Boolean)
    Public Event PasswordCharChange(ByVal newPasswordChar As String)
    Public Event AutoRestoreChange(ByVal newAutoRestore As Boolean)
    Public Event SuppressZeroChange(ByVal newSuppressZero As Boolean)
    Public Event FontBoldChange(ByVal newBoldState As Boolean)
    Public Event AutoTrimChange(ByVal NewAutoTrim As Boolean)
    Public Event ButtonChange(ByVal newButtonState As Boolean)
    Public Event RequiredLengthChange(ByVal newRequiredLength As Short)
    Public Event DecimalPlacesChange(ByVal newDecimalPlaces As Short)
    Public Event TagChange(ByVal newTag As String)
    Public Event VisibleErrorsChange(ByVal newVisibleErrors As Boolean)
    Public Event MaxlengthChange(ByVal newMaxlength As Short)
    Public Event AutoTabChange(ByVal newAutoTab As Boolean)
    Public Event AutoFormatChange(ByVal newAutoFormat As Boolean)
    Public Event FontUnderlineChange(ByVal newUnderlineState As Boolean)
    Public Event ToolTipsChange(ByVal newTooltips As String)
    Public Event FormatStringChange(ByVal NewFormatString As String)
    Public Event ButtonAlignChange(ByVal newButtonAlign As Long)
    Public Event AlignmentChange(ByVal newAlignment As Integer)
    Public Event LockedChange(ByVal newLocked As Boolean)
    Public Event MinValueChange(ByVal newMinValue As Integer)
    Public Event SelStartChange(ByVal newSelStart As Integer)
    Public Event EnabledChange(ByVal NewEnabled As Boolean)
    Public Event AutoHighlightChange(ByVal newAutoHighlight As Boolean)
    Public Event StringConversionChange(ByVal NewStringConversion As VbStrConv)

    ''' <summary>
    ''' These four events report user activity rather than property changes. Change comes from focus
    ''' events and Text assignments, not from every keystroke.
    ''' </summary>
    Public Event Change()
    Public Event ValidationError(ByVal InvalidText As String)
    ''' <summary>
    ''' Raised from KeyUp, so handlers run after the Enter key has already been processed by the
    ''' inner box.
    ''' </summary>
    Public Event CarrageReturn(ByVal sText As String, ByVal iKeyCode As Keys)
    Public Event ButtonClick()

#End Region 'EVENTS DEFINITION


#Region " CONSTANTS "
    'default values for properties
    Private Const DFL_DIALOG_CAPTION As String = "Error"
    Private Const DFL_ENABLED As Boolean = False
    Private Const DFL_SELTEXT As String = ""
    Private Const DFL_DECIMAL_SYMBOL As String = "."
    Private Const DFL_MULTI_LINE As Boolean = False
    Private Const DFL_SCROLL_BARS As Short = 0
    Private Const DFL_LOCKED As Boolean = False
    Private Const DFL_BUTTON As Boolean = False
    Private Const DFL_MAX_LENGTH As Short = 0
    Private Const DFL_BACK_COLOR As Integer = &H80000018
    Private Const DFL_HALIGN_TEXT As Short = 0
    Private Const DFL_TAG As String = ""
    Private Const DFL_VISIBLE_ERRORS As Boolean = True
    Private Const DFL_AUTOHIGHLIGHT As Boolean = True
    Private Const DFL_AUTOTAB As Boolean = True
    Private Const DFL_AUTORESTORE As Boolean = False
    Private Const DFL_AUTOTRIM As Boolean = False
    Private Const DFL_DEFAULT_VALUE As Short = 0
    Private Const DFL_REQUIRED_LENGTH As Short = 0
    Private Const DFL_SUPPRESS_ZERO As Boolean = False
#End Region 'CONSTANTS

    ''' <summary>
    ''' Holds the value given to ButtonAlign. Because Button_Right is 0, an unset field reads as
    ''' Button_Right.
    ''' </summary>
    Private m_oButtonAlign As EnhTextBoxButtonAlign
    Private m_iStringConversion As VbStrConv
    Private m_iBorderStyle As System.Windows.Forms.BorderStyle
    Private m_sStringFormat As String
    ''' <summary>
    ''' Returned by ButtonAlign instead of m_oButtonAlign when VersionXP2() is false.
    ''' </summary>
    Private m_oDefaultButtonAlign As EnhTextBoxButtonAlign
    Private m_bMandatory As Boolean
    Private m_sDialogCaption As String
    Private m_sTooltipText As String

#Region " INSTANCE VARIABLES " '
    Private m_bValidation As Boolean
    Private m_bButton As Boolean
    Private m_bNumeric As Boolean
    Private m_iDecimalPlaces As Short
    ''' <summary>
    ''' Despite its name, this holds the one-character decimal symbol that DecimalSymbol reads and
    ''' writes.
    ''' </summary>
    Private m_sRegExp As String
    Private m_Locked As Boolean

    Private m_sTag As String
    Private m_bAutoHighlight As Boolean
    Private m_bAutoRestore As Boolean
    Private m_bAutoTab As Boolean
    Private m_bAutoTrim As Boolean
    Private m_iRequiredLength As Short

    Private m_bSuppressZero As Boolean
    Private m_lMaxValue As Integer
    Private m_lMinValue As Integer
    Private m_iDefaultStringConversion As VbStrConv
    ''' <summary>
    ''' Read by cmdButton_LeaveZ to decide whether focus returns to this control when the button
    ''' loses it. Nothing in this class assigns it, so only outside code can set it.
    ''' </summary>
    Public IsFocused As Boolean
#End Region 'INSTANCE VARIABLES

#Region " PROPERTIES SET METHODS "
    Overrides Property BackColor() As System.Drawing.Color
        Get
            BackColor = MyBase.BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            MyBase.BackColor = Value
        End Set
    End Property
    Overrides Property ForeColor() As System.Drawing.Color
        Get
            ForeColor = MyBase.ForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            MyBase.ForeColor = Value
        End Set
    End Property
    ''' <summary>
    ''' Always returns Nothing, which converts to 0 for a Short.
    ''' </summary>
    ReadOnly Property ScrollBars() As Short
        Get
            ScrollBars = Nothing
        End Get
    End Property
    ''' <summary>
    ''' Always returns Nothing, which converts to False for a Boolean.
    ''' </summary>
    ReadOnly Property MultiLine() As Boolean
        Get
            MultiLine = Nothing
        End Get
    End Property
    Public Property Tag() As String
        Get
            Tag = m_sTag
        End Get
        Set(ByVal Value As String)
            m_sTag = Value
        End Set
    End Property

    ''' <summary>
    ''' These attributes keep Text visible in the designer and property grid, serialized into form
    ''' code, and usable for data binding, even though the base property is normally hidden on a
    ''' UserControl.
    ''' </summary>
    <EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), Bindable(True), Browsable(True)> _
    Public Overrides Property Text() As String
        Get
            ' Text is not stored in a field; it always reflects the inner box, so edits typed by
            ' the user are seen directly.
            Text = txtTextBox.Text
        End Get
        Set(ByVal Value As String)
            ' Assigning the same text is a no-op, so Change is raised only when the text actually
            ' differs.
            If Value = txtTextBox.Text Then Exit Property
            txtTextBox.Text = Value
            ' Calls the focus handler directly to raise Change after a programmatic assignment.
            ' Nothing and Nothing are passed because the handler ignores its arguments.
            TextBox_ChangeZ(Nothing, Nothing)
        End Set
    End Property
    Property Numeric() As Boolean
        Get
            Numeric = m_bNumeric
        End Get
        Set(ByVal Value As Boolean)
            ' StoreOldValue receives the value before it is overwritten, both here and in the
            ' other setters that call it.
            StoreOldValue(m_bNumeric)
            m_bNumeric = Value
        End Set
    End Property
    Public Property VisibleErrors() As Boolean
        Get
            VisibleErrors = m_bVisibleErrors
        End Get
        Set(ByVal Value As Boolean)
            m_bVisibleErrors = Value
        End Set
    End Property
    Public Property Mandatory() As Boolean
        Get
            Mandatory = m_bMandatory
        End Get
        Set(ByVal newMandatory As Boolean)
            StoreOldValue(m_bMandatory)
            m_bMandatory = newMandatory
        End Set
    End Property

    Private m_bVisibleErrors As Boolean
    ''' <summary>
    ''' Shadows hides any base member with this name, so calls made through a base-typed reference
    ''' do not reach this property.
    ''' </summary>
    Public Shadows Property AutoHighlight() As Boolean
        Get
            AutoHighlight = m_bAutoHighlight
        End Get
        Set(ByVal newAutoHighlight As Boolean)
            m_bAutoHighlight = newAutoHighlight
        End Set
    End Property

    Public Property AutoTab() As Boolean
        Get
            Return m_bAutoTab
        End Get
        Set(ByVal newAutoTab As Boolean)
            StoreOldValue(m_bAutoTab)
            m_bAutoTab = newAutoTab
        End Set
    End Property

    Public Shadows Property AutoRestore() As Boolean
        Get
            AutoRestore = m_bAutoRestore
        End Get
        Set(ByVal Value As Boolean)
            m_bAutoRestore = Value
        End Set
    End Property

    Public Property FormatString() As String
        Get
            FormatString = m_sStringFormat
        End Get
        Set(ByVal Value As String)
            ' Skipping unchanged values avoids re-running ApplyFormat on the current text.
            If m_sStringFormat = Value Then Exit Property
            m_sStringFormat = Value
            ApplyFormat()
        End Set
    End Property

    Public Property MaxValue() As Integer
        Get
        End Get
        Set(ByVal newMaxValue As Integer)
        End Set
    End Property

    Public Property MinValue() As Integer
        Get
            MinValue = Nothing
        End Get
        Set(ByVal newMinValue As Integer)
        End Set
    End Property

    Public Property StringConversion() As VbStrConv
        Get
            StringConversion = m_iStringConversion
        End Get
        Set(ByVal NewStringConversion As VbStrConv)
            If m_iStringConversion = NewStringConversion Then Exit Property
            m_iStringConversion = NewStringConversion
        End Set
    End Property
    Public Property RequiredLength() As Short
        Get
            RequiredLength = m_iRequiredLength
        End Get
        Set(ByVal newRequiredLength As Short)
            StoreOldValue(m_iRequiredLength)
            m_iRequiredLength = newRequiredLength
        End Set
    End Property
    Public Property BorderStyle() As System.Windows.Forms.BorderStyle
        Get
            BorderStyle = m_iBorderStyle
        End Get
        Set(ByVal newBorderStyle As System.Windows.Forms.BorderStyle)
            MyBase.BorderStyle = newBorderStyle
            StoreOldValue(m_iBorderStyle)
            m_iBorderStyle = newBorderStyle
        End Set
    End Property
    Public Property SuppressZero() As Boolean
        Get
            SuppressZero = m_bSuppressZero
        End Get
        Set(ByVal newSuppressZero As Boolean)
            StoreOldValue(m_bSuppressZero)
            m_bSuppressZero = newSuppressZero
        End Set
    End Property



    Public Property AutoFormat() As Boolean
        Get
            ' AutoFormat has no field of its own. It reads and writes Validation, so setting it
            ' triggers the same localizing and formatting that Validation does.
            AutoFormat = Me.Validation
        End Get
        Set(ByVal newAutoFormat As Boolean)
            Me.Validation = newAutoFormat
        End Set
    End Property

    Public Property Button() As Boolean
        Get
            Button = m_bButton
        End Get
        Set(ByVal newButtonState As Boolean)
            ' The flag is stored and cmdButton, docked right and 24 pixels wide, is shown or hidden
            ' to match. It is hidden at start and skipped by Tab.
            m_bButton = newButtonState
            cmdButton.Visible = newButtonState
        End Set
    End Property
    '------------------------------------------------------------------------------------------
    ' Summary:
    '	This property specifies the number of decimal places allowed when inserting numbers.
    '
    '------------------------------------------------------------------------------------------
    Public Property DecimalPlaces() As Short

        Get
            DecimalPlaces = m_iDecimalPlaces

        End Get
        Set(ByVal newDecimalPlaces As Short)
            ' Static makes Busy persist across calls for this instance. Writing txtTextBox.Text
            ' below can fire handlers that set DecimalPlaces again, and this flag makes such a
            ' nested set return at once.
            Static Busy As Boolean
            If Busy Then Exit Property Else Busy = True

            StoreOldValue(m_iDecimalPlaces)
            m_iDecimalPlaces = newDecimalPlaces
            ' The text is reformatted only when it parses as a number; other text keeps its new
            ' place count but is left untouched.
            If IsNumeric(txtTextBox.Text) Then
                ' Rounds or pads to the new number of places without parentheses for negatives,
                ' and digit grouping follows regional settings. For example, with US settings and
                ' 2 places, "1234.5" becomes "1,234.50" and "3.14159" becomes "3.14".
                txtTextBox.Text = FormatNumber(txtTextBox.Text, newDecimalPlaces, TriState.UseDefault, TriState.False)
            End If
            Busy = False
        End Set
    End Property
    Public Property AutoTrim() As Boolean
        Get
            AutoTrim = m_bAutoTrim
        End Get
        Set(ByVal NewAutoTrim As Boolean)
            StoreOldValue(m_bAutoTrim)
            m_bAutoTrim = NewAutoTrim
        End Set
    End Property
    Public Property DecimalSymbol() As String
        Get
            DecimalSymbol = m_sRegExp
        End Get
        Set(ByVal Value As String)

            ' Only the first character is kept, so ",." is stored as ",". An empty value stays
            ' empty.
            Value = Strings.Left(Value, 1)
            StoreOldValue(m_sRegExp)
            m_sRegExp = Value
            ' The current text is re-run through LocalizeNumbers with the Validation flag, so the
            ' existing text follows the new symbol.
            txtTextBox.Text = LocalizeNumbers(txtTextBox.Text, Me.Validation)
        End Set
    End Property

    Public ReadOnly Property Value() As Double
        Get
            ' Recomputed from the current text by NTBVal2 on every read; no parsed value is
            ' cached.
            Value = NTBVal2(txtTextBox.Text)
        End Get
    End Property

    Public Property TextAlign() As HorizontalAlignment
        Get
            TextAlign = txtTextBox.TextAlign
        End Get
        Set(ByVal Value As HorizontalAlignment)
            txtTextBox.TextAlign = Value
        End Set
    End Property

    Public Property ToolTips() As String
        Get
            ToolTips = m_sTooltipText
        End Get
        Set(ByVal Value As String)
            If m_sTooltipText = Value Then Exit Property
            m_sTooltipText = Value
            ' The tooltip is attached to the inner txtTextBox, because that is the control under
            ' the mouse for most of the surface. SetToolTip is only called when the text changes.
            ToolTip1.SetToolTip(txtTextBox, Value)
        End Set
    End Property

    Public Property Validation() As Boolean

        Get
            Validation = m_bValidation
        End Get

        Set(ByVal Value As Boolean)

            ' An unchanged value returns early, so the text is not localized and formatted again.
            If m_bValidation = Value Then Exit Property

            m_bValidation = Value
            ' Turning validation on first localizes the existing text and then applies the format
            ' string. Turning it off leaves the text as it is.
            If m_bValidation Then
                txtTextBox.Text = LocalizeNumbers(txtTextBox.Text, True)
                ApplyFormat()
            End If
            txtTextBox.TextAlign = TextAlign

        End Set

    End Property
    Public Property ButtonAlign() As EnhTextBoxButtonAlign
        Get
            ' The getter depends on VersionXP2(). When it is false, the default alignment is
            ' returned no matter what was set, so a value written here may not read back.
            If VersionXP2() Then
                ButtonAlign = m_oButtonAlign

            Else
                ButtonAlign = m_oDefaultButtonAlign

            End If
        End Get
        Set(ByVal Value As EnhTextBoxButtonAlign)
            ' The setter always stores the value, whatever VersionXP2() returns.
            m_oButtonAlign = Value
        End Set
    End Property

    Public Property DialogCaption() As String
        Get
            DialogCaption = m_sDialogCaption
        End Get

        Set(ByVal newCaption As String)
            m_sDialogCaption = newCaption
        End Set

    End Property

    Public Property SelLength() As Integer

        Get
            SelLength = txtTextBox.SelectionLength
        End Get

        Set(ByVal newSelLength As Integer)
            txtTextBox.SelectionLength = newSelLength
        End Set

    End Property

    Public Property SelStart() As Integer

        Get
            SelStart = txtTextBox.SelectionStart
        End Get

        Set(ByVal newSelStart As Integer)

            txtTextBox.SelectionStart = newSelStart
        End Set

    End Property
    '------------------------------------------------------------------------------------------
    ' Summary:
    '	A String containing the current selection. If no selection the string will be empty.
    '
    '------------------------------------------------------------------------------------------
    Public Property SelText() As String

        Get
            ' A zero-length selection returns an empty string rather than calling Substring.
            If txtTextBox.SelectionLength <= 0 Then
                SelText = ""
            Else
                ' Substring relies on SelectionStart plus SelectionLength staying within the text,
                ' which the TextBox keeps true.
                SelText = txtTextBox.Text.Substring(txtTextBox.SelectionStart, txtTextBox.SelectionLength)
            End If
        End Get

        Set(ByVal newSelText As String)
            ' The caret position is captured before Text is replaced.
            Dim pos As Int32
            pos = txtTextBox.SelectionStart
            ' Replaces the selected span with the new text. For "abcdef" with start 2 and length
            ' 2, setting "XY" gives "abXYef". With no selection, the new text is inserted at the
            ' caret.
            txtTextBox.Text = txtTextBox.Text.Substring(0, txtTextBox.SelectionStart) & newSelText & txtTextBox.Text.Substring(pos + txtTextBox.SelectionLength)
        End Set

    End Property

#End Region 'PROPERTIES SET METHODS


#Region " CONTROL SUPPORT PROCEDURES "

    ''' <summary>
    ''' One handler serves Leave, LostFocus and GotFocus. Leaving the box therefore raises Change
    ''' once for Leave and once for LostFocus.
    ''' </summary>
    Private Sub TextBox_ChangeZ(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTextBox.Leave _
    , txtTextBox.LostFocus _
    , txtTextBox.GotFocus
        RaiseEvent Change()

    End Sub
    Private Sub txtTextBox_KeyDownZ(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTextBox.KeyDown
    End Sub
#End Region 'CONTROL SUPPORT PROCEDURES
    Private Sub txtTextBox_LeaveZ(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTextBox.Leave
    End Sub
    Private Sub txtTextBox_KeyUpZ(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTextBox.KeyUp

        ' Only Enter is reported; the key code is passed along so handlers get it without checking
        ' it again.
        If (e.KeyCode = Keys.Enter) Then
            RaiseEvent CarrageReturn(txtTextBox.Text, e.KeyCode)
        End If

    End Sub
    Private Sub cmdButton_MouseDownZ(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdButton.MouseDown
    End Sub
    Private Sub cmdButton_MouseMoveZ(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdButton.MouseMove


    End Sub
    Private Sub cmdButton_MouseUpZ(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdButton.MouseUp
        ' ButtonClick fires on release of any mouse button, not only the left one, because it is
        ' tied to MouseUp rather than Click.
        RaiseEvent ButtonClick()
    End Sub

    Private Sub cmdButton_ClickZ(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdButton.Click
    End Sub

    Private Sub cmdButton_LeaveZ(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdButton.Leave
        ' Focus goes back to the control only when IsFocused is set; otherwise it moves on
        ' normally.
        If Me.IsFocused Then
            Me.Focus()
        End If

    End Sub
    Private Sub cmdButton_KeyPressZ(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdButton.KeyPress
        ' The key press is forwarded through this control's own OnKeyPress first, so a form's
        ' KeyPress handlers on the control see it before ButtonClick is raised.
        MyBase.OnKeyPress(e) 'expose to top level
        ' Any key pressed while the button has focus counts as a button click.
        RaiseEvent ButtonClick()
    End Sub


    Private Sub TextBox_EnterZ(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTextBox.Enter
        ' Runs each time the inner box gains focus.
        Me.SelectAll()
    End Sub

    Private Sub UserControl_InitializeZ(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub


#Region " CONTROL INITIALIZE "

    ''' <summary>
    ''' The order of the steps matters. AutoFormat = True turns Validation on, which localizes the
    ''' text and runs ApplyFormat once; the next line then turns Validation off again. As a result,
    ''' the text may already be reformatted even though Validation ends up False.
    ''' </summary>
    Public Sub InitProperties()
        Button = True
        AutoFormat = True
        Validation = False
        SuppressZero = DFL_SUPPRESS_ZERO
        ' SelText runs before SelStart and SelLength are reset. At that moment it replaces
        ' whatever is currently selected with an empty string.
        SelText = ""
        SelStart = 0
        SelLength = 0
        ' DFL_SELTEXT is used as the empty starting format string. Since FormatString skips
        ' unchanged values, ApplyFormat runs only if a format was already set.
        FormatString = DFL_SELTEXT
        ' The field is written directly, skipping the DialogCaption property.
        m_sDialogCaption = DFL_DIALOG_CAPTION
        Tag = DFL_TAG
    End Sub

#End Region 'CONTROL INITIALIZE


#Region " Highlight"

    Public Sub Highlight()
    End Sub
#End Region ' highlight.

    ''' <summary>
    ''' Integer-backed with Button_Right as 0, so uninitialized fields of this type mean right
    ''' alignment.
    ''' </summary>
    Public Enum EnhTextBoxButtonAlign As Integer
        Button_Right = 0
        Button_Left = 1
    End Enum
End Class
End Namespace
