// Stand-in for the UdPdf ActiveX control, a PDF renderer that cannot be had here. It draws no page
// content: it reads the PDF it is given with PDFsharp, keeps the document's facts (pages, their size
// and text, outline entries), paints its own state, and raises _IUdPdfEvents to the sinks that
// AxHost.ConnectionPointCookie joins to it.
namespace UdPdfLib
{
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.IO;
    using System.Net;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Security.Cryptography;
    using System.Text;
    using System.Windows.Forms;
    using PdfSharp.Pdf;
    using PdfSharp.Pdf.Content;
    using PdfSharp.Pdf.Content.Objects;
    using PdfSharp.Pdf.IO;

    [Guid("8c3d3705-1100-4d52-9d04-7e9a435ce220")]
    public class UdPdf : UserControl, IUdPdfCtl, AxUdPdfLib.IEventSource
    {
        /// <summary>GetErrorCode's values, also carried by OnError.</summary>
        private const short ErrorFile = 1, ErrorNotPdf = 2, ErrorPassword = 3, ErrorDownload = 4, ErrorPrint = 5, ErrorEncrypt = 6;

        private const float ZoomStep = 1.25f;

        private const int ToolbarHeight = 24, PaneWidth = 160, PageMargin = 10;

        private readonly List<_IUdPdfEvents> sinks = new List<_IUdPdfEvents>();

        private readonly List<Page> pages = new List<Page>();

        private readonly List<string> outlines = new List<string>();

        private readonly Dictionary<int, WaterText> waterTexts = new Dictionary<int, WaterText>();

        private int nextWaterId;

        private Font waterFont;

        private Color waterColor = Color.Gray;

        private string serverUser, serverPassword, documentName;

        private int fileSize, currentPage, rotation, scrollX, scrollY;

        private float zoom = 100;

        private short errorCode;

        private bool toolbarVisible = true, bookmarkVisible = true, enableCopy = true, enablePrint = true, enableCapture = true;

        private uint docBgColor = 0x808080;

        private bool fullScreen;

        private FormBorderStyle savedBorderStyle;

        private Rectangle savedBounds;

        public UdPdf()
        {
            this.DoubleBuffered = true;
            this.ResizeRedraw = true;
            this.waterFont = this.Font;
            this.DefaultZoom = 100;
        }

        List<_IUdPdfEvents> AxUdPdfLib.IEventSource.Sinks
        {
            get { return this.sinks; }
        }

        public string License { get; set; }

        public string HashKey { get; set; }

        public string FileId { get; set; }

        public bool Encrypted { get; set; }

        public bool ShowContextMenu { get; set; }

        public float DefaultZoom { get; set; }

        public int DefaultDisplayMode { get; set; }

        public string UILanguage { get; set; }

        public string EncryptConfig { get; set; }

        public bool EnableShowAbout { get; set; }

        public bool IsReady { get; private set; }

        public bool EnableCapture
        {
            get { return this.enableCapture; }
            set { this.enableCapture = value; this.Invalidate(); }
        }

        public bool EnableCopy
        {
            get { return this.enableCopy; }
            set { this.enableCopy = value; this.Invalidate(); }
        }

        public bool EnablePrint
        {
            get { return this.enablePrint; }
            set { this.enablePrint = value; this.Invalidate(); }
        }

        public bool ToolbarVisible
        {
            get { return this.toolbarVisible; }
            set { this.toolbarVisible = value; this.Invalidate(); }
        }

        public bool BookmarkVisible
        {
            get { return this.bookmarkVisible; }
            set { this.bookmarkVisible = value; this.Invalidate(); }
        }

        public uint DocBgColor
        {
            get { return this.docBgColor; }
            set { this.docBgColor = value; this.Invalidate(); }
        }

        public bool HasBookmark
        {
            get { return this.outlines.Count > 0; }
        }

        public int CurrentPage
        {
            get { return this.currentPage; }
        }

        public int TotalPage
        {
            get { return this.pages.Count; }
        }

        public string GetVersion()
        {
            return typeof(UdPdf).Assembly.GetName().Version.ToString();
        }

