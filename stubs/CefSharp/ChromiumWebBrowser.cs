// Stand-in for CefSharp (the Chromium engine): the CefSharp packages are not served here and the
// engine is a renderer, so it is not rebuilt. This ChromiumWebBrowser is a plain control: an address
// box (Enter loads), the page's text, the page's links (double-click follows one; a target=_blank
// link is a pop-up) and the scripts run on the page, listed, not executed. file: and http(s): pages
// are fetched for real; the load events come in the order the engine raises them. A page's calls of
// a bound object's method with one string literal (cbJsObj.SendMessage('hi')) are made after it loads.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Text.RegularExpressions;
using System.Threading.Tasks;
using System.Windows.Forms;
using CefSharp.JavascriptBinding;
using CefSharp.WinForms.Internals;

namespace CefSharp.WinForms
{
    public class ChromiumWebBrowser : Control, IWebBrowser
    {
        private readonly TextBox m_txtAddress = new TextBox { Dock = DockStyle.Top };
        private readonly TextBox m_txtPage = new TextBox { Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Vertical, BackColor = Color.White, Dock = DockStyle.Fill };
        private readonly ListBox m_lstLinks = new ListBox { IntegralHeight = false, Width = 200, HorizontalScrollbar = true, Dock = DockStyle.Right };
        private readonly ListBox m_lstScripts = new ListBox { IntegralHeight = false, Height = 64, HorizontalScrollbar = true, Dock = DockStyle.Bottom };
        private readonly List<string> m_history = new List<string>();
        private readonly List<KeyValuePair<string, bool>> m_links = new List<KeyValuePair<string, bool>>();
        private readonly Host m_host;
        private int m_index = -1;
        private int m_loadCount;
        private string m_pending;
        private string m_source = "";

        public ChromiumWebBrowser(string address = "", IRequestContext requestContext = null)
        {
            m_host = new Host(this);
            m_pending = address;
            RequestContext = requestContext;
            Controls.AddRange(new Control[] { m_txtPage, m_lstLinks, m_lstScripts, m_txtAddress });
            m_txtAddress.KeyDown += (s, e) =>
            {
                if (e.KeyCode == Keys.Enter) { e.SuppressKeyPress = true; Load(m_txtAddress.Text.Trim()); }
            };
            m_lstLinks.DoubleClick += (s, e) => FollowLink(m_lstLinks.SelectedIndex);
            m_txtPage.ContextMenu = new ContextMenu();
            m_txtPage.MouseUp += (s, e) => { if (e.Button == MouseButtons.Right) ShowContextMenu(m_txtPage, e.Location, null); };
            m_lstLinks.MouseUp += (s, e) =>
            {
                var i = m_lstLinks.IndexFromPoint(e.Location);
                if (e.Button == MouseButtons.Right && i >= 0) ShowContextMenu(m_lstLinks, e.Location, m_links[i].Key);
            };
        }

        public string Address { get; private set; }
        public bool IsLoading { get; private set; }
        public bool IsBrowserInitialized { get; private set; }
        public bool CanGoBack => m_index > 0;
        public bool CanGoForward => m_index < m_history.Count - 1;
        public IRequestContext RequestContext { get; }
        public IContextMenuHandler MenuHandler { get; set; }
        public ILifeSpanHandler LifeSpanHandler { get; set; }
        public IJsDialogHandler JsDialogHandler { get; set; }
        public IRequestHandler RequestHandler { get; set; }
        public IJavascriptObjectRepository JavascriptObjectRepository { get; } = new ObjectRepository();

        public event EventHandler<LoadErrorEventArgs> LoadError;
        public event EventHandler<FrameLoadEndEventArgs> FrameLoadEnd;
        public event EventHandler<LoadingStateChangedEventArgs> LoadingStateChanged;

        public IBrowser GetBrowser()
        {
            return m_host;
        }

        /// <summary>Loads once the browser exists, like the engine: the events always come after this returns.</summary>
        public void Load(string url)
        {
            if (IsBrowserInitialized)
                Post(() => Navigate(url, -1));
            else
                m_pending = url;
        }

        private void Post(Action action)
        {
            if (IsHandleCreated && !IsDisposed)
                BeginInvoke(action);
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            // Mono gives a multiline TextBox one line's height when its handle is created: lay out again.
            Post(() => PerformLayout());
            if (IsBrowserInitialized)
                return;
            IsBrowserInitialized = true;
            LifeSpanHandler?.OnAfterCreated(this, m_host);
            if (!string.IsNullOrEmpty(m_pending))
                Load(m_pending);
        }

        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            if (keyData == (Keys.Alt | Keys.Left) && CanGoBack) { m_host.GoBack(); return true; }
            if (keyData == (Keys.Alt | Keys.Right) && CanGoForward) { m_host.GoForward(); return true; }
            return base.ProcessCmdKey(ref msg, keyData);
        }

