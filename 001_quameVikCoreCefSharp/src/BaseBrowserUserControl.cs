using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using CefSharp;
using CefSharp.Handler;
using CefSharp.WinForms.Internals;

namespace quameVik.CoreCefSharp
{
    /// <summary>
    /// Base of the browser controls. The derived control creates m_browser; this class joins the
    /// library's handlers to it and turns the engine's load events into the control's events.
    /// </summary>
    public class BaseBrowserUserControl : UserControl
    {
        /// <summary>
        /// False while the engine is not initialized; the derived controls then create no browser.
        /// </summary>
        protected bool m_IsInitialedBrowser;
        protected ChromeWebBrowser m_browser;
        protected IRequestContext m_requestContext;
        protected PictureBox m_picLoading;
        private readonly bool m_cancel_popup = false;
        private readonly bool m_used_window = true;

        public event EventHandler<WebNavigatingEventArgs> Navigating;
        public event EventHandler<WebNavigatedEventArgs> Navigated;
        public event EventHandler<LoadErrorEventArgs> OnLoadError;
        public event EventHandler<string> OnFrameLoadEnd;
        public event EventHandler<LoadingStateChangedEventArgs> LoadingStateChanged;
        public event EventHandler<string> SendMessageEvent;

        /// <summary>
        /// A non-empty cache name (a URL or a plain name) gets its own folder, named by its md5, under the
        /// engine's cache folder; an empty one keeps the browser's data in memory. With bIsShowGif the
        /// loading picture shows while a page loads.
        /// </summary>
        public BaseBrowserUserControl(int width, int height, string cache_path, bool bIsShowGif)
        {
            m_IsInitialedBrowser = Cef.IsInitialized;
            if (!m_IsInitialedBrowser)
            {
                LogContext.Log("Cef is not initialized", "ctor", "BaseBrowserUserControl");
                return;
            }
            var path = cache_path.IsEmpty() || CefSharpSetting.Cache_Path.IsEmpty() ? "" : Path.Combine(CefSharpSetting.Cache_Path, cache_path.md5());
            m_requestContext = RequestContext.Configure().WithCachePath(path).Create();
            if (bIsShowGif)
                m_picLoading = new PictureBox { Image = Properties.Resources.loading_24, SizeMode = PictureBoxSizeMode.AutoSize, Visible = false };
        }

        /// <summary>
        /// cancel_popup and used_window set the pop-up rule of CustomLifeSpanHandler.
        /// </summary>
        public BaseBrowserUserControl(bool cancel_popup, bool used_window, int width, int height) : this(width, height, "", false)
        {
            m_cancel_popup = cancel_popup;
            m_used_window = used_window;
        }

        public ChromeWebBrowser Browser { get; protected set; }

        public bool NeededPressKeyMessage { get; set; }

        /// <summary>
        /// The context menu mirrors the control's ContextMenuStrip; the page reaches OnSendMessage through
        /// the bound objects cbJsObj (BindCefJsObject) and jsObj (BindJSObject).
        /// </summary>
        protected void InitialCustomHandler()
        {
            m_browser.MenuHandler = new MenuHandler(ContextMenuStrip != null, ContextMenuStrip);
            m_browser.LifeSpanHandler = new CustomLifeSpanHandler(m_cancel_popup, m_used_window);
            m_browser.JsDialogHandler = new JsDialogHandler();
            m_browser.JavascriptObjectRepository.NameConverter = new CustomJavascriptNameConverter();
            m_browser.JavascriptObjectRepository.Register("cbJsObj", new BindCefJsObject(this), true);
            var jsObj = new BindJSObject();
            jsObj.SendMessageEvent += OnSendMessage;
            m_browser.JavascriptObjectRepository.Register("jsObj", jsObj, false);
        }

        /// <summary>
        /// Navigating comes from the engine's OnBeforeBrowse, so cancelling it stops the load; Navigated
        /// and OnFrameLoadEnd follow the main frame's load end.
        /// </summary>
        protected void InitialBrowserEvents()
        {
            m_browser.RequestHandler = new NavigatingRequestHandler(this);
            m_browser.FrameLoadEnd += (s, e) =>
            {
                if (!e.Frame.IsMain)
                    return;
                Navigated?.Invoke(this, new WebNavigatedEventArgs(e.Url, m_browser.CanGoBack, m_browser.CanGoForward, e.HttpStatusCode));
                OnFrameLoadEnd?.Invoke(this, e.Url);
            };
            m_browser.LoadError += (s, e) => OnLoadError?.Invoke(this, new LoadErrorEventArgs(e.ErrorCode, e.ErrorText, e.FailedUrl));
            m_browser.LoadingStateChanged += (s, e) =>
            {
                if (m_picLoading != null)
                {
                    this.InvokeOnUiThreadIfRequired(() =>
                    {
                        m_picLoading.Location = new Point((Width - m_picLoading.Width) / 2, (Height - m_picLoading.Height) / 2);
                        m_picLoading.Visible = e.IsLoading;
                        m_picLoading.BringToFront();
                    });
                }
                LoadingStateChanged?.Invoke(this, new LoadingStateChangedEventArgs(e.CanGoBack, e.CanGoForward, e.IsLoading));
            };
        }

        protected override void OnContextMenuStripChanged(EventArgs e)
        {
            base.OnContextMenuStripChanged(e);
            if (m_browser != null)
                m_browser.MenuHandler = new MenuHandler(ContextMenuStrip != null, ContextMenuStrip);
        }

        public virtual void OnSendMessage(string message)
        {
            SendMessageEvent?.Invoke(this, message);
        }

        protected void InvokeOnUiThreadIfRequired(Action action)
        {
            ControlExtensions.InvokeOnUiThreadIfRequired(this, action);
        }

        public void Back()
        {
            if (m_browser != null && m_browser.CanGoBack)
                m_browser.Back();
        }

        public void Forward()
        {
            if (m_browser != null && m_browser.CanGoForward)
                m_browser.Forward();
        }

        /// <summary>
        /// A full URL (with "://") loads as given; a bare address or a path is formatted first.
        /// </summary>
        public void LoadUrl(string url)
        {
            m_browser?.Load(url.IsNotEmpty() && url.Contains("://") ? url : url.FormatUrl());
        }

        /// <summary>
        /// Runs name(args) in the page; strings are quoted, numbers and bools written as literals.
        /// </summary>
        public void InvokeJs(string name, object[] args)
        {
            try
            {
                m_browser?.ExecuteScriptAsync(name, args);
            }
            catch (Exception ex)
            {
                LogContext.Log(ex, "InvokeJs", "BaseBrowserUserControl");
            }
        }

        private class NavigatingRequestHandler : RequestHandler
        {
            private readonly BaseBrowserUserControl m_ctrl;

            public NavigatingRequestHandler(BaseBrowserUserControl ctrl)
            {
                m_ctrl = ctrl;
            }

            protected override bool OnBeforeBrowse(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame, IRequest request, bool userGesture, bool isRedirect)
            {
                var e = new WebNavigatingEventArgs(request.Url, browser.CanGoBack, browser.CanGoForward) { FrameName = frame.Name };
                m_ctrl.Navigating?.Invoke(m_ctrl, e);
                return e.Cancel;
            }
        }
    }
}
