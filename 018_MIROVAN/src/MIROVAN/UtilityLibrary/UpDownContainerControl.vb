Namespace MIROVAN.UtilityLibrary

''' <summary>
''' The drop-down that UpDownValueEditor shows in the property grid: one NumericUpDown filling the
''' control, read back through UpDown once the drop-down closes.
''' </summary>
Public Class UpDownContainerControl
  Inherits UserControl

  Private ReadOnly _UpDown As New NumericUpDown

  Public Sub New()
    _UpDown.Dock = DockStyle.Fill
    _UpDown.Maximum = Decimal.MaxValue
    Me.Controls.Add(_UpDown)
    Me.Height = _UpDown.PreferredHeight
  End Sub

  Public ReadOnly Property UpDown() As NumericUpDown
    Get
      Return _UpDown
    End Get
  End Property

End Class

End Namespace