        /// <summary>
        /// The engine's order: OnBeforeBrowse (true cancels: LoadError Aborted), LoadingStateChanged
        /// (loading), then FrameLoadEnd or LoadError, then LoadingStateChanged (done).
        /// </summary>
        private void Navigate(string url, int historyIndex)
        {
            // OnBeforeBrowse always gets userGesture true and isRedirect false, whether the load
            // came from a typed address, a Load call, a reload or a history move. The engine
            // passes the real values.
            if (RequestHandler != null && RequestHandler.OnBeforeBrowse(this, m_host, m_host, new Request(url), true, false))
            {
                LoadError?.Invoke(this, new LoadErrorEventArgs(m_host, m_host, CefErrorCode.Aborted, "ERR_ABORTED", url));
                return;
            }
            if (historyIndex < 0)
            {
                m_history.RemoveRange(m_index + 1, m_history.Count - m_index - 1);
                m_history.Add(url);
                historyIndex = m_history.Count - 1;
            }
            m_index = historyIndex;
            Address = m_txtAddress.Text = url;
            IsLoading = true;
            // LoadingStateChanged, FrameLoadEnd and LoadError all run on the WinForms UI thread
            // here, since Navigate is reached through Post and Loaded through
            // InvokeOnUiThreadIfRequired. The engine raises them on its own thread, so handlers
            // written for it must marshal with BeginInvoke themselves.
            LoadingStateChanged?.Invoke(this, new LoadingStateChangedEventArgs(m_host, CanGoBack, CanGoForward, true));
            var load = ++m_loadCount;
            Task.Run(() => Fetch(url)).ContinueWith(t => this.InvokeOnUiThreadIfRequired(() =>
            {
                if (load == m_loadCount)
                    Loaded(url, t);
            }));
        }

        private static KeyValuePair<int, string> Fetch(string url)
        {
            var uri = new Uri(url);
            if (uri.IsFile)
                return new KeyValuePair<int, string>(200, File.ReadAllText(uri.LocalPath));
            // Any other scheme, such as about:blank or a data: URL, throws here and ends as
            // LoadError UnknownUrlScheme. Chromium loads those pages.
            if (uri.Scheme != Uri.UriSchemeHttp && uri.Scheme != Uri.UriSchemeHttps)
                throw new NotSupportedException("Unknown URL scheme: " + uri.Scheme);
            HttpWebResponse response;
            try
            {
                // The request has no cookie container and the RequestContext's CachePath is not
                // used, so no cookies or cache carry from one load to the next. The engine keeps
                // both per request context.
                response = (HttpWebResponse)WebRequest.Create(uri).GetResponse();
            }
            catch (WebException ex) when (ex.Response is HttpWebResponse)
            {
                response = (HttpWebResponse)ex.Response;
            }
            using (response)
            using (var reader = new StreamReader(response.GetResponseStream()))
                return new KeyValuePair<int, string>((int)response.StatusCode, reader.ReadToEnd());
        }

        private void Loaded(string url, Task<KeyValuePair<int, string>> t)
        {
            m_links.Clear();
            m_lstLinks.Items.Clear();
            if (t.IsFaulted)
            {
                var ex = t.Exception.GetBaseException();
                var status = (ex as WebException)?.Status;
                var code = ex is FileNotFoundException || ex is DirectoryNotFoundException ? CefErrorCode.FileNotFound
                    : ex is NotSupportedException || ex is UriFormatException ? CefErrorCode.UnknownUrlScheme
                    : status == WebExceptionStatus.NameResolutionFailure ? CefErrorCode.NameNotResolved
                    : status == WebExceptionStatus.ConnectFailure ? CefErrorCode.ConnectionRefused
                    : status == WebExceptionStatus.Timeout ? CefErrorCode.TimedOut : CefErrorCode.Failed;
                m_source = "";
                m_txtPage.Text = "This page can't be loaded: " + url + Environment.NewLine + code + ": " + ex.Message;
                LoadError?.Invoke(this, new LoadErrorEventArgs(m_host, m_host, code, ex.Message, url));
            }
            else
            {
                m_source = t.Result.Value;
                var text = Regex.Replace(m_source, @"<(script|style)[^>]*>.*?</\1\s*>", "", RegexOptions.Singleline | RegexOptions.IgnoreCase);
                text = Regex.Replace(Regex.Replace(text, @"<(br|/?(p|div|h\d|li|tr|title|table|ul|ol))\b[^>]*>", "\n", RegexOptions.IgnoreCase), "<[^>]+>", " ");
                m_txtPage.Text = string.Join(Environment.NewLine, WebUtility.HtmlDecode(text).Split('\n').Select(l => l.Trim()).Where(l => l.Length > 0));
                foreach (Match m in Regex.Matches(m_source, @"<a\s[^>]*?href\s*=\s*[""']([^""']+)[""'][^>]*>", RegexOptions.IgnoreCase))
                {
                    if (!Uri.TryCreate(new Uri(url), WebUtility.HtmlDecode(m.Groups[1].Value), out var link))
                        continue;
                    var popup = Regex.IsMatch(m.Value, @"target\s*=\s*[""']?_blank", RegexOptions.IgnoreCase);
                    m_links.Add(new KeyValuePair<string, bool>(link.AbsoluteUri, popup));
                    m_lstLinks.Items.Add((popup ? "pop-up: " : "link: ") + link.AbsoluteUri);
                }
                FrameLoadEnd?.Invoke(this, new FrameLoadEndEventArgs(m_host, m_host, t.Result.Key));
                ((ObjectRepository)JavascriptObjectRepository).CallFromPage(m_source);
            }
            IsLoading = false;
            LoadingStateChanged?.Invoke(this, new LoadingStateChangedEventArgs(m_host, CanGoBack, CanGoForward, false));
        }