        public string Hash(object inVal)
        {
            byte[] bytes = inVal as byte[] ?? Encoding.UTF8.GetBytes(Convert.ToString(inVal));
            using (SHA256 sha = SHA256.Create())
            {
                return BitConverter.ToString(sha.ComputeHash(bytes)).Replace("-", string.Empty).ToLowerInvariant();
            }
        }

        public void ScrollTo(int dx, int dy)
        {
            this.scrollX += dx;
            this.scrollY += dy;
            this.Invalidate();
            this.Raise(sink => sink.OnHScrolled(this.scrollX));
            this.Raise(sink => sink.OnVScrolled(this.scrollY));
        }

        public void SetWaterFont(string fontName, int fontSize, [Optional] object fontColor, [Optional] object bold, [Optional] object italic, [Optional] object underline, [Optional] object strikeOut)
        {
            FontStyle style = FontStyle.Regular;
            style |= Arg(bold, false) ? FontStyle.Bold : FontStyle.Regular;
            style |= Arg(italic, false) ? FontStyle.Italic : FontStyle.Regular;
            style |= Arg(underline, false) ? FontStyle.Underline : FontStyle.Regular;
            style |= Arg(strikeOut, false) ? FontStyle.Strikeout : FontStyle.Regular;
            this.waterFont = new Font(fontName, fontSize, style);
            this.waterColor = ColorTranslator.FromOle(Arg(fontColor, ColorTranslator.ToOle(Color.Gray)));
        }

        public int AddWaterText(string text, int x, int y, [Optional] object transparent, [Optional] object rotate, [Optional] object repeatX, [Optional] object repeatY)
        {
            WaterText water = new WaterText();
            water.Text = text;
            water.Font = this.waterFont;
            water.Color = Color.FromArgb(255 * (100 - Arg(transparent, 0)) / 100, this.waterColor);
            water.Location = new Point(x, y);
            water.Rotate = Arg(rotate, 0);
            water.RepeatX = Arg(repeatX, 0);
            water.RepeatY = Arg(repeatY, 0);
            this.waterTexts.Add(this.nextWaterId, water);
            this.Invalidate();
            return this.nextWaterId++;
        }

        /// <summary>
        /// Returns 0 when the text was removed, -1 when no text has that id.
        /// </summary>
        public int RemoveWaterMark(int index)
        {
            bool removed = this.waterTexts.Remove(index);
            this.Invalidate();
            return removed ? 0 : -1;
        }

        public void Zoom(float zoom)
        {
            if (zoom != this.zoom)
            {
                this.zoom = zoom;
                this.Invalidate();
                this.Raise(sink => sink.OnZoom(zoom));
            }
        }

        public void ZoomIn()
        {
            this.Zoom(this.zoom * ZoomStep);
        }

        public void ZoomOut()
        {
            this.Zoom(this.zoom / ZoomStep);
        }

        public void ZoomActual()
        {
            this.Zoom(100);
        }

        public void ZoomFitWidth()
        {
            if (this.pages.Count > 0)
            {
                this.Zoom(100 * (this.PageArea.Width - 2 * PageMargin) / this.PageSize().Width);
            }
        }

        public void ZoomFitPage()
        {
            if (this.pages.Count > 0)
            {
                Rectangle area = this.PageArea;
                SizeF size = this.PageSize();
                this.Zoom(100 * Math.Min((area.Width - 2 * PageMargin) / size.Width, (area.Height - 2 * PageMargin) / size.Height));
            }
        }

        public void RotateLeft()
        {
            this.rotation = (this.rotation + 270) % 360;
            this.Invalidate();
        }

        public void RotateRight()
        {
            this.rotation = (this.rotation + 90) % 360;
            this.Invalidate();
        }

        public void DoFind(string findText)
        {
            this.Find(findText, 1, 1);
        }

        public void FindNext(string findText)
        {
            this.Find(findText, this.currentPage + 1, 1);
        }

        public void FindPrev(string findText)
        {
            this.Find(findText, this.currentPage - 1, -1);
        }

