using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace quameVik.CoreCefSharp.Example
{
    /// <summary>
    /// example.exe URL: initialises the engine from the exe's folder (logs and cache in its CefSharp folder) and
    /// shows the page in a BrowserTabUserControl; the title follows the control's events.
    /// </summary>
    internal static class Program
    {
        [STAThread]
        private static void Main(string[] args)
        {
            var folder = AppDomain.CurrentDomain.BaseDirectory;
            if (!CefSharpSetting.InitializedSettings(folder, Path.Combine(folder, "CefSharp")))
                return;
            var form = new Form { Text = "CoreCefSharp example", Size = new Size(900, 650) };
            var browser = new BrowserTabUserControl { Dock = DockStyle.Fill };
            browser.Navigated += (s, e) => form.Text = e.Url;
            browser.OnLoadError += (s, e) => form.Text = "Load error " + e.ErrorCode + ": " + e.FailedUrl;
            browser.SendMessageEvent += (s, message) => form.Text = "Page message: " + message;
            form.Controls.Add(browser);
            if (args.Length > 0)
                browser.LoadUrl(args[0]);
            Application.Run(form);
            CefSharpSetting.Shutdown();
        }
    }
}
