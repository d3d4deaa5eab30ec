// Stand-in browser engine for Mono's WebBrowser control (System.Windows.Forms.WebBrowser):
// it fetches pages over HTTP and renders nothing. Mono loads it as the assembly "mono-webkit"
// (beside the exe) when MONO_BROWSER_ENGINE=webkit, and creates Mono.WebKit.WebBrowser.
// Only what Mono's WebBrowser calls for Url/Navigate/DocumentText/DocumentCompleted/Dispose
// works; every other member throws NotImplementedException.
using System;
using System.Threading;
using Mono.WebBrowser;
using Mono.WebBrowser.DOM;

namespace Mono.WebKit
{
    public class WebBrowser : IWebBrowser
    {
        SynchronizationContext context;
        readonly Navigation navigation;
        internal Document document;     // null until the first page has loaded
        internal volatile bool shutDown;

        public WebBrowser()
        {
            navigation = new Navigation(this);
        }

        // Called by WebBrowserBase's constructor; it wires its events only when this returns true.
        public bool Load(IntPtr handle, int width, int height)
        {
            context = SynchronizationContext.Current;
            return true;
        }

        // Also runs on the finalizer thread at exit (Control.Dispose(false)): must not throw.
        public void Shutdown() { shutDown = true; }
        public void Resize(int width, int height) { }
        public void Activate() { }
        public void Deactivate() { }
        public void FocusOut() { }

        public INavigation Navigation { get { return navigation; } }
        public IDocument Document { get { return document; } }

        // Runs action on the UI thread (the context captured in Load or at Go).
        internal void Post(Action action)
        {
            SynchronizationContext ctx = context;
            if (ctx == null) action();
            else ctx.Post(delegate { action(); }, null);
        }

        internal void CaptureContext()
        {
            if (SynchronizationContext.Current != null) context = SynchronizationContext.Current;
        }

        // Raised on the UI thread, in this order, once the fetch of url is over (also when it failed).
        internal void Complete(Document doc)
        {
            string url = doc.Url;
            if (LoadStarted != null) LoadStarted(this, new LoadStartedEventArgs(url, null));
            document = doc;
            if (LoadCommited != null) LoadCommited(this, new LoadCommitedEventArgs(url));
            if (ProgressChanged != null) ProgressChanged(this, new ProgressChangedEventArgs(doc.Length, doc.Length));
            if (LoadFinished != null) LoadFinished(this, new LoadFinishedEventArgs(url));
        }

        // Events Mono's WebBrowserBase subscribes to in its constructor.
#pragma warning disable 67
        public event NodeEventHandler MouseClick;
        public event EventHandler Focus;
        public event CreateNewWindowEventHandler CreateNewWindow;
        public event AlertEventHandler Alert;
        public event StatusChangedEventHandler StatusChanged;
        public event SecurityChangedEventHandler SecurityChanged;
        public event ContextMenuEventHandler ContextMenuShown;
#pragma warning restore 67
        public event LoadStartedEventHandler LoadStarted;
        public event LoadCommitedEventHandler LoadCommited;
        public event ProgressChangedEventHandler ProgressChanged;
        public event LoadFinishedEventHandler LoadFinished;

        // Not implemented.
        public bool Initialized { get { throw Stub.NotImplemented(); } }
        public IWindow Window { get { throw Stub.NotImplemented(); } }
        public bool Offline { get { throw Stub.NotImplemented(); } set { throw Stub.NotImplemented(); } }
        public void FocusIn(FocusOption focus) { throw Stub.NotImplemented(); }
        public void Render(byte[] data) { throw Stub.NotImplemented(); }
        public void Render(string html) { throw Stub.NotImplemented(); }
        public void Render(string html, string uri, string contentType) { throw Stub.NotImplemented(); }
        public void ExecuteScript(string script) { throw Stub.NotImplemented(); }
        public event NodeEventHandler KeyDown { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler KeyPress { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler KeyUp { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler MouseDoubleClick { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler MouseDown { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler MouseEnter { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler MouseLeave { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler MouseMove { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler MouseUp { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NavigationRequestedEventHandler NavigationRequested { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
    }

    static class Stub
    {
        internal static NotImplementedException NotImplemented()
        {
            return new NotImplementedException("not implemented by the mono-webkit stand-in engine");
        }
    }
}
