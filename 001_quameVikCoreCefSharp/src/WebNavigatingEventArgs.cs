using System;

namespace quameVik.CoreCefSharp {
    /// <summary>
    /// Arguments for the <see cref="ChromeWebBrowser.FrameLoadStart"/> event.
    /// </summary>
	public class WebNavigatingEventArgs : EventArgs
	{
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
        /// Gets the name of the frame.
        /// </summary>
        /// <value>
        /// The name of the frame.
        /// </value>
        public string FrameName { get; internal set; }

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
        /// Cancel always starts false, and a handler sets it to request cancelling. FrameName is
        /// not set here and stays null until code in this assembly assigns it.
        /// </summary>
        public WebNavigatingEventArgs(string url, bool canGoBack, bool canGoForward) {
            Cancel = false;
            Url = url;
            CanGoBack = canGoBack;
            CanGoForward = canGoForward;
        }
    }
}
