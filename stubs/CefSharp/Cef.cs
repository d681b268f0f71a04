// Stand-in for CefSharp (the Chromium engine): the CefSharp packages are not served here and the
// engine is a renderer, so it is not rebuilt. Only the engine set-up members CoreCefSharp uses.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Forms;

namespace CefSharp
{
    public enum LogSeverity { Default = 0, Verbose, Info, Warning, Error, Fatal, Disable = 99 }

    public interface IBrowserProcessHandler { }

    public class CommandLineArgDictionary : Dictionary<string, string>
    {
        public void Add(string key)
        {
            Add(key, string.Empty);
        }
    }

    public abstract class CefSettingsBase
    {
        public string BrowserSubprocessPath { get; set; }
        public int UncaughtExceptionStackSize { get; set; }
        public LogSeverity LogSeverity { get; set; }
        public string LogFile { get; set; }
        public string CachePath { get; set; }
        public string UserDataPath { get; set; }
        public bool PersistSessionCookies { get; set; }
        public bool PersistUserPreferences { get; set; }
        public string Locale { get; set; }
        public bool MultiThreadedMessageLoop { get; set; }
        public int RemoteDebuggingPort { get; set; }
        public CommandLineArgDictionary CefCommandLineArgs { get; } = new CommandLineArgDictionary();

        public void DisableGpuAcceleration()
        {
            CefCommandLineArgs["disable-gpu"] = "1";
        }
    }

    public static class CefSharpSettings
    {
        public static bool FocusedNodeChangedEnabled { get; set; }
        public static bool SubprocessExitIfParentProcessClosed { get; set; }
        public static bool ConcurrentTaskExecution { get; set; }
        public static bool ShutdownOnExit { get; set; } = true;
    }

    /// <summary>
    /// The engine is initialised once per process; Initialize records the settings it was given.
    /// </summary>
    public static class Cef
    {
        public static bool IsInitialized { get; private set; }
        public static bool IsShutdown { get; private set; }
        /// <summary>
        /// A fixed text, where CefSharp reports the version of the bundled engine.
        /// </summary>
        public static string CefVersion => "stand-in";
        /// <summary>Stand-in only: the settings passed to Initialize.</summary>
        public static CefSettingsBase Settings { get; private set; }

        /// <summary>
        /// Only records the settings and sets the flags. performDependencyCheck and
        /// browserProcessHandler are ignored, while CefSharp checks the engine's files when asked
        /// and starts the engine.
        /// </summary>
        public static bool Initialize(CefSettingsBase settings, bool performDependencyCheck, IBrowserProcessHandler browserProcessHandler)
        {
            if (IsInitialized || IsShutdown)
                throw new Exception("CEF can only be initialized once per process.");
            Settings = settings;
            if (CefSharpSettings.ShutdownOnExit)
                Application.ApplicationExit += (s, e) => Shutdown();
            return IsInitialized = true;
        }

        /// <summary>
        /// Only flips the flags; CefSharp also shuts the engine and its browsers down.
        /// </summary>
        public static void Shutdown()
        {
            if (IsInitialized)
            {
                IsInitialized = false;
                IsShutdown = true;
            }
        }

        /// <summary>
        /// These three are empty in this stub. In CefSharp they set the process's DPI awareness and
        /// track or wait for open browsers to close.
        /// </summary>
        public static void EnableHighDPISupport() { }
        public static void EnableWaitForBrowsersToClose() { }
        public static void WaitForBrowsersToClose() { }
    }

    public interface IRequestContext
    {
        string CachePath { get; }
    }

    public class RequestContext : IRequestContext
    {
        public string CachePath { get; private set; }

        /// <summary>A context sharing the storage of <paramref name="otherRequestContext"/>.</summary>
        public RequestContext(IRequestContext otherRequestContext)
        {
            CachePath = otherRequestContext?.CachePath;
        }

        private RequestContext() { }

        public static RequestContextBuilder Configure()
        {
            return new RequestContextBuilder();
        }

        internal static RequestContext Create(string cachePath)
        {
            return new RequestContext { CachePath = cachePath };
        }
    }

    public class RequestContextBuilder
    {
        private string m_cachePath;

        public RequestContextBuilder WithCachePath(string cachePath)
        {
            m_cachePath = cachePath;
            return this;
        }

        public IRequestContext Create()
        {
            return RequestContext.Create(m_cachePath);
        }
    }
}

namespace CefSharp.Core
{
    public static class ObjectFactory
    {
        public static RequestContextBuilder ConfigureRequestContext()
        {
            return new RequestContextBuilder();
        }
    }
}

namespace CefSharp.WinForms
{
    public class CefSettings : CefSettingsBase { }
}

namespace CefSharp.Internals
{
    /// <summary>
    /// Ends this process a second after the process <c>parentProcessId</c> has exited.
    /// </summary>
    public static class ParentProcessMonitor
    {
        public static void StartMonitorTask(int parentProcessId)
        {
            Task.Factory.StartNew(() =>
            {
                // Polled: Mono's WaitForExit returns at once for a process that is not a child.
                try
                {
                    using (var parent = Process.GetProcessById(parentProcessId))
                        while (!parent.HasExited)
                            Thread.Sleep(1000);
                }
                catch (Exception ex)
                {
                    Debug.WriteLine(ex);
                }
                Task.Delay(1000).Wait();
                Environment.Exit(0);
            }, TaskCreationOptions.LongRunning);
        }
    }
}
