using System;
using CefSharp;

namespace quameVik.CoreCefSharp {
    /// <summary>
    /// Arguments for the <see cref="ChromeWebBrowser.LoadingStateChanged"/> event.
    /// </summary>
    public class LoadingStateChangedEventArgs : EventArgs {
        /// <summary>
        /// Gets a value indicating whether this instance can go forward.
        /// </summary>
        /// <value>
        ///   <c>true</c> if this instance can go forward; otherwise, <c>false</c>.
        /// </value>
        public bool CanGoForward { get; private set; }

        /// <summary>
        /// Gets a value indicating whether this instance can go back.
        /// </summary>
        /// <value>
        ///   <c>true</c> if this instance can go back; otherwise, <c>false</c>.
        /// </value>
        public bool CanGoBack { get; private set; }

        /// <summary>
        /// Gets a value indicating whether this instance can reload.
        /// </summary>
        /// <value>
        ///   <c>true</c> if this instance can reload; otherwise, <c>false</c>.
        /// </value>
        public bool CanReload { get; private set; }

        /// <summary>
        /// Gets a value indicating whether this instance is loading.
        /// </summary>
        /// <value>
        ///   <c>true</c> if this instance is loading; otherwise, <c>false</c>.
        /// </value>
        public bool IsLoading { get; private set; }

        /// <summary>
        /// Initializes a new instance of the <see cref="LoadingStateChangedEventArgs"/> class.
        /// </summary>
        /// <param name="canGoBack">if set to <c>true</c> [can go back].</param>
        /// <param name="canGoForward">if set to <c>true</c> [can go forward].</param>
        /// <param name="isLoading">if set to <c>true</c> [is loading].</param>
        public LoadingStateChangedEventArgs(bool canGoBack, bool canGoForward, bool isLoading) {
            // The constructor takes back, forward, loading, which is not the property order above.
            // Swapping the first two arguments silently flips the navigation state.
            CanGoBack = canGoBack;
            CanGoForward = canGoForward;
            IsLoading = isLoading;
            // Reload is offered only while no load is in progress, so CanReload is always the
            // opposite of IsLoading.
            CanReload = !isLoading;
        }
    }
}