        public void GoToPage()
        {
            if (this.pages.Count > 0)
            {
                string answer = Microsoft.VisualBasic.Interaction.InputBox("Page number (1-" + this.pages.Count + "):", "Go to page", this.currentPage.ToString(), -1, -1);
                int no;
                if (int.TryParse(answer, out no))
                {
                    this.GoToPageNo(no);
                }
            }
        }

        public void GoToPageNo(int no)
        {
            no = Math.Max(1, Math.Min(no, this.pages.Count));
            if (this.pages.Count > 0 && no != this.currentPage)
            {
                this.currentPage = no;
                this.Invalidate();
                this.Raise(sink => sink.OnPageChanged(no));
            }
        }

        public void GoToNextPage()
        {
            this.GoToPageNo(this.currentPage + 1);
        }

        public void GoToPrevPage()
        {
            this.GoToPageNo(this.currentPage - 1);
        }

        public void GoToFirstPage()
        {
            this.GoToPageNo(1);
        }

        public void GoToLastPage()
        {
            this.GoToPageNo(this.pages.Count);
        }

        /// <summary>
        /// Shows the form that holds the control without its border over the whole screen, and back.
        /// </summary>
        public void ToggleFullScreen()
        {
            Form form = this.FindForm();
            if (!this.fullScreen)
            {
                this.savedBorderStyle = form.FormBorderStyle;
                this.savedBounds = form.Bounds;
                form.FormBorderStyle = FormBorderStyle.None;
                form.Bounds = Screen.FromControl(form).Bounds;
            }
            else
            {
                form.FormBorderStyle = this.savedBorderStyle;
                form.Bounds = this.savedBounds;
            }
            this.fullScreen = !this.fullScreen;
        }

        /// <summary>
        /// There is no printer here: no page goes out, only the events tell what happened.
        /// </summary>
        public void Print()
        {
            if (this.enablePrint)
            {
                this.errorCode = 0;
                this.Raise(sink => sink.OnPrint());
            }
            else
            {
                this.Error(ErrorPrint);
            }
        }

        public void LoadFromWeb(string url, [Optional] object password, [Optional] object method)
        {
            byte[] data;
            try
            {
                using (WebClient client = new WebClient())
                {
                    if (this.serverUser != null)
                    {
                        client.Credentials = new NetworkCredential(this.serverUser, this.serverPassword);
                    }
                    data = client.DownloadData(url);
                }
            }
            catch (Exception)
            {
                this.CloseDocument();
                this.Error(ErrorDownload);
                return;
            }
            // This stub raises OnDownload only once, with 100, after the whole download has
            // finished. The control reports the download's progress in percent while it runs.
            this.Raise(sink => sink.OnDownload(100));
            this.LoadDocument(data, password, url);
        }

        public void LoadFromData(object pData, [Optional] object password)
        {
            this.LoadDocument(pData as byte[], password, "(data)");
        }

        public void LoadFromFile(string fileName, [Optional] object password)
        {
            byte[] data;
            try
            {
                data = File.ReadAllBytes(fileName);
            }
            catch (Exception)
            {
                this.CloseDocument();
                this.Error(ErrorFile);
                return;
            }
            this.LoadDocument(data, password, Path.GetFileName(fileName));
        }

        public void SetServerUser(string username, string password)
        {
            this.serverUser = username;
            this.serverPassword = password;
        }

        public short GetErrorCode()
        {
            return this.errorCode;
        }

        public int GetFileSize()
        {
            return this.fileSize;
        }

        public float GetZoom()
        {
            return this.zoom;
        }

        /// <summary>
        /// Runs a UdPdfTools command line through the tool's own code. Its output goes to the
        /// console; a command that fails sets the error code.
        /// </summary>
        public void EncryptExecute(string encCmd)
        {
            if (UdPdfTools.Program.Run(UdPdfTools.Program.SplitCommandLine(encCmd), Console.Out) == 0)
            {
                this.errorCode = 0;
            }
            else
            {
                this.Error(ErrorEncrypt);
            }
        }

