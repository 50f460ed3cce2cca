// Stand-in for the type-library interop of the UdPdf ActiveX control: the control's dispatch
// interface and its event interface, declared as the wrapper in 001_AxUdPdfLib calls them.
namespace UdPdfLib
{
    using System.Runtime.InteropServices;

    public interface IUdPdfCtl
    {
        string License { get; set; }
        string HashKey { get; set; }
        string FileId { get; set; }
        bool Encrypted { get; set; }
        bool EnableCapture { get; set; }
        bool EnableCopy { get; set; }
        bool EnablePrint { get; set; }
        bool ToolbarVisible { get; set; }
        bool HasBookmark { get; }
        bool BookmarkVisible { get; set; }
        uint DocBgColor { get; set; }
        bool ShowContextMenu { get; set; }
        int CurrentPage { get; }
        int TotalPage { get; }
        float DefaultZoom { get; set; }
        int DefaultDisplayMode { get; set; }
        string UILanguage { get; set; }
        string EncryptConfig { get; set; }
        bool EnableShowAbout { get; set; }
        bool IsReady { get; }

        string GetVersion();
        string Hash(object inVal);
        void ScrollTo(int dx, int dy);
        void SetWaterFont(string fontName, int fontSize, [Optional] object fontColor, [Optional] object bold, [Optional] object italic, [Optional] object underline, [Optional] object strikeOut);
        int AddWaterText(string text, int x, int y, [Optional] object transparent, [Optional] object rotate, [Optional] object repeatX, [Optional] object repeatY);
        int RemoveWaterMark(int index);
        void Zoom(float zoom);
        void ZoomIn();
        void ZoomOut();
        void ZoomFitWidth();
        void ZoomFitPage();
        void ZoomActual();
        void RotateLeft();
        void RotateRight();
        void DoFind(string findText);
        void FindNext(string findText);
        void FindPrev(string findText);
        void GoToPage();
        void GoToPageNo(int no);
        void GoToNextPage();
        void GoToPrevPage();
        void GoToFirstPage();
        void GoToLastPage();
        void ToggleFullScreen();
        void Print();
        void LoadFromWeb(string url, [Optional] object password, [Optional] object method);
        void LoadFromData(object pData, [Optional] object password);
        void LoadFromFile(string fileName, [Optional] object password);
        void SetServerUser(string username, string password);
        short GetErrorCode();
        int GetFileSize();
        float GetZoom();
        void EncryptExecute(string encCmd);
        void Close();
    }

    public interface _IUdPdfEvents
    {
        void OnReady();
        void OnError(short errorCode);
        void OnDownload(int percent);
        void OnPageChanged(int pageNo);
        void OnZoom(float zoom);
        void OnPrint();
        void OnHScrolled(int position);
        void OnVScrolled(int position);
        void OnClosed();
    }
}
