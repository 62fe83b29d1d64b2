Imports System.IO
Imports System.Xml.Serialization
Imports MIROVAN.ContentConvertor

Public Class ContentConvertorTests
    Inherits LicensedTest

    <Fact>
    Public Sub PDFSettings_KeepTheirValuesThroughTheSettingsFile()
        Dim pdf As New PDFDocument.Settings()
        pdf.PageOrientation = PrintDocument.PageOrientation.Landscape
        pdf.OutputDPI = PDFDocument.DPIResolution.High_600_Dpi
        pdf.HeaderText = "Quarterly sales"
        pdf.HeaderAlignment = PrintDocument.TextAlignment.Center
        pdf.PermitPrint = True
        pdf.OwnerPassword = New ViewPasswordWrite("owner secret")

        Dim serializer As New XmlSerializer(GetType(PDFDocument.Settings))
        Dim xml As New StringWriter()
        serializer.Serialize(xml, pdf)
        Dim loaded = DirectCast(serializer.Deserialize(New StringReader(xml.ToString())), PDFDocument.Settings)

        Assert.Equal(PrintDocument.PageOrientation.Landscape, loaded.PageOrientation)
        Assert.Equal(PDFDocument.DPIResolution.High_600_Dpi, loaded.OutputDPI)
        Assert.Equal("Quarterly sales", loaded.HeaderText)
        Assert.Equal(PrintDocument.TextAlignment.Center, loaded.HeaderAlignment)
        Assert.True(loaded.PermitPrint)
        Assert.Equal("owner secret", loaded.OwnerPassword.Password)
    End Sub

End Class
