using System;
using System.Runtime.CompilerServices;
using CefSharp;
using CefSharp.Internals;

namespace quameVik.CoreCefSharp {
    /// <summary>
    /// Arguments for the <see cref="ChromeWebBrowser.LoadError"/> event.
    /// </summary>
    public class LoadErrorEventArgs : EventArgs {
        /// <summary>
        /// Gets the failed URL.
        /// </summary>
        /// <value>
        /// The failed URL.
        /// </value>
        public string FailedUrl { get; private set; }

        /// <summary>
        /// Gets the error code.
        /// </summary>
        /// <value>
        /// The error code.
        /// </value>
        public CefErrorCode ErrorCode { get; private set; }

        /// <summary>
        /// Gets the error text.
        /// </summary>
        /// <value>
        /// The error text.
        /// </value>
        public string ErrorText { get; private set; }

        /// <summary>
        /// Arguments run code, text, URL, not the property order above. Values are
        /// stored as given, so ErrorText and FailedUrl may be null.
        /// </summary>
        public LoadErrorEventArgs(CefErrorCode errorCode, string errorText, string failedUrl) {
            ErrorCode = errorCode;
            ErrorText = errorText;
            FailedUrl = failedUrl;
        }
    }
}
