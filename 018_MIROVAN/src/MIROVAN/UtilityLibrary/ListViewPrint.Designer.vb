Namespace MIROVAN.UtilityLibrary

    Partial Class ListViewPrint
        Inherits System.Windows.Forms.ListView

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If m_PrintDocument IsNot Nothing Then
                    RemoveHandler m_PrintDocument.BeginPrint, AddressOf OnBeginPrint
                    RemoveHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage
                End If

                If m_PrintPreviewDialog IsNot Nothing Then m_PrintPreviewDialog.Dispose()
                m_PrintPreviewDialog = Nothing

                If m_PageSetupDialog IsNot Nothing Then m_PageSetupDialog.Dispose()
                m_PageSetupDialog = Nothing

                If m_PrintDialog IsNot Nothing Then m_PrintDialog.Dispose()
                m_PrintDialog = Nothing

                If m_PrintDocument IsNot Nothing Then m_PrintDocument.Dispose()
                m_PrintDocument = Nothing
            End If

            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.Container

        Private Sub InitializeComponent()
            components = New System.ComponentModel.Container()
        End Sub

    End Class

End Namespace