        /// <summary>A link with target=_blank asks the LifeSpanHandler first; unless it cancels, the pop-up gets its own window.</summary>
        private void FollowLink(int index)
        {
            if (index < 0)
                return;
            var url = m_links[index].Key;
            if (!m_links[index].Value)
            {
                Load(url);
                return;
            }
            var noJavascriptAccess = false;
            IWebBrowser newBrowser = null;
            // popupFeatures, windowInfo and browserSettings are passed as null, where the engine
            // passes objects the handler can adjust. Values the handler sets in noJavascriptAccess
            // and newBrowser are never read afterwards.
            if (LifeSpanHandler != null && LifeSpanHandler.OnBeforePopup(this, m_host, m_host, url, "_blank", WindowOpenDisposition.NewForegroundTab, true, null, null, null, ref noJavascriptAccess, out newBrowser))
                return;
            var popup = new Form { Text = url, Size = FindForm()?.Size ?? new Size(800, 600) };
            popup.Controls.Add(new ChromiumWebBrowser(url) { Size = popup.ClientSize, Dock = DockStyle.Fill });
            popup.Show();
        }

        /// <summary>Chromium's model (Back, Forward, Reload, View source) is handed to the MenuHandler, which may change it or run the menu itself.</summary>
        private void ShowContextMenu(Control control, Point location, string linkUrl)
        {
            var model = new MenuModel();
            model.AddItem(CefMenuCommand.Back, "Back");
            model.AddItem(CefMenuCommand.Forward, "Forward");
            model.AddItem(CefMenuCommand.Reload, "Reload");
            model.AddSeparator();
            model.AddItem(CefMenuCommand.ViewSource, "View source");
            var parameters = new ContextMenuParams(linkUrl);
            MenuHandler?.OnBeforeContextMenu(this, m_host, m_host, parameters, model);
            // The callback is null here, where the engine passes one the handler uses to show or
            // cancel the menu it runs itself.
            if (MenuHandler != null && MenuHandler.RunContextMenu(this, m_host, m_host, parameters, model, null))
                return;
            if (model.Count == 0)
                return;
            var strip = new ContextMenuStrip();
            for (var i = 0; i < model.Count; i++)
            {
                var id = model.GetCommandIdAt(i);
                if (model.GetTypeAt(i) == MenuItemType.Separator)
                    strip.Items.Add(new ToolStripSeparator());
                else
                    strip.Items.Add(model.GetLabelAt(i), null, (s, e) => RunMenuCommand(parameters, id));
            }
            strip.Closed += (s, e) => MenuHandler?.OnContextMenuDismissed(this, m_host, m_host);
            strip.Show(control, location);
        }

        private void RunMenuCommand(IContextMenuParams parameters, CefMenuCommand id)
        {
            if (MenuHandler != null && MenuHandler.OnContextMenuCommand(this, m_host, m_host, parameters, id, CefEventFlags.None))
                return;
            if (id == CefMenuCommand.Back && CanGoBack)
                m_host.GoBack();
            else if (id == CefMenuCommand.Forward && CanGoForward)
                m_host.GoForward();
            else if (id == CefMenuCommand.Reload && Address != null)
                Post(() => Navigate(Address, m_index));
            else if (id == CefMenuCommand.ViewSource)
                m_txtPage.Text = m_source;
        }

        /// <summary>The browser and its only (main) frame.</summary>
        internal class Host : IBrowser, IFrame
        {
            private readonly ChromiumWebBrowser m_owner;
            private Form m_devTools;

            public Host(ChromiumWebBrowser owner)
            {
                m_owner = owner;
            }

