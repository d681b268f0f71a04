// Stand-in for CefSharp (the Chromium engine): the CefSharp packages are not served here and the
// engine is a renderer, so it is not rebuilt. The browser interfaces, handlers, events and the
// extension methods CoreCefSharp uses.
using System;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using CefSharp.JavascriptBinding;

namespace CefSharp
{
    public enum CefErrorCode { Failed = -2, Aborted = -3, FileNotFound = -6, TimedOut = -7, ConnectionRefused = -102, NameNotResolved = -105, UnknownUrlScheme = -302 }
    public enum CefMenuCommand { NotFound = -1, Back = 100, Forward = 101, Reload = 102, ViewSource = 132 }
    public enum MenuItemType { Command = 1, Separator = 4 }
    public enum CefEventFlags { None = 0 }
    public enum WindowOpenDisposition { NewForegroundTab = 3 }
    public enum CefJsDialogType { Alert, Confirm, Prompt }

    public interface IPopupFeatures { }
    public interface IWindowInfo { }
    public interface IBrowserSettings { }
    public interface IJsDialogCallback { }
    public interface IRunContextMenuCallback { }
    public interface IDragData { }

    public interface IWebBrowser
    {
        bool CanGoBack { get; }
        bool CanGoForward { get; }
        void Load(string url);
        IBrowser GetBrowser();
    }

    public interface IBrowser
    {
        bool CanGoBack { get; }
        bool CanGoForward { get; }
        bool IsLoading { get; }
        IFrame MainFrame { get; }
        void GoBack();
        void GoForward();
    }

    public interface IFrame
    {
        bool IsMain { get; }
        string Name { get; }
        string Url { get; }
        void ExecuteJavaScriptAsync(string code, string scriptUrl = "about:blank", int startLine = 1);
    }

    public interface IRequest
    {
        string Url { get; }
    }

    public interface IContextMenuParams
    {
        string LinkUrl { get; }
    }

    public interface IMenuModel
    {
        int Count { get; }
        bool Clear();
        bool Remove(CefMenuCommand commandId);
        bool AddSeparator();
        bool AddItem(CefMenuCommand commandId, string label);
        CefMenuCommand GetCommandIdAt(int index);
        string GetLabelAt(int index);
        MenuItemType GetTypeAt(int index);
    }

    public interface IContextMenuHandler
    {
        void OnBeforeContextMenu(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame, IContextMenuParams parameters, IMenuModel model);
        bool OnContextMenuCommand(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame, IContextMenuParams parameters, CefMenuCommand commandId, CefEventFlags eventFlags);
        void OnContextMenuDismissed(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame);
        bool RunContextMenu(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame, IContextMenuParams parameters, IMenuModel model, IRunContextMenuCallback callback);
    }

    /// <summary>
    /// This stub's interface lacks DoClose and OnBeforeClose, which CefSharp's ILifeSpanHandler
    /// also declares. Handlers here can only hear about pop-ups and creation, never about closing.
    /// </summary>
    public interface ILifeSpanHandler
    {
        bool OnBeforePopup(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame, string targetUrl, string targetFrameName, WindowOpenDisposition targetDisposition, bool userGesture, IPopupFeatures popupFeatures, IWindowInfo windowInfo, IBrowserSettings browserSettings, ref bool noJavascriptAccess, out IWebBrowser newBrowser);
        void OnAfterCreated(IWebBrowser chromiumWebBrowser, IBrowser browser);
    }

    public interface IJsDialogHandler
    {
        bool OnJSDialog(IWebBrowser chromiumWebBrowser, IBrowser browser, string originUrl, CefJsDialogType dialogType, string messageText, string defaultPromptText, IJsDialogCallback callback, ref bool suppressMessage);
        bool OnBeforeUnloadDialog(IWebBrowser chromiumWebBrowser, IBrowser browser, string messageText, bool isReload, IJsDialogCallback callback);
        void OnResetDialogState(IWebBrowser chromiumWebBrowser, IBrowser browser);
        void OnDialogClosed(IWebBrowser chromiumWebBrowser, IBrowser browser);
    }

    /// <summary>
    /// Only OnBeforeBrowse is declared. CefSharp's IRequestHandler has further callbacks, such as
    /// OnCertificateError and GetAuthCredentials, that this stub never raises.
    /// </summary>
    public interface IRequestHandler
    {
        bool OnBeforeBrowse(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame, IRequest request, bool userGesture, bool isRedirect);
    }

    public interface IJavascriptObjectRepository
    {
        IJavascriptNameConverter NameConverter { get; set; }
        void Register(string name, object objectToBind, bool isAsync = false);
    }

    public class LoadErrorEventArgs : EventArgs
    {
        public LoadErrorEventArgs(IBrowser browser, IFrame frame, CefErrorCode errorCode, string errorText, string failedUrl)
        {
            Browser = browser; Frame = frame; ErrorCode = errorCode; ErrorText = errorText; FailedUrl = failedUrl;
        }
        public IBrowser Browser { get; }
        public IFrame Frame { get; }
        public CefErrorCode ErrorCode { get; }
        public string ErrorText { get; }
        public string FailedUrl { get; }
    }

