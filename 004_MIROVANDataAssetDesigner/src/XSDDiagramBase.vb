Imports System.Runtime

Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D

<LicenseProvider(GetType(MIROVAN.SecClass.ZalvoRaTrial))>
Partial Public Class XSDDiagramBase
    Inherits UserControl

    ''' <summary>
    ''' Runs once before the type is first used. A failed licence check throws here, so no instance
    ''' can be created.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(XSDDiagramBase))
    End Sub

    Public Sub New()
        MyBase.New
        Me.InitializeComponent
        Me.InitializeStyle(Me)
        Return
    End Sub

    ''' <summary>
    ''' Returning True sends every key, arrows and Tab included, to the key events instead of focus
    ''' navigation.
    ''' </summary>
    Protected Overrides Function IsInputKey(ByVal key As Keys) As Boolean
        Return True
    End Function

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
    End Sub


End Class
