Imports System.Windows.Forms

Namespace Global.MIROVAN.EnhControls

    ''' <summary>
    ''' The tree control the designers show a document's structure in; JSonTreeView fills the same
    ''' tree with JSON paths.
    ''' </summary>
    Public Class XMLTreeView
        Inherits UserControl

        Protected m_StructureTreeView As TreeView

        Public Sub New()
            MyBase.New()
            m_StructureTreeView = New TreeView()
            m_StructureTreeView.Dock = DockStyle.Fill
            m_StructureTreeView.HideSelection = False
            Me.Controls.Add(m_StructureTreeView)
        End Sub

    End Class

End Namespace
