' Shows a 47-by-47 button with a minus or plus symbol by toggling the visibility of six overlaid
' images: an up, a down and a disabled image for each symbol. m_Symbol and m_Enabled drive
' everything. Setting Symbol or Enabled calls InitProperties to return the images to their idle or
' disabled state, then raises the matching change event. While the button is enabled, mouse down
' and mouse up swap the current symbol's up and down images.
Imports VB = Microsoft.VisualBasic
Namespace EnhControls
Public Class PressButton

    'Default Property Values:
    Const mdef_Enabled As Boolean = True
    Const mdef_Symbol As Short = 0
    'Property Variables:
    Dim m_Enabled As Boolean
    ''' <summary>
    ''' Only eMinus and ePlus have branches below. Any other value cast into eType leaves the up
    ''' images as they were in InitProperties, and mouse presses then change nothing.
    ''' </summary>
    Dim m_Symbol As eType

    Public Enum eType
        eMinus = 0
        ePlus = 1
    End Enum

    Event SymbolChange(ByVal aSymbol As eType)
    Event EnabledChange(ByVal aEnabled As Boolean)

    Public Property Symbol() As eType
        Get
            Symbol = m_Symbol
        End Get
        Set(ByVal value As eType)
            m_Symbol = value
            ' The images are refreshed before the event is raised, so a SymbolChange handler
            ' already sees the new symbol drawn.
            Call InitProperties()
            RaiseEvent SymbolChange(m_Symbol)
        End Set
    End Property

    Public Property Enabled() As Boolean
        Get
            Enabled = m_Enabled
        End Get

        Set(ByVal value As Boolean)
            Me.m_Enabled = value
            ' As with Symbol, the images are redrawn first, so an EnabledChange handler sees the
            ' disabled images already shown or hidden.
            Call InitProperties()
            RaiseEvent EnabledChange(m_Enabled)
        End Set
    End Property

    ''' <summary>
    ''' This also handles img, so a press on the picture gives the same down image as a press on the
    ''' control itself.
    ''' </summary>
    Private Sub PressButton_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown, img.MouseDown
        ' A disabled button shows only its disabled images, so a press must not bring up a down
        ' image.
        If m_Enabled = False Then Exit Sub
        If m_Symbol = eType.eMinus Then
            imgMinusUp.Visible = False
            imgMinusDown.Visible = True
        ElseIf m_Symbol = eType.ePlus Then
            imgPlusUp.Visible = False
            imgPlusDown.Visible = True
        End If
    End Sub

    Private Sub PressButton_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp, img.MouseUp
        If m_Enabled = False Then Exit Sub
        If m_Symbol = eType.eMinus Then
            imgMinusUp.Visible = True
            imgMinusDown.Visible = False
        ElseIf m_Symbol = eType.ePlus Then
            imgPlusUp.Visible = True
            imgPlusDown.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Resets all six images. When disabled, both symbols' disabled images show together. Otherwise
    ''' only the current symbol's up image shows, and every down and disabled image is hidden.
    ''' </summary>
    Public Sub InitProperties()
        If m_Enabled = False Then
            imgMinusDisabled.Visible = True
            imgPlusDisabled.Visible = True
            imgMinusUp.Visible = False
            imgMinusDown.Visible = False
            imgPlusUp.Visible = False
            imgPlusDown.Visible = False
        Else
            If m_Symbol = eType.eMinus Then
                imgMinusUp.Visible = True
                imgPlusUp.Visible = False
            ElseIf m_Symbol = eType.ePlus Then
                imgMinusUp.Visible = False
                imgPlusUp.Visible = True
            End If
            imgMinusDisabled.Visible = False
            imgPlusDisabled.Visible = False
            imgMinusDown.Visible = False
            imgPlusDown.Visible = False
        End If
    End Sub

    Private Sub ctlPressButton_ContextMenuChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Layout
        ' Layout fires on resizing, so any other size, such as 60 by 47, is put back to 47 by 47.
        ' Setting Size raises Layout again, but the check then finds 47 by 47 and stops.
        If Me.Width <> 47 Or Me.Height <> 47 Then
            Me.Size = New System.Drawing.Size(47, 47)
        End If
    End Sub
End Class
End Namespace
