// Stand-in for ActiveX hosting (System.Windows.Forms.AxHost). Mono's Windows Forms hosts no ActiveX
// control off Windows: its AxHost never creates the control and throws from CreateHandle, and there is
// no COM. This container does the container's part for the generated wrapper: when its handle is created
// it creates the control whose class carries the wrapper's CLSID as its Guid (the stand-in control in
// MultiVideoPlayer.cs, in this assembly), shows it, and lets the wrapper attach to it and connect its
// event sink through the control's connection point. It is built only where $(OS) is not Windows_NT; on
// Windows the wrapper binds to the framework's AxHost and the registered control.
namespace AxMultiVideoPlayerLib
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Linq;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    public class AxHost : Control, ISupportInitialize
    {
        private readonly Guid clsid;
        private Control ocx;

        public AxHost(string clsid)
        {
            this.clsid = new Guid(clsid);
        }

        protected delegate void AboutBoxDelegate();

        public enum ActiveXInvokeKind
        {
            MethodInvoke,
            PropertyGet,
            PropertySet,
        }

        /// <summary>
        /// The saved state of the control; the designer's resources hold none here.
        /// </summary>
        public System.Windows.Forms.AxHost.State OcxState { get; set; }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        public object GetOcx()
        {
            return ocx;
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

        protected bool PropsValid()
        {
            return ocx != null;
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
        /// The delegate serves a designer's About verb; there is no designer here to offer it.
        /// </summary>
        protected void SetAboutBoxDelegate(AboutBoxDelegate d)
        {
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            if (ocx == null)
            {
                Type type = typeof(AxHost).Assembly.GetTypes().First(t => !t.IsImport && t.GUID == clsid);
                ocx = (Control)Activator.CreateInstance(type);
                ocx.Dock = DockStyle.Fill;
                Controls.Add(ocx);
            }
            AttachInterfaces();
            CreateSink();
        }

        protected override void OnHandleDestroyed(EventArgs e)
        {
            DetachSink();
            base.OnHandleDestroyed(e);
        }

        /// <summary>
        /// Derives from the framework's exception, so that callers catching that type still catch it.
        /// </summary>
        public class InvalidActiveXStateException : System.Windows.Forms.AxHost.InvalidActiveXStateException
        {
            public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
                : base(name, (System.Windows.Forms.AxHost.ActiveXInvokeKind)kind)
            {
            }
        }

        [AttributeUsage(AttributeTargets.Class)]
        public sealed class ClsidAttribute : Attribute
        {
            public ClsidAttribute(string clsid)
            {
            }
        }

        /// <summary>
        /// Advises the sink on the source's connection point for the events interface, as COM's
        /// connection-point protocol does; Disconnect unadvises it.
        /// </summary>
        public class ConnectionPointCookie
        {
            private readonly UCOMIConnectionPoint connectionPoint;
            private readonly int cookie;

            public ConnectionPointCookie(object source, object sink, Type events)
            {
                Guid iid = events.GUID;
                ((UCOMIConnectionPointContainer)source).FindConnectionPoint(ref iid, out connectionPoint);
                connectionPoint.Advise(sink, out cookie);
            }

            public void Disconnect()
            {
                connectionPoint.Unadvise(cookie);
            }
        }
    }
}
