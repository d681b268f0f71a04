using System.Drawing;
using CefSharp;
using CefSharp.WinForms;

namespace quameVik.CoreCefSharp
{
    /// <summary>
    /// The engine browser the controls create, sized on creation, with the repository of the object
    /// whose methods the custom context menu calls.
    /// </summary>
    public class ChromeWebBrowser : ChromiumWebBrowser
    {
        public ChromeWebBrowser(int width, int height, IRequestContext requestContext) : this("", width, height, requestContext)
        {
        }

        public ChromeWebBrowser(string url, int width, int height, IRequestContext requestContext) : base(url, requestContext)
        {
            Size = new Size(width, height);
        }

        public bool NeededPressKeyMessage { get; set; }

        public IMenuObjectRepository MenuObjectRepository { get; } = new MenuObjectRepository();
    }
}
