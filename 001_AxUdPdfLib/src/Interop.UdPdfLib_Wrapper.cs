/*
 * Hosts a COM viewer control inside Windows Forms by deriving from AxHost and forwarding every
 * property, method and event to the COM interface stored in ocx. AxHost drives the setup: the
 * constructor hands over the class ID, AttachInterfaces casts the running control to
 * UdPdfLib.IUdPdfCtl, and CreateSink connects an event multicaster to the control's _IUdPdfEvents
 * connection point. The internal RaiseOn methods turn incoming notifications into the public .NET
 * events. Every member first checks ocx and throws InvalidActiveXStateException while it is null,
 * so nothing works until the control has been created and attached. Short overloads pad their
 * arguments with Type.Missing and call through reflection so the control's optional parameters
 * fall back to their defaults.
 */
namespace AxUdPdfLib
{
    using System;
    using System.Drawing;
    using System.Diagnostics;
    using System.Windows.Forms;
    using System.Runtime.InteropServices;
    using System.ComponentModel;
    
    
    /// <summary>
    /// 已从 ActiveX 控件创建 AxHost 包装类。
    /// </summary>
    [ClsidAttribute("{8c3d3705-1100-4d52-9d04-7e9a435ce220}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxUdPdf : AxHost
    {
        /// <summary>
        /// Typed COM interface that every property and method forwards to. It stays null until
        /// AttachInterfaces casts the object returned by GetOcx; if that cast throws, the exception
        /// is only logged and every member keeps throwing InvalidActiveXStateException.
        /// </summary>
        private UdPdfLib.IUdPdfCtl ocx;
        
        /// <summary>
        /// Sink object handed to the connection point in CreateSink. Holding it in a field keeps
        /// the managed side of the subscription referenced for as long as the connection exists.
        /// </summary>
        private AxUdPdfEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Connection made in CreateSink and released in DetachSink. If CreateSink failed, this
        /// stays null, so Disconnect throws in DetachSink and the catch there only writes a debug
        /// line.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// AxHost uses this class ID string, the same value as the ClsidAttribute on the class, to
        /// create the COM control when the window handle is created; until then ocx is null.
        /// </summary>
        public AxUdPdf() : 
                base("8c3d3705-1100-4d52-9d04-7e9a435ce220")
        {
        }
        
        /// <summary>
        /// Hidden serialization keeps the designer from writing this value into form initialization
        /// code, so it must be assigned at run time once the control exists. DispId ties the
        /// property to dispatch ID 1 of the COM interface.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1)]
        public virtual string License
        {
            get
            {
                // Same guard as in every member below: ocx is null before the handle is created,
                // after a failed attach, and when the control cannot be created, so the call would
                // otherwise dereference null.
                if ((this.ocx == null))
                {
                    // The ActiveXInvokeKind argument records whether a get, a set or a method call
                    // was attempted, so the exception says which kind of access failed.
                    throw new AxHost.InvalidActiveXStateException("License", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.License;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("License", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value goes straight to the COM setter; the wrapper keeps no copy, so reading
                // License afterwards asks the control again.
                this.ocx.License = value;
            }
        }
        
        /// <summary>
        /// Plain pass-through to the control's HashKey; any effect it has on Hash or on loading
        /// happens inside the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(2)]
        public virtual string HashKey
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("HashKey", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HashKey;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("HashKey", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HashKey = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(3)]
        public virtual string FileId
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FileId", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FileId;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FileId", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FileId = value;
            }
        }
        
        /// <summary>
        /// Like the other bool properties, the value crosses the interop boundary as the
        /// interface's Boolean type and is returned or stored by the control with no check in the
        /// wrapper.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(5)]
        public virtual bool Encrypted
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Encrypted", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Encrypted;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Encrypted", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Encrypted = value;
            }
        }
        
        /// <summary>
        /// EnableCapture, EnableCopy and EnablePrint only set flags on the control; whether and
        /// when it enforces them is decided there, not here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(6)]
        public virtual bool EnableCapture
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EnableCapture", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EnableCapture;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EnableCapture", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EnableCapture = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(7)]
        public virtual bool EnableCopy
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EnableCopy", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EnableCopy;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EnableCopy", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EnableCopy = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(8)]
        public virtual bool EnablePrint
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EnablePrint", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EnablePrint;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EnablePrint", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EnablePrint = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(9)]
        public virtual bool ToolbarVisible
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ToolbarVisible", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ToolbarVisible;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ToolbarVisible", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ToolbarVisible = value;
            }
        }
        
        /// <summary>
        /// Read-only: there is no setter, so assigning HasBookmark does not compile;
        /// BookmarkVisible below is the writable counterpart.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(10)]
        public virtual bool HasBookmark
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("HasBookmark", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HasBookmark;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(11)]
        public virtual bool BookmarkVisible
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BookmarkVisible", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BookmarkVisible;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BookmarkVisible", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.BookmarkVisible = value;
            }
        }
        
        /// <summary>
        /// ComAliasName records that the COM side types this value as a 32-bit OLE color rather
        /// than a .NET Color, which is why both accessors convert.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(12)]
        [ComAliasName("System.UInt32")]
        public virtual System.Drawing.Color DocBgColor
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DocBgColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // GetColorFromOleColor turns the OLE color number into a Color; for example the
                // OLE value 0x000000FF, whose low byte is red, comes back as pure red.
                return AxHost.GetColorFromOleColor(this.ocx.DocBgColor);
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DocBgColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // GetOleColorFromColor converts the other way, so setting Color.Red stores
                // 0x000000FF, with red in the lowest byte and blue in the third.
                this.ocx.DocBgColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(13)]
        public virtual bool ShowContextMenu
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ShowContextMenu", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ShowContextMenu;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ShowContextMenu", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ShowContextMenu = value;
            }
        }
        
        /// <summary>
        /// Read-only page counters; the wrapper neither caches nor range-checks them, so each read
        /// is a fresh call into the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(14)]
        public virtual int CurrentPage
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CurrentPage", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CurrentPage;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(15)]
        public virtual int TotalPage
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TotalPage", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TotalPage;
            }
        }
        
        /// <summary>
        /// The float zoom value goes to the control unchanged; no range is enforced here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(16)]
        public virtual float DefaultZoom
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DefaultZoom", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DefaultZoom;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DefaultZoom", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DefaultZoom = value;
            }
        }
        
        /// <summary>
        /// A plain int whose allowed values are defined by the control; the wrapper passes any
        /// number through.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(17)]
        public virtual int DefaultDisplayMode
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DefaultDisplayMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DefaultDisplayMode;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DefaultDisplayMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DefaultDisplayMode = value;
            }
        }
        
        /// <summary>
        /// The language string is forwarded as is; no culture lookup happens in the wrapper.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(18)]
        public virtual string UILanguage
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("UILanguage", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.UILanguage;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("UILanguage", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.UILanguage = value;
            }
        }
        
        /// <summary>
        /// EncryptConfig is a string property; EncryptExecute further down takes a separate command
        /// string.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(32)]
        public virtual string EncryptConfig
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EncryptConfig", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EncryptConfig;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EncryptConfig", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EncryptConfig = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(33)]
        public virtual bool EnableShowAbout
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EnableShowAbout", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EnableShowAbout;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EnableShowAbout", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EnableShowAbout = value;
            }
        }
        
        /// <summary>
        /// Browsable false also hides IsReady from the property grid, on top of the hidden
        /// serialization the other properties use. It is read-only.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [BrowsableAttribute(false)]
        [DispIdAttribute(34)]
        public virtual bool IsReady
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("IsReady", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.IsReady;
            }
        }
        
        /// <summary>
        /// OnReady, OnPrint and OnClosed use System.EventHandler, so handlers receive EventArgs
        /// with no data; the other events use delegate types whose argument objects carry the
        /// notification's values.
        /// </summary>
        public event System.EventHandler OnReady;
        
        public event _IUdPdfEvents_OnErrorEventHandler OnError;
        
        public event _IUdPdfEvents_OnDownloadEventHandler OnDownload;
        
        public event _IUdPdfEvents_OnPageChangedEventHandler OnPageChanged;
        
        public event _IUdPdfEvents_OnZoomEventHandler OnZoom;
        
        public event System.EventHandler OnPrint;
        
        public event _IUdPdfEvents_OnHScrolledEventHandler OnHScrolled;
        
        public event _IUdPdfEvents_OnVScrolledEventHandler OnVScrolled;
        
        public event System.EventHandler OnClosed;
        
        public virtual string GetVersion()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetVersion", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetVersion();
        }
        
        /// <summary>
        /// inVal is object, so any value is marshalled to the COM method as a VARIANT and the hash
        /// is returned as a string.
        /// </summary>
        public virtual string Hash(object inVal)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Hash", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.Hash(inVal);
        }
        
        /// <summary>
        /// Forwards both offsets unchanged; their unit and whether they are absolute or relative
        /// are defined by the control.
        /// </summary>
        public virtual void ScrollTo(int dx, int dy)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ScrollTo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ScrollTo(dx, dy);
        }
        
        /// <summary>
        /// Short overload: supplies only name and size and leaves color, bold, italic, underline
        /// and strike-out to the control's defaults.
        /// </summary>
        public virtual void SetWaterFont(string fontName, int fontSize)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetWaterFont", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Seven slots, matching the seven parameters of the full SetWaterFont: the two given
            // values followed by five Type.Missing entries, which COM interop passes as omitted
            // optional arguments.
            object[] paramsArray = new object[] {
                    fontName,
                    fontSize,
                    System.Type.Missing,
                    System.Type.Missing,
                    System.Type.Missing,
                    System.Type.Missing,
                    System.Type.Missing};
            // Calling through reflection on the interface type lets Type.Missing reach the
            // optional parameters in positions that a direct typed call in this language could not
            // leave empty.
            System.Type targetType = typeof(UdPdfLib.IUdPdfCtl);
            System.Reflection.MethodInfo methodInfo = targetType.GetMethod("SetWaterFont");
            // MethodInfo.Invoke wraps any exception thrown by the COM call in
            // TargetInvocationException, unlike the full overload, which lets exceptions through
            // unwrapped.
            methodInfo.Invoke(this.ocx, paramsArray);
        }
        
        /// <summary>
        /// Full overload: the five trailing parameters are object, so a caller can pass
        /// Type.Missing for any one of them to keep its default.
        /// </summary>
        public virtual void SetWaterFont(string fontName, int fontSize, object fontColor, object bold, object italic, object underline, object strikeOut)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetWaterFont", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetWaterFont(fontName, fontSize, fontColor, bold, italic, underline, strikeOut);
        }
        
        public virtual int AddWaterText(string text, int x, int y)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AddWaterText", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Three given values plus four Type.Missing entries for transparent, rotate, repeatX
            // and repeatY, matching the seven parameters of the full AddWaterText.
            object[] paramsArray = new object[] {
                    text,
                    x,
                    y,
                    System.Type.Missing,
                    System.Type.Missing,
                    System.Type.Missing,
                    System.Type.Missing};
            System.Type targetType = typeof(UdPdfLib.IUdPdfCtl);
            System.Reflection.MethodInfo methodInfo = targetType.GetMethod("AddWaterText");
            // Invoke returns the result boxed as object; the cast unboxes it to the int the full
            // overload returns directly.
            return ((int)(methodInfo.Invoke(this.ocx, paramsArray)));
        }
        
        /// <summary>
        /// The four trailing options are object so each can be a value or Type.Missing; the int
        /// result comes straight from the control.
        /// </summary>
        public virtual int AddWaterText(string text, int x, int y, object transparent, object rotate, object repeatX, object repeatY)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AddWaterText", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.AddWaterText(text, x, y, transparent, rotate, repeatX, repeatY);
        }
        
        /// <summary>
        /// Forwards index unchanged and returns the control's int result; the wrapper does no
        /// bounds check.
        /// </summary>
        public virtual int RemoveWaterMark(int index)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("RemoveWaterMark", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.RemoveWaterMark(index);
        }
        
        /// <summary>
        /// Zoom takes a float value, while ZoomIn, ZoomOut, ZoomFitWidth, ZoomFitPage and
        /// ZoomActual take nothing and only forward the call; GetZoom reads the current value back.
        /// </summary>
        public virtual void Zoom(float zoom)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Zoom", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Zoom(zoom);
        }
        
        public virtual void ZoomIn()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ZoomIn", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomIn();
        }
        
        public virtual void ZoomOut()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ZoomOut", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomOut();
        }
        
        public virtual void ZoomFitWidth()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ZoomFitWidth", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomFitWidth();
        }
        
        public virtual void ZoomFitPage()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ZoomFitPage", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomFitPage();
        }
        
        public virtual void ZoomActual()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ZoomActual", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomActual();
        }
        
        /// <summary>
        /// The rotate calls take no arguments and keep no state in the wrapper; the current
        /// rotation exists only inside the control.
        /// </summary>
        public virtual void RotateLeft()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("RotateLeft", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.RotateLeft();
        }
        
        public virtual void RotateRight()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("RotateRight", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.RotateRight();
        }
        
        /// <summary>
        /// DoFind, FindNext and FindPrev each pass the search text on every call; the wrapper keeps
        /// no search position, so any memory between calls lives in the control.
        /// </summary>
        public virtual void DoFind(string findText)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("DoFind", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DoFind(findText);
        }
        
        public virtual void FindNext(string findText)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("FindNext", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.FindNext(findText);
        }
        
        public virtual void FindPrev(string findText)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("FindPrev", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.FindPrev(findText);
        }
        
        /// <summary>
        /// Parameterless GoToPage differs from GoToPageNo, which takes the target page number;
        /// neither checks it against TotalPage here.
        /// </summary>
        public virtual void GoToPage()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GoToPage", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GoToPage();
        }
        
        public virtual void GoToPageNo(int no)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GoToPageNo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GoToPageNo(no);
        }
        
        public virtual void GoToNextPage()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GoToNextPage", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GoToNextPage();
        }
        
        public virtual void GoToPrevPage()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GoToPrevPage", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GoToPrevPage();
        }
        
        public virtual void GoToFirstPage()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GoToFirstPage", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GoToFirstPage();
        }
        
        public virtual void GoToLastPage()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GoToLastPage", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GoToLastPage();
        }
        
        public virtual void ToggleFullScreen()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ToggleFullScreen", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ToggleFullScreen();
        }
        
        /// <summary>
        /// Print forwards without arguments; whether EnablePrint blocks it is decided by the
        /// control, and the OnPrint event arrives separately through the sink.
        /// </summary>
        public virtual void Print()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Print", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Print();
        }
        
        public virtual void LoadFromWeb(string url)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("LoadFromWeb", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Three slots for the full LoadFromWeb: the url, then Type.Missing for password and
            // method so the control's defaults apply.
            object[] paramsArray = new object[] {
                    url,
                    System.Type.Missing,
                    System.Type.Missing};
            System.Type targetType = typeof(UdPdfLib.IUdPdfCtl);
            System.Reflection.MethodInfo methodInfo = targetType.GetMethod("LoadFromWeb");
            // As with the other reflected overloads, a failure inside the COM call reaches the
            // caller wrapped in TargetInvocationException.
            methodInfo.Invoke(this.ocx, paramsArray);
        }
        
        /// <summary>
        /// password and method are object so either can be omitted with Type.Missing.
        /// </summary>
        public virtual void LoadFromWeb(string url, object password, object method)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("LoadFromWeb", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.LoadFromWeb(url, password, method);
        }
        
        /// <summary>
        /// pData is object and crosses to COM as a VARIANT, so the caller chooses the data's form;
        /// the password slot is filled with Type.Missing.
        /// </summary>
        public virtual void LoadFromData(object pData)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("LoadFromData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object[] paramsArray = new object[] {
                    pData,
                    System.Type.Missing};
            System.Type targetType = typeof(UdPdfLib.IUdPdfCtl);
            System.Reflection.MethodInfo methodInfo = targetType.GetMethod("LoadFromData");
            methodInfo.Invoke(this.ocx, paramsArray);
        }
        
        public virtual void LoadFromData(object pData, object password)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("LoadFromData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.LoadFromData(pData, password);
        }
        
        /// <summary>
        /// Short form of LoadFromFile: only the file name is given and the password slot becomes
        /// Type.Missing.
        /// </summary>
        public virtual void LoadFromFile(string fileName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("LoadFromFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object[] paramsArray = new object[] {
                    fileName,
                    System.Type.Missing};
            System.Type targetType = typeof(UdPdfLib.IUdPdfCtl);
            System.Reflection.MethodInfo methodInfo = targetType.GetMethod("LoadFromFile");
            methodInfo.Invoke(this.ocx, paramsArray);
        }
        
        /// <summary>
        /// Direct typed call; password is object, so Type.Missing here has the same effect as the
        /// one-argument overload.
        /// </summary>
        public virtual void LoadFromFile(string fileName, object password)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("LoadFromFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.LoadFromFile(fileName, password);
        }
        
        /// <summary>
        /// Both values are passed straight to the control as strings; the wrapper does not store
        /// them.
        /// </summary>
        public virtual void SetServerUser(string username, string password)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetServerUser", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetServerUser(username, password);
        }
        
        /// <summary>
        /// The code is returned as a short straight from the control; its meaning is defined by the
        /// control, alongside the OnError event.
        /// </summary>
        public virtual short GetErrorCode()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetErrorCode", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetErrorCode();
        }
        
        public virtual int GetFileSize()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetFileSize", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetFileSize();
        }
        
        public virtual float GetZoom()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetZoom", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetZoom();
        }
        
        /// <summary>
        /// The command string goes to the control unchanged; the wrapper does not parse it.
        /// </summary>
        public virtual void EncryptExecute(string encCmd)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("EncryptExecute", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.EncryptExecute(encCmd);
        }
        
        /// <summary>
        /// Calls the control's Close only; the AxHost and its COM object stay alive and are not
        /// disposed here.
        /// </summary>
        public virtual void Close()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Close", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Close();
        }
        
        /// <summary>
        /// AxHost calls this once the control exists. The multicaster receives this instance so it
        /// can reach the internal RaiseOn methods; the cookie then subscribes it to the control's
        /// _IUdPdfEvents source interface.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxUdPdfEventMulticaster(this);
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(UdPdfLib._IUdPdfEvents));
            }
            catch (System.Exception ex)
            {
                // Failures are swallowed: the control still works but raises no .NET events, and
                // Debug.WriteLine only outputs anything in builds with DEBUG defined.
                Debug.WriteLine(("Unable to create sink for the 'UdPdf' ActiveX control: " + ex.ToString()));
            }
        }
        
        /// <summary>
        /// AxHost calls this when tearing the control down; Disconnect ends the event subscription
        /// made in CreateSink. The cookie field is not cleared afterwards.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                this.cookie.Disconnect();
            }
            catch (System.Exception ex)
            {
                Debug.WriteLine(("Unable to detach from connection point: " + ex.ToString()));
            }
        }
        
        /// <summary>
        /// AxHost calls this after creating the COM object; GetOcx returns it and the cast asks it
        /// for the IUdPdfCtl interface, which fills ocx for every member above.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                this.ocx = ((UdPdfLib.IUdPdfCtl)(this.GetOcx()));
            }
            catch (System.Exception ex)
            {
                // A failed cast leaves ocx unchanged, so the wrapper shows no error here and later
                // calls throw InvalidActiveXStateException.
                Debug.WriteLine(("Unable to attach interfaces of 'UdPdf' ActiveX control: " + ex.ToString()));
            }
        }
        
        /// <summary>
        /// Each RaiseOn method passes the caller's sender and arguments on unchanged rather than
        /// this control; the null check makes raising a no-op when nobody has subscribed.
        /// </summary>
        internal void RaiseOnOnReady(object sender, System.EventArgs e)
        {
            if ((this.OnReady != null))
            {
                this.OnReady(sender, e);
            }
        }
        
        /// <summary>
        /// The argument object is built by the caller; the wrapper only passes it on to OnError
        /// handlers.
        /// </summary>
        internal void RaiseOnOnError(object sender, _IUdPdfEvents_OnErrorEvent e)
        {
            if ((this.OnError != null))
            {
                this.OnError(sender, e);
            }
        }
        
        /// <summary>
        /// Same pattern for downloads: handlers receive whatever argument object the caller built.
        /// </summary>
        internal void RaiseOnOnDownload(object sender, _IUdPdfEvents_OnDownloadEvent e)
        {
            if ((this.OnDownload != null))
            {
                this.OnDownload(sender, e);
            }
        }
        
        /// <summary>
        /// Page-change handlers get the caller's argument object; CurrentPage can also be read
        /// directly.
        /// </summary>
        internal void RaiseOnOnPageChanged(object sender, _IUdPdfEvents_OnPageChangedEvent e)
        {
            if ((this.OnPageChanged != null))
            {
                this.OnPageChanged(sender, e);
            }
        }
        
        /// <summary>
        /// Zoom notifications are passed on as received; GetZoom gives the value on demand.
        /// </summary>
        internal void RaiseOnOnZoom(object sender, _IUdPdfEvents_OnZoomEvent e)
        {
            if ((this.OnZoom != null))
            {
                this.OnZoom(sender, e);
            }
        }
        
        /// <summary>
        /// No data travels with OnPrint; sender and EventArgs come from the caller unchanged.
        /// </summary>
        internal void RaiseOnOnPrint(object sender, System.EventArgs e)
        {
            if ((this.OnPrint != null))
            {
                this.OnPrint(sender, e);
            }
        }
        
        /// <summary>
        /// Horizontal and vertical scroll notifications are raised separately, through OnHScrolled
        /// here and OnVScrolled below.
        /// </summary>
        internal void RaiseOnOnHScrolled(object sender, _IUdPdfEvents_OnHScrolledEvent e)
        {
            if ((this.OnHScrolled != null))
            {
                this.OnHScrolled(sender, e);
            }
        }
        
        internal void RaiseOnOnVScrolled(object sender, _IUdPdfEvents_OnVScrolledEvent e)
        {
            if ((this.OnVScrolled != null))
            {
                this.OnVScrolled(sender, e);
            }
        }
        
        /// <summary>
        /// Raised when the control reports it has closed; calling Close above does not raise this
        /// itself, since the wrapper only forwards the call.
        /// </summary>
        internal void RaiseOnOnClosed(object sender, System.EventArgs e)
        {
            if ((this.OnClosed != null))
            {
                this.OnClosed(sender, e);
            }
        }
    }
}
