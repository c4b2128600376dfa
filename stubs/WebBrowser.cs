// Stand-in for the browser engine that Mono's WebBrowser control loads when MONO_BROWSER_ENGINE=webkit
// (an assembly named mono-webkit with the class Mono.WebKit.WebBrowser). It renders nothing: it keeps
// the history of the pages shown, raises the load events with each page's url and prints "page: <url>".
// It is C#, because Visual Basic cannot implement IWebBrowser: its CreateNewWindow event has a
// delegate that returns Boolean (error BC31084).
using System;
using System.Collections.Generic;
using Mono.WebBrowser;
using Mono.WebBrowser.DOM;

#pragma warning disable 67
namespace Mono.WebKit
{
    public class WebBrowser : IWebBrowser, INavigation
    {
        readonly List<string> history = new List<string>();
        int current = -1;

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

        public bool Load(IntPtr handle, int width, int height) { return true; }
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

        public bool CanGoBack { get { return current > 0; } }
        public bool CanGoForward { get { return current < history.Count - 1; } }
        public int HistoryCount { get { return history.Count; } }

        public bool Back()
        {
            if (!CanGoBack) return false;
            Show(--current);
            return true;
        }

        public bool Forward()
        {
            if (!CanGoForward) return false;
            Show(++current);
            return true;
        }

        public void Go(string url)
        {
            history.RemoveRange(current + 1, history.Count - current - 1);
            history.Add(url);
            Show(++current);
        }

        public void Go(string url, LoadFlags flags) { Go(url); }
        /// <summary>
        /// Go by history index, Home, Reload and Stop do nothing in this stub and leave the history
        /// unchanged, while a real engine navigates or reloads.
        /// </summary>
        public void Go(int index) { }
        public void Go(int index, bool relative) { }
        public void Home() { }
        public void Reload() { }
        public void Reload(ReloadOption option) { }
        public void Stop() { }

        /// <summary>
        /// The load events fire at once, inside the Go, Back or Forward call, with a null second
        /// argument to LoadStartedEventArgs, whereas a real engine raises them later as the page
        /// loads.
        /// </summary>
        void Show(int index)
        {
            string url = history[index];
            Console.WriteLine("page: " + url);
            if (LoadStarted != null) LoadStarted(this, new LoadStartedEventArgs(url, null));
            if (LoadCommited != null) LoadCommited(this, new LoadCommitedEventArgs(url));
            if (LoadFinished != null) LoadFinished(this, new LoadFinishedEventArgs(url));
        }
    }
}