        public void Close()
        {
            this.CloseDocument();
            this.Raise(sink => sink.OnClosed());
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            Graphics g = e.Graphics;
            g.Clear(ColorTranslator.FromOle((int)this.docBgColor));
            Rectangle area = this.PageArea;
            if (this.pages.Count > 0)
            {
                SizeF size = this.PageSize();
                RectangleF page = new RectangleF(area.X + PageMargin - this.scrollX, area.Y + PageMargin - this.scrollY, size.Width * this.zoom / 100, size.Height * this.zoom / 100);
                g.FillRectangle(Brushes.White, page);
                g.DrawRectangle(Pens.Black, page.X, page.Y, page.Width, page.Height);
            }
            string state = (this.documentName ?? (this.errorCode != 0 ? "No document (error " + this.errorCode + ")" : "No document")) + Environment.NewLine
                + "Page " + this.currentPage + " of " + this.pages.Count + "   Zoom " + Math.Round(this.zoom) + " %   Rotation " + this.rotation + "°" + Environment.NewLine
                + "Toolbar " + OnOff(this.toolbarVisible) + "   Bookmarks " + OnOff(this.bookmarkVisible) + Environment.NewLine
                + "Copy " + OnOff(this.enableCopy) + "   Print " + OnOff(this.enablePrint) + "   Capture " + OnOff(this.enableCapture);
            g.DrawString(state, this.Font, Brushes.Black, area.X + 2 * PageMargin, area.Y + 2 * PageMargin);
            foreach (WaterText water in this.waterTexts.Values)
            {
                water.Draw(g, area.Location);
            }
            if (this.toolbarVisible)
            {
                g.FillRectangle(SystemBrushes.Control, 0, 0, this.Width, ToolbarHeight);
                // This stub only paints the toolbar as text and handles no mouse input, so
                // clicking its page and zoom marks does nothing. The control's toolbar buttons
                // page and zoom the document.
                g.DrawString("Toolbar   |<  <  " + this.currentPage + " / " + this.pages.Count + "  >  >|   -  " + Math.Round(this.zoom) + " %  +", this.Font, SystemBrushes.ControlText, 4, 5);
            }
            if (this.bookmarkVisible)
            {
                int top = this.toolbarVisible ? ToolbarHeight : 0;
                g.FillRectangle(SystemBrushes.Window, 0, top, PaneWidth, this.Height - top);
                // This stub lists only the titles of the top-level outline entries, as plain text
                // that cannot be clicked. The control's bookmark pane goes to the entry's place in
                // the document.
                g.DrawString("Bookmarks" + Environment.NewLine + string.Join(Environment.NewLine, this.outlines), this.Font, SystemBrushes.WindowText, 4, top + 4);
            }
        }

        /// <summary>
        /// The area right of the bookmark pane and below the toolbar, where the page is shown.
        /// </summary>
        private Rectangle PageArea
        {
            get
            {
                int left = this.bookmarkVisible ? PaneWidth : 0;
                int top = this.toolbarVisible ? ToolbarHeight : 0;
                return new Rectangle(left, top, Math.Max(1, this.Width - left), Math.Max(1, this.Height - top));
            }
        }

        private static string OnOff(bool value)
        {
            return value ? "on" : "off";
        }

        /// <summary>
        /// An omitted optional argument arrives as Missing and gives the default.
        /// </summary>
        private static T Arg<T>(object value, T otherwise)
        {
            return value == null || value is Missing ? otherwise : (T)Convert.ChangeType(value, typeof(T));
        }

        /// <summary>
        /// The current page's size at 100 % (a point is 1/72 inch, shown at 96 pixels an inch),
        /// turned by its own and the user's rotation.
        /// </summary>
        private SizeF PageSize()
        {
            Page page = this.pages[this.currentPage - 1];
            float width = page.Width * 96 / 72, height = page.Height * 96 / 72;
            return (page.Rotate + this.rotation) % 180 == 0 ? new SizeF(width, height) : new SizeF(height, width);
        }