            public bool CanGoBack => m_owner.CanGoBack;
            public bool CanGoForward => m_owner.CanGoForward;
            public bool IsLoading => m_owner.IsLoading;
            public IFrame MainFrame => this;
            public bool IsMain => true;
            public string Name => "";
            public string Url => m_owner.Address;

            public void GoBack()
            {
                if (CanGoBack)
                    m_owner.Post(() => m_owner.Navigate(m_owner.m_history[m_owner.m_index - 1], m_owner.m_index - 1));
            }

            public void GoForward()
            {
                if (CanGoForward)
                    m_owner.Post(() => m_owner.Navigate(m_owner.m_history[m_owner.m_index + 1], m_owner.m_index + 1));
            }

            public void ExecuteJavaScriptAsync(string code, string scriptUrl = "about:blank", int startLine = 1)
            {
                m_owner.InvokeOnUiThreadIfRequired(() => m_owner.m_lstScripts.Items.Add("script: " + code));
            }

            /// <summary>The stand-in's developer tools: a window with the page's source and its scripts.</summary>
            internal void ShowDevTools()
            {
                m_owner.InvokeOnUiThreadIfRequired(() =>
                {
                    CloseDevTools();
                    m_devTools = new Form { Text = "DevTools - " + Url, Size = new Size(640, 480) };
                    m_devTools.Controls.Add(new TextBox { Dock = DockStyle.Fill, Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Both,
                        Text = m_owner.m_source + Environment.NewLine + string.Join(Environment.NewLine, m_owner.m_lstScripts.Items.Cast<string>()) });
                    m_devTools.Show();
                });
            }

            internal void CloseDevTools()
            {
                m_devTools?.Close();
                m_devTools = null;
            }
        }

        private class Request : IRequest
        {
            public Request(string url) { Url = url; }
            public string Url { get; }
        }

        private class ContextMenuParams : IContextMenuParams
        {
            public ContextMenuParams(string linkUrl) { LinkUrl = linkUrl; }
            public string LinkUrl { get; }
        }

        private class MenuModel : IMenuModel
        {
            private readonly List<KeyValuePair<CefMenuCommand, string>> m_items = new List<KeyValuePair<CefMenuCommand, string>>();

            public int Count => m_items.Count;
            public bool Clear() { m_items.Clear(); return true; }
            public bool Remove(CefMenuCommand commandId) { return m_items.RemoveAll(i => i.Value != null && i.Key == commandId) > 0; }
            public bool AddSeparator() { m_items.Add(new KeyValuePair<CefMenuCommand, string>(CefMenuCommand.NotFound, null)); return true; }
            public bool AddItem(CefMenuCommand commandId, string label) { m_items.Add(new KeyValuePair<CefMenuCommand, string>(commandId, label)); return true; }
            public CefMenuCommand GetCommandIdAt(int index) { return m_items[index].Key; }
            public string GetLabelAt(int index) { return m_items[index].Value; }
            public MenuItemType GetTypeAt(int index) { return m_items[index].Value == null ? MenuItemType.Separator : MenuItemType.Command; }
        }

        /// <summary>Bound objects by name; script names come from the NameConverter (camelCase by default, as in the engine).</summary>
        private class ObjectRepository : IJavascriptObjectRepository
        {
            private readonly Dictionary<string, object> m_objects = new Dictionary<string, object>();

            public IJavascriptNameConverter NameConverter { get; set; }

            /// <summary>
            /// isAsync is ignored: CallFromPage calls every bound method synchronously with one
            /// string. In CefSharp, isAsync true exposes the methods to script as calls that return
            /// promises.
            /// </summary>
            public void Register(string name, object objectToBind, bool isAsync = false)
            {
                if (m_objects.ContainsKey(name))
                    throw new ArgumentException("Object already bound with name:" + name, nameof(name));
                m_objects.Add(name, objectToBind);
            }

            public void CallFromPage(string source)
            {
                foreach (Match m in Regex.Matches(source, @"\b(\w+)\.(\w+)\(\s*(['""])(.*?)\3\s*\)"))
                {
                    if (!m_objects.TryGetValue(m.Groups[1].Value, out var target))
                        continue;
                    var method = target.GetType().GetMethods(BindingFlags.Public | BindingFlags.Instance).FirstOrDefault(x =>
                        x.GetParameters().Length == 1 && x.GetParameters()[0].ParameterType == typeof(string) && ScriptName(x) == m.Groups[2].Value);
                    method?.Invoke(target, new object[] { m.Groups[4].Value });
                }
            }

            private string ScriptName(MethodInfo method)
            {
                return NameConverter?.ConvertToJavascript(method) ?? char.ToLowerInvariant(method.Name[0]) + method.Name.Substring(1);
            }
        }
    }
}