    public class FrameLoadEndEventArgs : EventArgs
    {
        public FrameLoadEndEventArgs(IBrowser browser, IFrame frame, int httpStatusCode)
        {
            Browser = browser; Frame = frame; Url = frame.Url; HttpStatusCode = httpStatusCode;
        }
        public IBrowser Browser { get; }
        public IFrame Frame { get; }
        public string Url { get; }
        public int HttpStatusCode { get; }
    }

    public class LoadingStateChangedEventArgs : EventArgs
    {
        public LoadingStateChangedEventArgs(IBrowser browser, bool canGoBack, bool canGoForward, bool isLoading)
        {
            Browser = browser; CanGoBack = canGoBack; CanGoForward = canGoForward; IsLoading = isLoading; CanReload = !isLoading;
        }
        public IBrowser Browser { get; }
        public bool CanGoBack { get; }
        public bool CanGoForward { get; }
        public bool CanReload { get; }
        public bool IsLoading { get; }
    }

    public static class WebBrowserExtensions
    {
        public static void Back(this IWebBrowser browser)
        {
            browser.GetBrowser().GoBack();
        }

        public static void Forward(this IWebBrowser browser)
        {
            browser.GetBrowser().GoForward();
        }

        public static void ExecuteScriptAsync(this IWebBrowser browser, string script)
        {
            browser.GetBrowser().MainFrame.ExecuteJavaScriptAsync(script);
        }

        /// <summary>Runs <c>methodName(args...)</c>: strings are quoted, numbers invariant, bools lower case.</summary>
        public static void ExecuteScriptAsync(this IWebBrowser browser, string methodName, params object[] args)
        {
            var list = (args ?? new object[0]).Select(a => a == null ? "null" : a is bool ? a.ToString().ToLowerInvariant()
                : a is string || a is char || !(a is IConvertible) ? "'" + a.ToString().Replace("\\", "\\\\").Replace("'", "\\'").Replace("\n", "\\n").Replace("\r", "\\r") + "'"
                : Convert.ToString(a, CultureInfo.InvariantCulture));
            browser.ExecuteScriptAsync(methodName + "(" + string.Join(", ", list) + ");");
        }

        /// <summary>
        /// Only a browser that is this stub's ChromiumWebBrowser.Host opens anything: a window
        /// showing the page source and the listed scripts. Any other IBrowser is ignored, and
        /// CloseDevTools below does the same. CefSharp opens Chromium's real developer tools for
        /// its browsers.
        /// </summary>
        public static void ShowDevTools(this IBrowser browser)
        {
            (browser as WinForms.ChromiumWebBrowser.Host)?.ShowDevTools();
        }

        public static void CloseDevTools(this IBrowser browser)
        {
            (browser as WinForms.ChromiumWebBrowser.Host)?.CloseDevTools();
        }
    }
}

namespace CefSharp.Enums
{
    public enum DragOperationsMask : uint { None = 0 }
}

namespace CefSharp.JavascriptBinding
{
    public interface IJavascriptNameConverter
    {
        string ConvertToJavascript(MemberInfo memberInfo);
        string ConvertReturnedObjectPropertyAndFieldToNameJavascript(MemberInfo memberInfo);
    }
}

namespace CefSharp.Handler
{
    public class LifeSpanHandler : ILifeSpanHandler
    {
        bool ILifeSpanHandler.OnBeforePopup(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame, string targetUrl, string targetFrameName, WindowOpenDisposition targetDisposition, bool userGesture, IPopupFeatures popupFeatures, IWindowInfo windowInfo, IBrowserSettings browserSettings, ref bool noJavascriptAccess, out IWebBrowser newBrowser)
        {
            return OnBeforePopup(chromiumWebBrowser, browser, frame, targetUrl, targetFrameName, targetDisposition, userGesture, popupFeatures, windowInfo, browserSettings, ref noJavascriptAccess, out newBrowser);
        }

        void ILifeSpanHandler.OnAfterCreated(IWebBrowser chromiumWebBrowser, IBrowser browser)
        {
            OnAfterCreated(chromiumWebBrowser, browser);
        }

        protected virtual bool OnBeforePopup(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame, string targetUrl, string targetFrameName, WindowOpenDisposition targetDisposition, bool userGesture, IPopupFeatures popupFeatures, IWindowInfo windowInfo, IBrowserSettings browserSettings, ref bool noJavascriptAccess, out IWebBrowser newBrowser)
        {
            newBrowser = null;
            return false;
        }

        protected virtual void OnAfterCreated(IWebBrowser chromiumWebBrowser, IBrowser browser) { }
    }

    public class RequestHandler : IRequestHandler
    {
        bool IRequestHandler.OnBeforeBrowse(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame, IRequest request, bool userGesture, bool isRedirect)
        {
            return OnBeforeBrowse(chromiumWebBrowser, browser, frame, request, userGesture, isRedirect);
        }

        protected virtual bool OnBeforeBrowse(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame, IRequest request, bool userGesture, bool isRedirect)
        {
            return false;
        }
    }
}

namespace CefSharp.WinForms.Internals
{
    public static class ControlExtensions
    {
        /// <summary>Runs the action now on the UI thread, posts it from another thread, and drops it once the control is gone.</summary>
        public static void InvokeOnUiThreadIfRequired(this Control control, Action action)
        {
            if (control.Disposing || control.IsDisposed || !control.IsHandleCreated)
                return;
            if (control.InvokeRequired)
                control.BeginInvoke(action);
            else
                action();
        }
    }
}