        private void Find(string text, int from, int step)
        {
            for (int no = from; no >= 1 && no <= this.pages.Count; no += step)
            {
                // This stub's page text is the raw string operands of the page's content stream,
                // joined with a blank after each operator and not decoded through the page's
                // fonts. A search can therefore miss words that the control, which searches the
                // text as shown, would find.
                if (this.pages[no - 1].Text.IndexOf(text, StringComparison.CurrentCultureIgnoreCase) >= 0)
                {
                    this.GoToPageNo(no);
                    return;
                }
            }
        }

        private void LoadDocument(byte[] data, object password, string name)
        {
            this.CloseDocument();
            try
            {
                PdfDocument document = PdfReader.Open(new MemoryStream(data), password as string, PdfDocumentOpenMode.Import);
                foreach (PdfPage pdfPage in document.Pages)
                {
                    Page page = new Page();
                    page.Width = (float)pdfPage.MediaBox.Width;
                    page.Height = (float)pdfPage.MediaBox.Height;
                    page.Rotate = pdfPage.Rotate;
                    StringBuilder text = new StringBuilder();
                    AppendText(ContentReader.ReadContent(pdfPage), text);
                    page.Text = text.ToString();
                    this.pages.Add(page);
                }
                foreach (PdfOutline outline in document.Outlines)
                {
                    this.outlines.Add(outline.Title);
                }
            }
            catch (PdfReaderException)
            {
                this.CloseDocument();
                this.Error(ErrorPassword);
                return;
            }
            catch (Exception)
            {
                this.CloseDocument();
                this.Error(ErrorNotPdf);
                return;
            }
            this.documentName = name;
            this.fileSize = data.Length;
            this.currentPage = 1;
            this.zoom = this.DefaultZoom;
            this.rotation = 0;
            this.errorCode = 0;
            this.IsReady = true;
            this.Invalidate();
            this.Raise(sink => sink.OnReady());
        }

        private static void AppendText(CObject content, StringBuilder text)
        {
            if (content is CString)
            {
                text.Append(((CString)content).Value);
            }
            else if (content is COperator)
            {
                AppendText(((COperator)content).Operands, text);
                text.Append(' ');
            }
            else if (content is CSequence)
            {
                foreach (CObject item in (CSequence)content)
                {
                    AppendText(item, text);
                }
            }
        }

        private void CloseDocument()
        {
            this.pages.Clear();
            this.outlines.Clear();
            this.documentName = null;
            this.fileSize = 0;
            this.currentPage = 0;
            this.scrollX = this.scrollY = 0;
            this.IsReady = false;
            this.Invalidate();
        }

        private void Error(short code)
        {
            this.errorCode = code;
            this.Raise(sink => sink.OnError(code));
        }

        private void Raise(Action<_IUdPdfEvents> call)
        {
            foreach (_IUdPdfEvents sink in this.sinks.ToArray())
            {
                call(sink);
            }
        }

        private class Page
        {
            public float Width, Height;

            public int Rotate;

            public string Text;
        }

        private class WaterText
        {
            public string Text;

            public Font Font;

            public Color Color;

            public Point Location;

            public int Rotate, RepeatX, RepeatY;

            /// <summary>
            /// Draws the text at its place from the origin, turned counter-clockwise by Rotate
            /// degrees, once more for each repeat across and down.
            /// </summary>
            public void Draw(Graphics g, Point origin)
            {
                SizeF size = g.MeasureString(this.Text, this.Font);
                using (Brush brush = new SolidBrush(this.Color))
                {
                    for (int i = 0; i <= this.RepeatX; i++)
                    {
                        for (int j = 0; j <= this.RepeatY; j++)
                        {
                            System.Drawing.Drawing2D.GraphicsState state = g.Save();
                            g.TranslateTransform(origin.X + this.Location.X + i * size.Width, origin.Y + this.Location.Y + j * size.Height);
                            g.RotateTransform(-this.Rotate);
                            g.DrawString(this.Text, this.Font, brush, 0, 0);
                            g.Restore(state);
                        }
                    }
                }
            }
        }
    }
}
