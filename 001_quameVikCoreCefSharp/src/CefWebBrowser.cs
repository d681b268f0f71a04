/*
 * Hosts a ChromeWebBrowser in a BaseBrowserUserControl. InitialWebBrowser builds it much as the
 * tab control does: a new request context from the shared one, custom handlers, events, and a
 * docked browser plus an optional loading image. The constructors differ only in the cache path or
 * the popup and window options handed to the base. With IsResized set, OnSizeChanged tries to keep
 * the control and its parent from collapsing to zero by restoring the last non-zero size.
 */
using System;
using System.Windows.Forms;


namespace quameVik.CoreCefSharp
{
    /// <summary>
    /// JS互相调用：
    /// 1、C#调用JS：Browser.ExecuteScriptAsync("alert('Hello CefSharp');");
    /// 2、JS调用C#：
    ///             2.1、在加载成功后，添加JS绑定函数到JS windows对象，并命名为cbJsObj。
    ///                  Browser.JavascriptObjectRepository.Register("cbJsObj", new BindCefJsObject(), options: BindingOptions.DefaultBinder);
    ///             2.2、OnIsBrowserInitializedChanged事件中添加js方法对象pageObj
    ///                  Browser.ExecuteScriptAsync("var pageObj = CefSharp.BindObjectAsync('cbJsObj');");
    ///             2.3、JS方法对象 pageObj 连接外面的方法 cbJsObj，调用方式 pageObj.cbFunction
    ///                  cbJsObj ：外部绑定的CefSharp对象
    ///                  cbFunction ： 绑定对象中的成员
    ///                  在JS调用这些方法的时候，必须用异步才行
    ///                  function jsFunction(){
    ///                  result = pageObj.jsMessage("hello C#");
    ///                  }
    /// </summary>
    public class CefWebBrowser : BaseBrowserUserControl
    {
        /// <summary>
        /// Overload resolution picks the (string, int, int, bool) constructor, which passes cache
        /// path "CefWebBrowser" because the URL is empty.
        /// </summary>
        public CefWebBrowser(int width, int height) : this("", width, height, false)
        {
        }

        public CefWebBrowser(string urlStr, int width, int height, string cache_path = "", bool bIsShowGif = false) : base(width, height, cache_path, bIsShowGif)
        {
            InitialWebBrowser(urlStr, width, height);
        }


        /// <summary>
        /// The cache path becomes the URL itself, or "CefWebBrowser" when the URL is empty.
        /// </summary>
        public CefWebBrowser(string urlStr = "", int width = 0, int height = 0, bool bIsShowGif = false) : this(urlStr, width, height, urlStr.IsEmpty() ? "CefWebBrowser" : urlStr, bIsShowGif)
        {
        }

        /// <summary>
        /// Uses the base constructor that takes popup and window options; no cache path is passed.
        /// </summary>
        public CefWebBrowser(string url, bool cancel_popup, bool used_window, int width = 0, int height = 0) : base(cancel_popup, used_window, width, height)
        {
            InitialWebBrowser(url, width, height);
        }

        /// <summary>
        /// Does nothing unless the base set m_IsInitialedBrowser. Errors are logged rather than
        /// thrown, and the elapsed time is logged only on that path.
        /// </summary>
        private void InitialWebBrowser(string addr_url, int width = 0, int height = 0)
        {
            DateTime dtNow = DateTime.Now;
            if (m_IsInitialedBrowser)
            {
                try
                {
                    SuspendLayout();
                    Name = "CefWebBrowser";

                    int dstWidth = this.Width, dstHeight = this.Height;
                    // The requested size replaces the current one only when both dimensions are
                    // larger. For example, on an 800x600 control, 1024x768 is used, while 1024x500
                    // keeps 800x600.
                    if (width > this.Width && height > this.Height)
                    {
                        dstWidth = width;
                        dstHeight = height;
                    }

                    if (addr_url.IsEmpty())
                        m_browser = new ChromeWebBrowser(dstWidth, dstHeight, new CefSharp.RequestContext(m_requestContext));
                    else
                    {
                        m_browser = new ChromeWebBrowser(addr_url.FormatUrl(), dstWidth, dstHeight, new CefSharp.RequestContext(m_requestContext));
                    }
                    Browser = m_browser;
                    InitialCustomHandler();

                    InitialBrowserEvents();

                    CreateControl();
                    this.InvokeOnUiThreadIfRequired(() =>
                    {
                        Controls.Add(m_browser);
                        if (m_picLoading != null)
                            Controls.Add(m_picLoading);

                        m_browser.Dock = DockStyle.Fill; 
                    });
                    ResumeLayout(false);
                }
                catch (Exception ex)
                {
                    // ResumeLayout is repeated here so a failure does not leave layout suspended.
                    ResumeLayout(false);
                    LogContext.Log(ex,"ctor", "CefWebBrowser");
                }
                LogContext.LogTimeDifference(dtNow, "CefWebBrowser>>>InitialWebBrowser");
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (m_browser == null)
            {
                LogContext.Log("ChromeWebBrowser is null?!", "CefWebBrowser's Dispose");
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Off by default; only when it is set does OnSizeChanged apply its zero-size guard.
        /// </summary>
        public bool IsResized { get; set; }
        /// <summary>
        /// Raises OnSizeChanged before repainting, so the size guard also runs on each Refresh.
        /// </summary>
        public override void Refresh()
        {
            OnSizeChanged(new EventArgs());
            base.Refresh();
        }
        /// <summary>
        /// Last size recorded while the guard was active. A 0 means nothing has been recorded yet,
        /// and a zero size is then left alone.
        /// </summary>
        int LastHeight = 0;
        int LastWidth = 0;
        /// <summary>
        /// Without IsResized only the base handler runs. With it, a zero width or height on the parent or on this
        /// control is replaced by the last non-zero size; example: a resize to 0x300 after 800x600
        /// sets it back to 800x600. The base handler then runs only while visible.
        /// </summary>
        protected override void OnSizeChanged(EventArgs e)
        {
            try
            {
                if (!IsResized)
                {
                    base.OnSizeChanged(e);
                    return;
                }

                // After the parent is restored, the method goes on to check this control's own
                // size.
                if (this.Parent != null)
                {
                    if (this.Parent.Width == 0 || this.Parent.Height == 0)
                    {//避免变成0
                        if (LastHeight == 0 || LastWidth == 0)
                            return;
                        this.InvokeOnUiThreadIfRequired(() =>
                        {
                            this.Parent.Width = LastWidth;
                            this.Parent.Height = LastHeight;
                        });
                    }
                }
                if (this.Width == 0 || this.Height == 0)
                {//避免变成 0
                    if (LastHeight == 0 || LastWidth == 0)
                        return;
                    this.InvokeOnUiThreadIfRequired(() =>
                    {
                        this.Height = LastHeight;
                        this.Width = LastWidth;
                    });
                }
                LastWidth = Width;
                LastHeight = Height;
                // While the control is hidden, the sizes are still recorded but the base handler
                // is not called.
                if (this.Visible)
                    base.OnSizeChanged(e);
            }
            catch (Exception ex)
            {
                LogContext.Log(ex, "OnSizeChanged", "CefWebBrowser");
            }
        }
        public void GoBack()
        {
            this.Back();
        }

        public void GoForward()
        {
            this.Forward();
        }
    }
}
