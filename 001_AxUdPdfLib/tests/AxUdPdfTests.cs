/*
 * Checks the AxUdPdf wrapper against the hosted control. A wrapper without a handle must refuse
 * calls. The shorter overloads must leave their omitted arguments to the control. Every control
 * event must reach the wrapper's event with its value. DocBgColor must cross as an OLE color. Host
 * gives each test a shown wrapper, and WritePdf makes the input files with PDFsharp.
 */
namespace AxUdPdfLib.Tests
{
    using System;
    using System.Drawing;
    using System.IO;
    using System.Windows.Forms;
    using PdfSharp.Pdf;
    using Xunit;

    public class AxUdPdfTests
    {
        [Fact]
        public void MembersThrowBeforeTheControlExists()
        {
            // The wrapper is never added to a form or shown, so it has no handle and the control
            // does not exist yet.
            using (AxUdPdf pdf = new AxUdPdf())
            {
                Assert.Throws<AxUdPdfLib.AxHost.InvalidActiveXStateException>(() => pdf.LoadFromFile("a.pdf"));
                Assert.Throws<AxUdPdfLib.AxHost.InvalidActiveXStateException>(() => pdf.EnablePrint = false);
            }
        }

        [Fact]
        public void ReflectiveOverloadsLeaveTheOmittedArgumentsToTheControl()
        {
            string path = WritePdf(2, "secret");
            using (Form form = new Form())
            {
                AxUdPdf pdf = Host(form);
                pdf.LoadFromFile(path);
                // The password was omitted, so the protected file does not open: there are no
                // pages and the error code is nonzero.
                Assert.Equal(0, pdf.TotalPage);
                Assert.NotEqual(0, pdf.GetErrorCode());
                pdf.LoadFromFile(path, "secret");
                Assert.Equal(2, pdf.TotalPage);
                pdf.LoadFromData(File.ReadAllBytes(WritePdf(3, null)));
                Assert.Equal(3, pdf.TotalPage);
                // This is a file: URI of a local temp file, so the web load needs no network.
                pdf.LoadFromWeb(new Uri(WritePdf(1, null)).AbsoluteUri);
                Assert.Equal(1, pdf.TotalPage);
                pdf.SetWaterFont("Sans", 12);
                int first = pdf.AddWaterText("one", 1, 2);
                // Ids are handed out one after another, so the second text gets the first id plus
                // one.
                Assert.Equal(first + 1, pdf.AddWaterText("two", 3, 4, 50, 45, 1, 1));
            }
        }

        [Fact]
        public void ControlEventsReachTheWrapperEvents()
        {
            using (Form form = new Form())
            {
                AxUdPdf pdf = Host(form);
                string seen = "";
                pdf.OnReady += (sender, e) => seen += "ready ";
                pdf.OnError += (sender, e) => seen += "error " + e.errorCode + " ";
                pdf.OnDownload += (sender, e) => seen += "download " + e.percent + " ";
                pdf.OnPageChanged += (sender, e) => seen += "page " + e.pageNo + " ";
                pdf.OnZoom += (sender, e) => seen += "zoom " + e.zoom + " ";
                pdf.OnPrint += (sender, e) => seen += "print ";
                pdf.OnHScrolled += (sender, e) => seen += "h " + e.position + " ";
                pdf.OnVScrolled += (sender, e) => seen += "v " + e.position + " ";
                pdf.OnClosed += (sender, e) => seen += sender == pdf ? "closed" : "closed elsewhere";
                pdf.LoadFromFile(Path.Combine(Path.GetTempPath(), "missing.pdf"));
                pdf.LoadFromWeb(new Uri(WritePdf(3, null)).AbsoluteUri);
                pdf.GoToLastPage();
                pdf.Zoom(50);
                pdf.Print();
                pdf.ScrollTo(5, -5);
                pdf.Close();
                // The order follows the calls above. Loading raises download and ready but no page
                // event, and 1 is the code for the missing file.
                Assert.Equal("error 1 download 100 ready page 3 zoom 50 print h 5 v -5 closed", seen);
            }
        }

        [Fact]
        public void DocBgColorIsAnOleColorToTheControl()
        {
            using (Form form = new Form())
            {
                AxUdPdf pdf = Host(form);
                pdf.DocBgColor = Color.FromArgb(0x11, 0x22, 0x33);
                // An OLE color is laid out as 0x00BBGGRR, so red 0x11, green 0x22 and blue 0x33
                // read back as 0x332211.
                Assert.Equal(0x332211u, ((UdPdfLib.IUdPdfCtl)pdf.GetOcx()).DocBgColor);
                // ToArgb compares only the channel values, not the name or known-color state that
                // Color equality also checks.
                Assert.Equal(Color.FromArgb(0x11, 0x22, 0x33).ToArgb(), pdf.DocBgColor.ToArgb());
            }
        }

        private static AxUdPdf Host(Form form)
        {
            AxUdPdf pdf = new AxUdPdf();
            pdf.Dock = DockStyle.Fill;
            // Once the wrapper sits in a shown form it gets a handle, and the control then exists
            // for the calls that follow.
            form.Controls.Add(pdf);
            form.Show();
            return pdf;
        }

        private static string WritePdf(int pages, string password)
        {
            PdfDocument document = new PdfDocument();
            for (int i = 0; i < pages; i++)
            {
                document.AddPage();
            }
            if (password != null)
            {
                document.SecuritySettings.UserPassword = password;
            }
            string path = Path.GetTempFileName();
            document.Save(path);
            return path;
        }
    }
}
