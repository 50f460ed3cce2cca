Imports Xunit

Public Class FrmMainTests
    <Fact>
    Public Sub StartOpensTheViewerWithTheControlFillingIt()
        Using form As Form = Start.MainForm()
            Dim pdf As AxUdPdfLib.AxUdPdf = form.Controls.OfType(Of AxUdPdfLib.AxUdPdf)().Single()
            Assert.True(pdf.Visible)
            Assert.Equal(form.ClientSize.Width, pdf.Width)
        End Using
    End Sub
End Class
