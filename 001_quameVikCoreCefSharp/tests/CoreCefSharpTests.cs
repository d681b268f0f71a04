/*
 * xUnit tests that drive the library against a real engine started from the test output folder.
 * The static Engine class starts it once per process, and engine tests assert Engine.Ready first.
 * Parallel runs are turned off, so the tests take turns with the engine, the temp folder under
 * Root and the daily log file. Browser tests load files written by Page, record events with
 * Record, and pump messages with PumpUntil until the expected record shows. Menu, popup and dialog
 * handlers are called directly with fake models and parameters.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using CefSharp;
using quameVik.CoreCefSharp;
using quameVik.CoreCefSharp.Json;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace quameVik.CoreCefSharp.Tests
{
    /// <summary>The engine is initialised once per process, from the test folder, where the build puts the engine files.</summary>
    internal static class Engine
    {
        public static readonly string Folder = Path.GetDirectoryName(new Uri(typeof(Engine).Assembly.CodeBase).LocalPath);
        public static readonly string Root = Path.Combine(Path.GetTempPath(), "browser-tests-" + Guid.NewGuid().ToString("N"));
        /// <summary>
        /// Static initializers run in textual order, so Folder and Root are set before Ready uses
        /// them. The first test expects the engine's folders in a CefSharp folder under Root\logs.
        /// </summary>
        public static readonly bool Ready = CefSharpSetting.InitializedSettings(Folder, Path.Combine(Root, "logs"));
    }

    /// <summary>
    /// Records each call. The tests expect Open's missing second argument to take its default "d",
    /// and a call to the virtual Skipped to throw ArgumentNullException instead of running.
    /// </summary>
    public class MenuTarget
    {
        public readonly List<string> Calls = new List<string>();
        public void Open(string a, string b = "d") { Calls.Add("Open " + a + " " + b); }
        public void Close() { Calls.Add("Close"); }
        public virtual void Skipped() { }
    }

    public class CoreCefSharpTests
    {
        /// <summary>
        /// Fake menu model that keeps each item as "id label" text and a separator as "-", so
        /// expected menus read as plain strings. Remove drops items whose text starts with the id
        /// and a space.
        /// </summary>
        private class Model : IMenuModel
        {
            public readonly List<string> Items = new List<string>();
            public int Count => Items.Count;
            public bool Clear() { Items.Clear(); return true; }
            public bool Remove(CefMenuCommand commandId) { return Items.RemoveAll(i => i.StartsWith((int)commandId + " ")) > 0; }
            public bool AddSeparator() { Items.Add("-"); return true; }
            public bool AddItem(CefMenuCommand commandId, string label) { Items.Add((int)commandId + " " + label); return true; }
            public CefMenuCommand GetCommandIdAt(int index) { return (CefMenuCommand)int.Parse(Items[index].Split(' ')[0]); }
            public string GetLabelAt(int index) { return Items[index]; }
            public MenuItemType GetTypeAt(int index) { return MenuItemType.Command; }
        }

        private class Params : IContextMenuParams
        {
            public string LinkUrl { get; set; }
        }

        private static BrowserTabUserControl Tab()
        {
            // An engine that failed to start fails here, not later as a control without a browser.
            Assert.True(Engine.Ready);
            return new BrowserTabUserControl();
        }

        private static string Page(string name, string html)
        {
            Directory.CreateDirectory(Engine.Root);
            var path = Path.Combine(Engine.Root, name);
            File.WriteAllText(path, html);
            return new Uri(path).AbsoluteUri;
        }

        private static List<string> Record(BaseBrowserUserControl ctl)
        {
            var log = new List<string>();
            ctl.Navigating += (s, e) => log.Add("navigating " + e.Url);
            ctl.Navigated += (s, e) => log.Add("navigated " + e.Url + " " + e.HttpStatusCode);
            ctl.OnFrameLoadEnd += (s, url) => log.Add("end " + url);
            ctl.OnLoadError += (s, e) => log.Add("error " + e.ErrorCode);
            ctl.LoadingStateChanged += (s, e) => log.Add(e.IsLoading ? "loading" : "done");
            return log;
        }

        /// <summary>
        /// Pumps the WinForms message queue every 10 ms for at most 10 seconds, so work queued for
        /// the UI thread runs. The final assert turns a timeout into a failure.
        /// </summary>
        private static void PumpUntil(Func<bool> done)
        {
            var sw = Stopwatch.StartNew();
            while (!done() && sw.ElapsedMilliseconds < 10000)
            {
                Application.DoEvents();
                Thread.Sleep(10);
            }
            Assert.True(done());
        }

        private static bool DismissingMessageBox(Func<bool> call)
        {
            using (var timer = new System.Windows.Forms.Timer { Interval = 100 })
            {
                // While the call runs, this closes any open modal form every 100 ms. The timer
                // ticks only while a message loop runs, such as a modal form's own.
                timer.Tick += (s, e) => Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToList().ForEach(f => f.Close());
                timer.Start();
                return call();
            }
        }

        private static string LogFile()
        {
            // Today's log path under LogContext._log_path, dated by DateTime.Now converted to East
            // 8 time.
            return string.Format("{0}\\CefSharp.{1:yyyyMMdd}.log", LogContext._log_path, DateTime.Now.ConvertToEast8Time());
        }

        [Fact]
        public void InitializedSettingsPreparesFoldersAndStartsTheEngineOnce()
        {
            Assert.True(Engine.Ready);
            Assert.True(Cef.IsInitialized);
            var root = Path.Combine(Engine.Root, "logs", "CefSharp");
            // Cache and User Data are created in a CefSharp folder inside the log folder given to
            // InitializedSettings.
            Assert.True(Directory.Exists(root + "\\Cache") && Directory.Exists(root + "\\User Data"));
            Assert.Equal(Path.Combine(Engine.Folder, "CefSharp.BrowserSubprocess.exe"), Cef.Settings.BrowserSubprocessPath);
            Assert.Equal(root + "\\Cache", Cef.Settings.CachePath);
            Assert.Equal("1", Cef.Settings.CefCommandLineArgs["no-sandbox"]);
            // Calling again while the engine runs returns true.
            Assert.True(CefSharpSetting.InitializedSettings(Engine.Folder, Path.Combine(Engine.Root, "logs")));
        }

        [Fact]
        public void MissingEngineFilesFailAndALogFolderNamedCefSharpIsUsedAsGiven()
        {
            Assert.True(Engine.Ready);
            var engine = Path.Combine(Engine.Root, "engine");
            Directory.CreateDirectory(engine);
            // An engine folder without the subprocess exe fails, and so does one that has only
            // that exe and a locales folder.
            Assert.False(DismissingMessageBox(() => CefSharpSetting.InitializedSettings(engine, Engine.Root)));
            File.WriteAllText(Path.Combine(engine, "CefSharp.BrowserSubprocess.exe"), "");
            Directory.CreateDirectory(Path.Combine(engine, "locales"));
            Assert.False(DismissingMessageBox(() => CefSharpSetting.InitializedSettings(engine, Engine.Root)));

            // A log folder whose name already contains CefSharp is used as it stands, with no
            // CefSharp folder added.
            var logs = Path.Combine(Engine.Root, "MyCefSharpLogs");
            Assert.True(CefSharpSetting.InitializedSettings(Engine.Folder, logs));
            Assert.True(Directory.Exists(logs) && !Directory.Exists(Path.Combine(logs, "CefSharp")));
            Assert.True(File.Exists(LogFile()));
        }

        [Fact]
        public void ShutdownClosesTheLogAndDeletesDebugLog()
        {
            Assert.True(Engine.Ready);
            var debugLog = Path.Combine(Engine.Folder, "debug.log");
            File.WriteAllText(debugLog, "x");
            LogContext.Log("before shutdown", "test");
            // Shutdown deletes debug.log and closes the log with its end banner, yet
            // Cef.IsInitialized stays true, so later tests keep the running engine.
            CefSharpSetting.Shutdown();
            Assert.False(File.Exists(debugLog));
            Assert.StartsWith("End to write log on", File.ReadAllLines(LogFile()).Last(l => l.Length > 0));
            Assert.True(Cef.IsInitialized);
        }

        [Fact]
        public void LoadRaisesTheEventsInTheEnginesOrder()
        {
            var page = Page("a.html", "<p>A</p>");
            var ctl = Tab();
            var log = Record(ctl);
            ctl.LoadUrl(page);
            PumpUntil(() => log.Contains("done"));
            // Navigated comes before the frame end because the main-frame handler raises them in
            // that order.
            Assert.Equal(new[] { "navigating " + page, "loading", "navigated " + page + " 200", "end " + page, "done" }, log);
        }

        [Fact]
        public void CancelledNavigationAndFailedLoadRaiseLoadError()
        {
            var ctl = Tab();
            var log = Record(ctl);
            // Cancelling in Navigating makes OnBeforeBrowse return true, and the engine then
            // reports Aborted as the record after navigating.
            ctl.Navigating += (s, e) => e.Cancel = e.Url.EndsWith("cancel.html");
            ctl.LoadUrl(Page("cancel.html", ""));
            PumpUntil(() => log.Count == 2);
            Assert.Equal("error Aborted", log[1]);

            log.Clear();
            ctl.LoadUrl(new Uri(Path.Combine(Engine.Root, "missing.html")).AbsoluteUri);
            PumpUntil(() => log.Contains("done"));
            // Skip(1) drops the navigating record.
            Assert.Equal(new[] { "loading", "error FileNotFound", "done" }, log.Skip(1));
        }

        [Fact]
        public void BackAndForwardFollowTheHistory()
        {
            Assert.True(Engine.Ready);
            string a = Page("h1.html", "1"), b = Page("h2.html", "2");
            var ctl = new CefWebBrowser(0, 0);
            var log = Record(ctl);
            ctl.LoadUrl(a);
            PumpUntil(() => log.Contains("done"));
            ctl.LoadUrl(b);
            PumpUntil(() => log.Count(l => l == "done") == 2);
            ctl.GoBack();
            PumpUntil(() => log.Count(l => l == "done") == 3);
            ctl.GoForward();
            PumpUntil(() => log.Count(l => l == "done") == 4);
            // Each step waits for one more done record before the next, so the frame ends must
            // read a, b, a, b.
            Assert.Equal(new[] { a, b, a, b }, log.Where(l => l.StartsWith("end ")).Select(l => l.Substring(4)));
        }

        [Fact]
        public void ResizedControlKeepsItsLastNonZeroSize()
        {
            Assert.True(Engine.Ready);
            // With IsResized, a zero width is ignored and the last non-zero size stays. Without
            // it, the inner browser follows the control's client size.
            var ctl = new CefWebBrowser(0, 0) { IsResized = true };
            ctl.Size = new System.Drawing.Size(800, 600);
            ctl.Width = 0;
            Assert.Equal(new System.Drawing.Size(800, 600), ctl.Size);
            var plain = new CefWebBrowser(0, 0);
            plain.Size = new System.Drawing.Size(640, 480);
            Assert.Equal(plain.ClientSize, plain.Browser.Size);
        }

        [Fact]
        public void MenuMirrorsTheStripAndItemNCallsTheNthMethod()
        {
            var ctl = Tab();
            var target = new MenuTarget();
            ctl.Browser.MenuObjectRepository.Register("menu", target);
            // MenuMethods lists method names in menu order with their arguments: Open with "x",
            // Close with none.
            ctl.Browser.MenuObjectRepository.MenuMethods = new Dictionary<string, object> { ["Open"] = new object[] { "x" }, ["Close"] = null };
            ctl.ContextMenuStrip = new ContextMenuStrip { Items = { "Open it", new ToolStripSeparator(), "", "Close it" } };
            var model = new Model();
            model.AddItem(CefMenuCommand.Back, "Back");
            var handler = ctl.Browser.MenuHandler;
            handler.OnBeforeContextMenu(ctl.Browser, null, null, new Params(), model);
            // The separator becomes "-", the empty-text item is left out, and the other items take
            // ids from 26508 up in order, replacing the model's Back item.
            Assert.Equal(new[] { "26508 Open it", "-", "26509 Close it" }, model.Items);
            // Command 26509 runs the second method, Close, and returns false. Then 26508 runs
            // Open("x"), whose missing b takes "d".
            Assert.False(handler.OnContextMenuCommand(ctl.Browser, null, null, new Params(), (CefMenuCommand)26509, CefEventFlags.None));
            handler.OnContextMenuCommand(ctl.Browser, null, null, new Params(), (CefMenuCommand)26508, CefEventFlags.None);
            Assert.Equal(new[] { "Close", "Open x d" }, target.Calls);
        }

        [Fact]
        public void EmptyStripGivesTheDefaultMenuAndNoStripNoMenu()
        {
            var ctl = Tab();
            ctl.ContextMenuStrip = new ContextMenuStrip();
            var model = new Model();
            ctl.Browser.MenuHandler.OnBeforeContextMenu(ctl.Browser, null, null, new Params { LinkUrl = "https://a.com" }, model);
            // An empty strip gives the default menu. Copy link, 26506, appears because LinkUrl is
            // set.
            Assert.Equal(new[] { "132 View source", "-", "26501 Show Devlopment Tools", "26502 Close Devlopment Tools", "-", "26506 Copy link" }, model.Items);
            // The copy runs on an MTA thread, yet the link reaches the clipboard once the test
            // pumps messages.
            var copy = new Thread(() => ctl.Browser.MenuHandler.OnContextMenuCommand(ctl.Browser, null, null, new Params { LinkUrl = "https://a.com/copy" }, (CefMenuCommand)26506, CefEventFlags.None));
            copy.SetApartmentState(ApartmentState.MTA);
            copy.Start();
            copy.Join();
            PumpUntil(() => Clipboard.GetText() == "https://a.com/copy");
            ctl.ContextMenuStrip = null;
            ctl.Browser.MenuHandler.OnBeforeContextMenu(ctl.Browser, null, null, new Params(), model);
            // With no strip, the model is cleared and no menu shows.
            Assert.Empty(model.Items);
        }

        [Fact]
        public async System.Threading.Tasks.Task RepositoryCallsOnlyPlainMethodsOfTheLastRegisteredObject()
        {
            var repo = new MenuObjectRepository();
            // With no object registered, the call throws ArgumentNullException, as does the call
            // to the virtual Skipped.
            await Assert.ThrowsAsync<ArgumentNullException>(() => repo.TryCallMethodAsync("Close", null));
            var target = new MenuTarget();
            repo.Register("m", target);
            await Assert.ThrowsAsync<ArgumentNullException>(() => repo.TryCallMethodAsync("Skipped", null));
            // Too many arguments returns true but calls nothing. After UnRegister, the call
            // returns false.
            Assert.True(await repo.TryCallMethodAsync("Open", new object[] { "a", "b", "too many" }));
            Assert.Empty(target.Calls);
            repo.UnRegister("m");
            Assert.False(await repo.TryCallMethodAsync("Close", null));
        }

        [Fact]
        public void PageMessagesReachOnSendMessageAndItsEvent()
        {
            // Both bound objects forward to OnSendMessage, in page order.
            var page = Page("m.html", "<script>cbJsObj.SendMessage('hi'); jsObj.SendMessage_(\"there\");</script>");
            var ctl = Tab();
            var messages = new List<string>();
            ctl.SendMessageEvent += (s, m) => messages.Add(m);
            ctl.LoadUrl(page);
            PumpUntil(() => messages.Count == 2);
            Assert.Equal(new[] { "hi", "there" }, messages);
        }

        [Fact]
        public void PopupLoadsInTheSameBrowser()
        {
            var page = Page("p.html", "popup");
            var ctl = Tab();
            var log = Record(ctl);
            var noJavascriptAccess = false;
            // In the default control OnBeforePopup returns true, so no new window opens, and the
            // popup's URL loads in the same browser.
            Assert.True(ctl.Browser.LifeSpanHandler.OnBeforePopup(ctl.Browser, null, null, page, "_blank", WindowOpenDisposition.NewForegroundTab, true, null, null, null, ref noJavascriptAccess, out var newBrowser));
            PumpUntil(() => log.Contains("done"));
            Assert.Contains("navigated " + page + " 200", log);
        }

        [Fact]
        public void OtherWindowPopupsAreCancelledOrAllowedAndDialogsKeepTheDefault()
        {
            Assert.True(Engine.Ready);
            var noJavascriptAccess = false;
            foreach (var cancel in new[] { true, false })
            {
                var ctl = new CefWebBrowser("", cancel, false);
                // With used_window false, the return value follows cancel_popup and nothing loads
                // here, so Address stays null.
                Assert.Equal(cancel, ctl.Browser.LifeSpanHandler.OnBeforePopup(ctl.Browser, null, null, "https://a.com", "", WindowOpenDisposition.NewForegroundTab, true, null, null, null, ref noJavascriptAccess, out var newBrowser));
                Assert.Null(ctl.Browser.Address);
            }
            var suppress = false;
            // Returning false leaves JavaScript dialogs to the engine's default handling.
            Assert.False(Tab().Browser.JsDialogHandler.OnJSDialog(null, null, "", CefJsDialogType.Alert, "m", "", null, ref suppress));
        }

        [Fact]
        public void LogWritesDatedTabSeparatedLinesBetweenBanners()
        {
            Assert.True(Engine.Ready);
            // Each block after Close holds a start banner, the dated line and Close's end banner,
            // so two blocks give six non-empty lines.
            LogContext.Close();
            var start = File.Exists(LogFile()) ? File.ReadAllLines(LogFile()).Length : 0;
            LogContext.Log("first", "Fn", "File.cs");
            LogContext.Close();
            LogContext.Log("second", "Fn");
            LogContext.Close();
            var lines = File.ReadAllLines(LogFile()).Skip(start).Where(l => l.Length > 0).ToArray();
            Assert.Equal(6, lines.Length);
            Assert.StartsWith("Starting to write log on East 8 TimeZone:", lines[0]);
            Assert.Matches(@"^\d\d/\d\d \d\d:\d\d:\d\d\.\d{4}\tFile\.cs\tfirst\t\(Fn\)$", lines[1]);
            Assert.StartsWith("End to write log on", lines[2]);
            // A call without a file name leaves that tab-separated field empty.
            Assert.EndsWith("\t\tsecond\t(Fn)", lines[4]);
        }

        [Fact]
        public void PrimitiveExtensions()
        {
            Assert.True(" \t".IsEmpty());
            Assert.True("Hello World".ContainIgnoreCase("WORLD"));
            Assert.True("abc".EqualsIgnoreCase("ABC"));
            Assert.Equal("900150983cd24fb0d6963f7d28e17f72", "abc".md5());
            Assert.True("0123".IsDigit());
            Assert.Equal(42, "42".Convert2Int());
            Assert.Equal("https://a.com", "a.com".FormatUrl());
            // A Windows path becomes a file URI, with %20 decoded to a space.
            Assert.Equal("file:///C:/web/a b.html", @"C:\web\a%20b.html".FormatUrl());
            // Properties are copied by matching name, and the others are ignored.
            var copy = PrimitiveExtension.ConvertObject<Params>(new { LinkUrl = "x", Other = 1 });
            Assert.Equal("x", copy.LinkUrl);
        }

        [Fact]
        public void EdgeCasesOfTheHelpers()
        {
            Assert.False("abc".ContainIgnoreCase(""));
            Assert.False(((string)null).EqualsIgnoreCase(null));
            Assert.True("".IsDigit());
            Assert.False(((string)null).IsDigit());
            Assert.Equal(0, ((string)null).Convert2Int());
            // An overflowing number gives int.MinValue rather than throwing.
            Assert.Equal(int.MinValue, "99999999999".Convert2Int());
            // The escaped slashes are decoded, and the result gets https:, while a URL that
            // already has http is kept.
            Assert.Equal("https://host/a", "%2F%2Fhost/a".FormatUrl());
            Assert.Equal("http://a.com", "http://a.com".FormatUrl());
            Assert.Null(PrimitiveExtension.ConvertObject<Params>(null));
            // A property whose type does not match stays null.
            Assert.Null(PrimitiveExtension.ConvertObject<Params>(new { LinkUrl = 5 }).LinkUrl);
        }

        [Fact]
        public void IndentedJsonWriterPutsOneTokenALine()
        {
            var writer = new IndentedJsonWriter { IndentString = "  " };
            writer.WriteBeginObject();
            writer.WriteName("a");
            writer.WriteValue(1.5);
            writer.WriteName("b");
            writer.WriteBeginArray();
            writer.WriteValue(true);
            writer.WriteValue(null);
            writer.WriteEndArray();
            writer.WriteName("c");
            writer.WriteValue("x\"y");
            writer.WriteEndObject();
            // Each token sits on its own line, a name and a plain value share a line as "name":
            // value, and a bracket after a name starts the next line.
            Assert.Equal("{\n  \"a\": 1.5,\n  \"b\":\n  [\n    true,\n    null\n  ],\n  \"c\": \"x\\\"y\"\n}", writer.ToString().Replace("\r\n", "\n"));
        }

        [Fact]
        public void JsonWriterRules()
        {
            var writer = new JsonWriter();
            writer.WriteBeginArray();
            writer.WriteValue("a\nb");
            writer.WriteBeginObject();
            writer.WriteName("n");
            writer.WriteValue(-2);
            writer.WriteEndObject();
            writer.WriteEndArray();
            // Compact output: commas between items, a colon after a name, and the newline escaped
            // inside the string.
            Assert.Equal("[\"a\\nb\",{\"n\":-2}]", writer.ToString());
            // A name at top level is misplaced. The indented writer throws
            // ArgumentOutOfRangeException when closing with nothing open, and
            // ArgumentNullException for a null IndentString.
            Assert.Throws<InvalidOperationException>(() => writer.WriteName("top"));
            Assert.Throws<ArgumentOutOfRangeException>(() => new IndentedJsonWriter().WriteEndObject());
            Assert.Throws<ArgumentNullException>(() => new IndentedJsonWriter().IndentString = null);
            ((IDisposable)writer).Dispose();
            Assert.Throws<ObjectDisposedException>(() => writer.WriteValue(1));
        }
    }
}
