using System;

namespace quameVik.CoreCefSharp {
    /// <summary>
    /// Arguments for the <see cref="ChromeWebBrowser.FrameLoadEnd"/> event.
    /// </summary>
    public class WebNavigatedEventArgs : EventArgs {

        /// <summary>
        /// Gets a value indicating whether this instance can go back.
        /// </summary>
        /// <value>
        ///   <c>true</c> if this instance can go back; otherwise, <c>false</c>.
        /// </value>
        public bool CanGoBack { get; internal set; }

        /// <summary>
        /// Gets a value indicating whether this instance can go forward.
        /// </summary>
        /// <value>
        ///   <c>true</c> if this instance can go forward; otherwise, <c>false</c>.
        /// </value>
        public bool CanGoForward { get; internal set; }

        /// <summary>
        /// Gets the URL.
        /// </summary>
        /// <value>
        /// The URL.
        /// </value>
        public string Url { get; internal set; }

        /// <summary>
        /// Gets or sets a value indicating whether to cancel loading the resource
        /// </summary>
        /// <value><c>true</c> if cancel; otherwise, <c>false</c>.</value>
        public bool Cancel { get; set; }

        /// <summary>
        /// Gets the HTTP status code.
        /// </summary>
        /// <value>
        /// The HTTP status code.
        /// </value>
        public int HttpStatusCode { get; internal set; }

        /// <summary>
        /// Cancel always starts false, and a handler sets it to true to ask that loading be
        /// cancelled. The other setters are internal, so only this assembly fills those values.
        /// </summary>
        public WebNavigatedEventArgs(string url, bool canGoBack, bool canGoForward, int httpStatusCode) {
            Cancel = false;
            Url = url;
            CanGoBack = canGoBack;
            CanGoForward = canGoForward;
            HttpStatusCode = httpStatusCode;
        }
    }
}
