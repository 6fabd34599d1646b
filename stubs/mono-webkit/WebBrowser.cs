// Stand-in for the browser engine, which Debian's Mono lacks. Mono's WebBrowser control loads the
// class Mono.WebKit.WebBrowser from the assembly "mono-webkit" when MONO_BROWSER_ENGINE=webkit.
// This one renders nothing and has no DOM: it loads each address with the framework's own
// WebRequest (http, https, ftp, file) and raises the events that the control turns into
// Navigating, ProgressChanged, StatusTextChanged, Navigated and NewWindow, with a history per browser.
// It is written in C# because IWebBrowser.CreateNewWindow's delegate returns a Boolean, and
// Visual Basic cannot declare such an event (BC31084).
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Text;
using System.Threading;
using Mono.WebBrowser;
using Mono.WebBrowser.DOM;

namespace Mono.WebKit
{
#pragma warning disable 67 // events that this engine never raises
    public class WebBrowser : IWebBrowser, INavigation
    {
        IntPtr handle;
        readonly List<string> history = new List<string>();
        int current = -1;
        int loadId;

        public bool Load(IntPtr handle, int width, int height) { this.handle = handle; return true; }
        public void Shutdown() { }
        public void FocusIn(FocusOption focus) { }
        public void FocusOut() { }
        public void Activate() { }
        public void Deactivate() { }
        public void Resize(int width, int height) { }
        public void Render(byte[] data) { }
        public void Render(string html) { }
        public void Render(string html, string uri, string contentType) { }
        public void ExecuteScript(string script) { }
        public bool Initialized { get { return true; } }
        public IWindow Window { get { return null; } }
        public IDocument Document { get { return null; } }
        public bool Offline { get; set; }
        public INavigation Navigation { get { return this; } }

        public event NodeEventHandler KeyDown, KeyPress, KeyUp, MouseClick, MouseDoubleClick, MouseDown,
            MouseEnter, MouseLeave, MouseMove, MouseUp;
        public event EventHandler Focus;
        public event CreateNewWindowEventHandler CreateNewWindow;
        public event AlertEventHandler Alert;
        public event LoadStartedEventHandler LoadStarted;
        public event LoadCommitedEventHandler LoadCommited;
        public event ProgressChangedEventHandler ProgressChanged;
        public event LoadFinishedEventHandler LoadFinished;
        public event StatusChangedEventHandler StatusChanged;
        public event SecurityChangedEventHandler SecurityChanged;
        public event ContextMenuEventHandler ContextMenuShown;
        public event NavigationRequestedEventHandler NavigationRequested;

        public bool CanGoBack { get { return current > 0; } }
        public bool CanGoForward { get { return current < history.Count - 1; } }
        public int HistoryCount { get { return history.Count; } }

        public bool Back()
        {
            if (!CanGoBack) return false;
            Open(history[--current]);
            return true;
        }

        public bool Forward()
        {
            if (!CanGoForward) return false;
            Open(history[++current]);
            return true;
        }

        public void Reload() { Reload(ReloadOption.None); }
        public void Reload(ReloadOption option) { if (current >= 0) Open(history[current]); }
        public void Home() { }
        public void Stop() { }
        public void Go(int index) { }
        public void Go(int index, bool relative) { }
        public void Go(string url) { Go(url, LoadFlags.None); }

        public void Go(string url, LoadFlags flags)
        {
            if (!Open(url)) return;
            history.RemoveRange(current + 1, history.Count - current - 1);
            history.Add(url);
            current++;
        }

        // Asks the control first, then reads the address on a worker thread; the events go back to
        // the control's own thread. A newer load makes the events of an older one stale.
        bool Open(string url)
        {
            var start = new LoadStartedEventArgs(url, "");
            if (LoadStarted != null) LoadStarted(this, start);
            if (start.Cancel) return false;
            int id = ++loadId;
            ThreadPool.QueueUserWorkItem(_ => Read(url, id));
            return true;
        }

        void Read(string url, int id)
        {
            var page = new MemoryStream();
            string status;
            bool committed = false;
            try
            {
                if (!url.StartsWith("about:", StringComparison.OrdinalIgnoreCase))
                {
                    using (var response = WebRequest.Create(url).GetResponse())
                    using (var stream = response.GetResponseStream())
                    {
                        // The page is committed when its response arrives, so Url is set while the body loads.
                        committed = true;
                        Post(id, () => LoadCommited?.Invoke(this, new LoadCommitedEventArgs(url)));
                        long total = response.ContentLength;
                        var buffer = new byte[8192];
                        int n;
                        while ((n = stream.Read(buffer, 0, buffer.Length)) > 0)
                        {
                            page.Write(buffer, 0, n);
                            int read = (int)page.Length;
                            if (total > 0 && read < total)
                                Post(id, () => ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(read, (int)total)));
                        }
                    }
                }
                status = "ページが表示されました: " + url;
            }
            catch (System.Exception ex)
            {
                status = "ページを表示できません: " + url + " (" + ex.Message + ")";
            }
            int size = (int)page.Length;
            bool opensWindow = Encoding.UTF8.GetString(page.ToArray()).Contains("window.open");
            Post(id, () =>
            {
                ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(size, size));
                StatusChanged?.Invoke(this, new StatusChangedEventArgs(status, 0));
                if (!committed) LoadCommited?.Invoke(this, new LoadCommitedEventArgs(url));
                if (opensWindow && CreateNewWindow != null) CreateNewWindow(this, new CreateNewWindowEventArgs(false));
            });
        }

        void Post(int id, Action raise)
        {
            var control = System.Windows.Forms.Control.FromHandle(handle);
            if (control == null || control.IsDisposed) return;
            try { control.BeginInvoke((Action)(() => { if (id == loadId) raise(); })); }
            catch (InvalidOperationException) { }
        }
    }
}
