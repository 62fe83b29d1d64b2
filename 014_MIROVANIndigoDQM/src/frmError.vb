''' <summary>
''' The error box of the program's windows: its caller writes the caption, the message and the
''' details into the text box of each group (GroupBox1, GroupBox2, GroupBox3) and shows it.
''' </summary>
Public Class frmError

End Class
