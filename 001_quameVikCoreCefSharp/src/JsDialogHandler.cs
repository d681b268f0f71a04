/*
 * Implements the JavaScript dialog hooks but leaves every decision to the engine. Both dialog
 * callbacks return false, so alert, confirm, prompt and before-unload dialogs get CefSharp's
 * default handling. The reset and closed notifications do nothing. Because the members are
 * explicit interface implementations, they stay off the class's public surface.
 */
using CefSharp;
using CefSharp.Handler;
using CefSharp.Internals;
using CefSharp.WinForms.Internals;
using System.Diagnostics.CodeAnalysis;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace quameVik.CoreCefSharp {
    internal class JsDialogHandler : IJsDialogHandler {

        #region IJsDialogHandler
        bool IJsDialogHandler.OnJSDialog(IWebBrowser browserControl, IBrowser browser, string originUrl, CefJsDialogType dialogType, string messageText, string defaultPromptText, IJsDialogCallback callback, ref bool suppressMessage) {
            return false;
        }

        bool IJsDialogHandler.OnBeforeUnloadDialog(IWebBrowser browserControl, IBrowser browser, string message, bool isReload, IJsDialogCallback callback) {
            return false;
        }

        void IJsDialogHandler.OnResetDialogState(IWebBrowser browserControl, IBrowser browser) { }

        void IJsDialogHandler.OnDialogClosed(IWebBrowser browserControl, IBrowser browser) { }
        #endregion
    }
}
