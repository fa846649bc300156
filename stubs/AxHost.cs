// Stand-in for System.Windows.Forms.AxHost, compiled into the AxCDWriterXPLib project, where it
// wins over Mono's AxHost (which throws on handle creation and has no COM behind it). It is a plain
// Control: when its handle is created it makes the control object for its CLSID, as CreateObject
// does here (a class of the program whose Guid attribute fits and that is not a COM import), then
// calls AttachInterfaces and CreateSink as AxHost does.
using System.ComponentModel;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace System.Windows.Forms
{
    public abstract class AxHost : Control, ISupportInitialize
    {
        private readonly Guid clsid;
        private object instance;
        private AboutBoxDelegate aboutBoxDelegate;

        protected AxHost(string clsid)
        {
            this.clsid = new Guid(clsid);
        }

        public State OcxState { get; set; }

        public void BeginInit() { }

        public void EndInit() { }

        public object GetOcx()
        {
            return instance;
        }

        protected virtual void AttachInterfaces() { }

        protected virtual void CreateSink() { }

        protected virtual void DetachSink() { }

        protected void SetAboutBoxDelegate(AboutBoxDelegate d)
        {
            aboutBoxDelegate += d;
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            if (instance != null)
                return;
            instance = Activator.CreateInstance(FindClass(clsid));
            AttachInterfaces();
            CreateSink();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && instance != null)
            {
                DetachSink();
                instance = null;
            }
            base.Dispose(disposing);
        }

        private static Type FindClass(Guid clsid)
        {
            foreach (Assembly assembly in AppDomain.CurrentDomain.GetAssemblies())
            {
                Type[] types;
                try { types = assembly.GetTypes(); }
                catch (ReflectionTypeLoadException ex) { types = ex.Types; }
                catch (NotSupportedException) { continue; }
                foreach (Type type in types)
                {
                    if (type != null && type.IsClass && !type.IsAbstract && !type.IsImport
                        && Attribute.IsDefined(type, typeof(GuidAttribute)) && type.GUID == clsid)
                        return type;
                }
            }
            throw new COMException("Class not registered: {" + clsid + "}", unchecked((int)0x80040154));
        }

        [AttributeUsage(AttributeTargets.Class, Inherited = false)]
        public sealed class ClsidAttribute : Attribute
        {
            public ClsidAttribute(string clsid)
            {
            }
        }

        public enum ActiveXInvokeKind
        {
            MethodInvoke,
            PropertyGet,
            PropertySet
        }

        public class InvalidActiveXStateException : Exception
        {
            public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
                : base("The ActiveX control is not created yet: " + kind + " " + name)
            {
            }
        }

        protected delegate void AboutBoxDelegate();

        [Serializable]
        public class State
        {
        }

        /// <summary>
        /// Connects a sink to the source's connection point for the event interface; a source
        /// that is no connection point container throws here, as a control without events does.
        /// </summary>
        public class ConnectionPointCookie
        {
            private IConnectionPoint connectionPoint;
            private int cookie;

            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                Guid iid = eventInterface.GUID;
                ((IConnectionPointContainer)source).FindConnectionPoint(ref iid, out connectionPoint);
                connectionPoint.Advise(sink, out cookie);
            }

            public void Disconnect()
            {
                if (connectionPoint == null)
                    return;
                connectionPoint.Unadvise(cookie);
                connectionPoint = null;
            }
        }
    }
}
