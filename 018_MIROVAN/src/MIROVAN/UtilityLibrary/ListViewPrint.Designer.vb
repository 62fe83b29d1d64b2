Namespace MIROVAN.UtilityLibrary

    Partial Class ListViewPrint
        Inherits System.Windows.Forms.ListView

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            RemoveHandler m_PrintDocument.BeginPrint, AddressOf OnBeginPrint
            RemoveHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage

            m_PrintPreviewDialog.Dispose()
            m_PrintPreviewDialog = Nothing

            m_PageSetupDialog.Dispose()
            m_PageSetupDialog = Nothing

            m_PrintDialog.Dispose()
            m_PrintDialog = Nothing

            m_PrintDocument.Dispose()
            m_PrintDocument = Nothing

            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.Container

        Private Sub InitializeComponent()
            components = New System.ComponentModel.Container()
        End Sub

    End Class

End Namespace
