// Stand-in for the ActiveX container that System.Windows.Forms.AxHost is on Windows: Mono's
// AxHost hosts no ActiveX control on Linux. It does for the wrapper in 001_AxUdPdfLib what the
// container does, with the members that wrapper and the designer use: it creates the control
// class whose Guid attribute is the CLSID, shows it, and joins its events to the wrapper's sink.
namespace AxUdPdfLib
{
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;

    [AttributeUsage(AttributeTargets.Class, Inherited = false)]
    public sealed class ClsidAttribute : Attribute
    {
        public ClsidAttribute(string clsid)
        {
        }
    }

    /// <summary>
    /// What a hosted control gives a ConnectionPointCookie: the sinks its events are raised to.
    /// </summary>
    internal interface IEventSource
    {
        List<UdPdfLib._IUdPdfEvents> Sinks { get; }
    }

    public class AxHost : Control, ISupportInitialize
    {
        private readonly Guid clsid;

        private object instance;

        public AxHost(string clsid)
        {
            this.clsid = new Guid(clsid);
        }

        public enum ActiveXInvokeKind
        {
            MethodInvoke,
            PropertyGet,
            PropertySet
        }

        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public System.Windows.Forms.AxHost.State OcxState { get; set; }

        public object GetOcx()
        {
            return this.instance;
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        protected virtual void AttachInterfaces()
        {
        }

        protected virtual void CreateSink()
        {
        }

        protected virtual void DetachSink()
        {
        }

        protected static Color GetColorFromOleColor(uint color)
        {
            return ColorTranslator.FromOle((int)color);
        }

        protected static uint GetOleColorFromColor(Color color)
        {
            return (uint)ColorTranslator.ToOle(color);
        }

        /// <summary>
        /// Creates the control once, as the container does for a registered CLSID; an unknown
        /// CLSID leaves GetOcx null. The sink is joined again each time the handle is created.
        /// </summary>
        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            if (this.instance == null)
            {
                foreach (Type type in typeof(AxHost).Assembly.GetTypes())
                {
                    if (type.IsDefined(typeof(System.Runtime.InteropServices.GuidAttribute), false) && type.GUID == this.clsid)
                    {
                        this.instance = Activator.CreateInstance(type);
                        Control control = this.instance as Control;
                        if (control != null)
                        {
                            control.Dock = DockStyle.Fill;
                            this.Controls.Add(control);
                        }
                        this.AttachInterfaces();
                    }
                }
            }
            if (this.instance != null)
            {
                this.CreateSink();
            }
        }

        protected override void OnHandleDestroyed(EventArgs e)
        {
            if (this.instance != null)
            {
                this.DetachSink();
            }
            base.OnHandleDestroyed(e);
        }

        public class InvalidActiveXStateException : Exception
        {
            public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
                : base("The ActiveX control is not ready for " + kind + " of " + name + ".")
            {
            }
        }

        public class ConnectionPointCookie
        {
            private readonly List<UdPdfLib._IUdPdfEvents> sinks;

            private readonly UdPdfLib._IUdPdfEvents sink;

            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                this.sinks = ((IEventSource)source).Sinks;
                this.sink = (UdPdfLib._IUdPdfEvents)sink;
                this.sinks.Add(this.sink);
            }

            public void Disconnect()
            {
                this.sinks.Remove(this.sink);
            }
        }
    }
}
