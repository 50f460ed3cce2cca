/*
 * Carries the PDF control's event calls over to .NET events. Each event with a value gets a
 * delegate and a small class that holds the value in one public field, named as handlers read it
 * (e.errorCode, e.percent). The sink class implements the control's event interface. Each of its
 * methods wraps the incoming value in a new object of that class, then passes it to the AxUdPdf
 * given at construction through the matching RaiseOnOn method.
 */
namespace AxUdPdfLib
{
    using System;
    
    
    public delegate void _IUdPdfEvents_OnErrorEventHandler(object sender, _IUdPdfEvents_OnErrorEvent e);
    
    public class _IUdPdfEvents_OnErrorEvent
    {
        /// <summary>
        /// This is the code exactly as the control passed it; nothing here checks or maps it.
        /// </summary>
        public short errorCode;
        
        public _IUdPdfEvents_OnErrorEvent(short errorCode)
        {
            this.errorCode = errorCode;
        }
    }
    
    public delegate void _IUdPdfEvents_OnDownloadEventHandler(object sender, _IUdPdfEvents_OnDownloadEvent e);
    
    public class _IUdPdfEvents_OnDownloadEvent
    {
        public int percent;
        
        public _IUdPdfEvents_OnDownloadEvent(int percent)
        {
            this.percent = percent;
        }
    }
    
    public delegate void _IUdPdfEvents_OnPageChangedEventHandler(object sender, _IUdPdfEvents_OnPageChangedEvent e);
    
    public class _IUdPdfEvents_OnPageChangedEvent
    {
        public int pageNo;
        
        public _IUdPdfEvents_OnPageChangedEvent(int pageNo)
        {
            this.pageNo = pageNo;
        }
    }
    
    public delegate void _IUdPdfEvents_OnZoomEventHandler(object sender, _IUdPdfEvents_OnZoomEvent e);
    
    public class _IUdPdfEvents_OnZoomEvent
    {
        public float zoom;
        
        public _IUdPdfEvents_OnZoomEvent(float zoom)
        {
            this.zoom = zoom;
        }
    }
    
    public delegate void _IUdPdfEvents_OnHScrolledEventHandler(object sender, _IUdPdfEvents_OnHScrolledEvent e);
    
    public class _IUdPdfEvents_OnHScrolledEvent
    {
        public int position;
        
        public _IUdPdfEvents_OnHScrolledEvent(int position)
        {
            this.position = position;
        }
    }
    
    public delegate void _IUdPdfEvents_OnVScrolledEventHandler(object sender, _IUdPdfEvents_OnVScrolledEvent e);
    
    public class _IUdPdfEvents_OnVScrolledEvent
    {
        public int position;
        
        public _IUdPdfEvents_OnVScrolledEvent(int position)
        {
            this.position = position;
        }
    }
    
    /// <summary>
    /// The sink joined to the control's _IUdPdfEvents: each call builds the event's object and
    /// raises the matching event of the AxUdPdf it was made for.
    /// </summary>
    public class AxUdPdfEventMulticaster : UdPdfLib._IUdPdfEvents
    {
        /// <summary>
        /// This is set once by the constructor and used by every method, so a sink built with null
        /// throws NullReferenceException on its first event.
        /// </summary>
        private AxUdPdf parent;
        
        public AxUdPdfEventMulticaster(AxUdPdf parent)
        {
            this.parent = parent;
        }
        
        public virtual void OnReady()
        {
            // The parent, not the sink or the control, is passed as sender, so a handler can
            // compare sender with the wrapper it subscribed to.
            this.parent.RaiseOnOnReady(this.parent, EventArgs.Empty);
        }
        
        public virtual void OnError(short errorCode)
        {
            this.parent.RaiseOnOnError(this.parent, new _IUdPdfEvents_OnErrorEvent(errorCode));
        }
        
        public virtual void OnDownload(int percent)
        {
            this.parent.RaiseOnOnDownload(this.parent, new _IUdPdfEvents_OnDownloadEvent(percent));
        }
        
        public virtual void OnPageChanged(int pageNo)
        {
            this.parent.RaiseOnOnPageChanged(this.parent, new _IUdPdfEvents_OnPageChangedEvent(pageNo));
        }
        
        public virtual void OnZoom(float zoom)
        {
            this.parent.RaiseOnOnZoom(this.parent, new _IUdPdfEvents_OnZoomEvent(zoom));
        }
        
        public virtual void OnPrint()
        {
            // No data comes with this event, so the shared EventArgs.Empty is passed instead of a
            // new object.
            this.parent.RaiseOnOnPrint(this.parent, EventArgs.Empty);
        }
        
        public virtual void OnHScrolled(int position)
        {
            this.parent.RaiseOnOnHScrolled(this.parent, new _IUdPdfEvents_OnHScrolledEvent(position));
        }
        
        public virtual void OnVScrolled(int position)
        {
            this.parent.RaiseOnOnVScrolled(this.parent, new _IUdPdfEvents_OnVScrolledEvent(position));
        }
        
        public virtual void OnClosed()
        {
            this.parent.RaiseOnOnClosed(this.parent, EventArgs.Empty);
        }
    }
}
