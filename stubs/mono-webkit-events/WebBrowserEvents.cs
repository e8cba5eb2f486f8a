// Part of the browser engine stand-in (see ../mono-webkit/WebBrowser.vb): the events of Mono's
// IWebBrowser. They are declared in C# because CreateNewWindow's delegate returns a value, which an
// event of VB cannot have; everything else is the VB class that inherits this one.
using System;
using Mono.WebBrowser;
using Mono.WebBrowser.DOM;

namespace Mono.WebKit
{
    public abstract class WebBrowserEvents : IWebBrowser
    {
        public event NodeEventHandler KeyDown, KeyPress, KeyUp, MouseClick, MouseDoubleClick, MouseDown, MouseEnter, MouseLeave, MouseMove, MouseUp;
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

        /// <summary>
        /// Only these three load events can be raised by subclasses; a C# event can be invoked only
        /// from the class that declares it, so handlers attached to the other events declared here
        /// never run.
        /// </summary>
        protected void OnLoadStarted(LoadStartedEventArgs e) { LoadStarted?.Invoke(this, e); }
        protected void OnLoadCommited(LoadCommitedEventArgs e) { LoadCommited?.Invoke(this, e); }
        protected void OnLoadFinished(LoadFinishedEventArgs e) { LoadFinished?.Invoke(this, e); }

        public abstract bool Load(IntPtr handle, int width, int height);
        public abstract void Shutdown();
        public abstract void FocusIn(FocusOption focus);
        public abstract void FocusOut();
        public abstract void Activate();
        public abstract void Deactivate();
        public abstract void Resize(int width, int height);
        public abstract void Render(byte[] data);
        public abstract void Render(string html);
        public abstract void Render(string html, string uri, string contentType);
        public abstract void ExecuteScript(string script);
        public abstract bool Initialized { get; }
        public abstract IWindow Window { get; }
        public abstract IDocument Document { get; }
        public abstract bool Offline { get; set; }
        public abstract INavigation Navigation { get; }
    }
}
