/*
 * Decides what happens when a page asks to open a popup window. If the current-window flag is set,
 * the target URL loads in the existing browser control and the popup is cancelled. Otherwise the
 * cancel flag alone decides whether the popup is dropped. Both flags come from the constructor and
 * can be changed later through the setter-only properties; the change applies to the next popup
 * request.
 */
using CefSharp;
using CefSharp.Handler;
using CefSharp.Internals;
using CefSharp.WinForms.Internals;
using System.Diagnostics.CodeAnalysis;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace quameVik.CoreCefSharp {
    internal class CustomLifeSpanHandler : LifeSpanHandler
	{
        private bool m_cancel_popup = false;
        private bool m_using_current_window = true;

        public CustomLifeSpanHandler(bool cancel_popup, bool used_window) {
            m_cancel_popup = cancel_popup;
            m_using_current_window = used_window;
        }

        internal bool UsedCurrentWindow { set => m_using_current_window = value; }
        internal bool CancelPop { set => m_cancel_popup = value; }

        protected override bool OnBeforePopup(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame, string targetUrl, string targetFrameName, WindowOpenDisposition targetDisposition, bool userGesture, IPopupFeatures popupFeatures, IWindowInfo windowInfo, IBrowserSettings browserSettings, ref bool noJavascriptAccess, out IWebBrowser newBrowser)
		{
            newBrowser = null;
            // The cast assumes this handler is attached only to a ChromeWebBrowser; any other
            // IWebBrowser throws InvalidCastException here.
            if (m_using_current_window) {
                ((ChromeWebBrowser)chromiumWebBrowser).Load(targetUrl);
                return true;
            }

            // Returning true drops the request. Returning false, with newBrowser left null, lets
            // the engine open its own default popup window.
            return m_cancel_popup;
        }

        protected override void OnAfterCreated(IWebBrowser chromiumWebBrowser, IBrowser browser) {
            base.OnAfterCreated(chromiumWebBrowser, browser);
        }
	}
}
