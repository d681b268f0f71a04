/*
 * Sets up the process-wide CEF runtime once. InitializedSettings checks for the subprocess
 * executable, its locales folder and en-US.pak, and points LogContext at a dated file. It creates
 * the cache and user data folders, picks a locale and hands a CefSettings object to
 * InitialCefSettings, which adds command-line switches and calls Cef.Initialize. Static fields
 * carry state between calls: m_shutdownOnExit decides whether Shutdown stops CEF itself, and
 * m_AppPath locates the debug.log deleted on exit. InitializeSettings is a shorter variant with a
 * different folder layout and no file checks.
 */
using System;
using System.Diagnostics;
using System.Diagnostics.CodeAnalysis;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using CefSharp;
using CefSharp.Internals;
using CefSharp.Core;
using CefSharp.WinForms;
using CefLogSeverity = CefSharp.LogSeverity;

namespace quameVik.CoreCefSharp
{
    public static class CefSharpSetting
    {
        /// <summary>
        /// Set only when InitialCefSettings receives a positive debugging port; otherwise it stays
        /// 0.
        /// </summary>
        internal static int RemoteDebugPort = 0;
        private static string m_AppPath;
        /// <summary>
        /// Copy of Cef.IsInitialized, taken at the end of InitializedSettings; InitializeSettings
        /// does not update it.
        /// </summary>
        internal static bool CefIsInitialized = false;

        /// <summary>
        /// Assigned only by InitializedSettings, to parentPath\Cache, and only when CEF was not yet
        /// initialised.
        /// </summary>
        internal static string Cache_Path;
        /// <summary>
        /// Mirrors CefSharpSettings.ShutdownOnExit; while true, Shutdown skips its own
        /// WaitForBrowsersToClose and Cef.Shutdown calls.
        /// </summary>
        private static bool m_shutdownOnExit = true;
        /// <summary>
        /// Must be set before initialisation; when true, InitialCefSettings disables web security
        /// and adds the leak detection, crash-on-failure and precise memory info switches.
        /// </summary>
        public static bool IsDebugSetting = false;

        /// <summary>
        /// Overwritten by InitializedSettings with CoreCefSharp.dll's file version, or with an
        /// empty string if reading it fails.
        /// </summary>
        public static string CefSharpVersion = "1.0.6.0";
        public static bool IsWebRTC = true;
        /// <summary>
        /// Creates the folder if missing and swallows any error, so callers cannot tell whether the
        /// folder exists afterwards.
        /// </summary>
        internal static void CreateCefUserDataPath(String cef_user_path)
        {
            if (!Directory.Exists(cef_user_path))
            {
                try
                {
                    Directory.CreateDirectory(cef_user_path);
                }
                catch
                {
                }
            }
        }

        /// <summary>
        /// Creates the cache folder, the user data folder and a WidevineCdm subfolder under user
        /// data, each through the error-swallowing helper.
        /// </summary>
        private static void CreateCefSharpCachPath(string cache_path, string user_data)
        {
            CreateCefUserDataPath(cache_path);
            CreateCefUserDataPath(user_data);
            CreateCefUserDataPath(Path.Combine(user_data, "WidevineCdm\\4.10.2710.0"));
        }

        /// <summary>
        /// Reads CoreCefSharp.dll's version from the given folder, or from the current directory
        /// when the folder is empty; any failure returns an empty string.
        /// </summary>
        private static string GetFileVersion(string browserSubprocessFolder = "")
        {
            try
            {
                string filepath;
                if (browserSubprocessFolder.IsEmpty())
                    filepath = Path.GetFullPath("CoreCefSharp.dll");
                else
                    filepath = Path.Combine(browserSubprocessFolder, "CoreCefSharp.dll");
                return FileVersionInfo.GetVersionInfo(filepath).FileVersion;
            }
            catch { }
            return string.Empty;
        }


        /// <summary>
        /// Switches are added inside a try, so a throwing Add is only logged and leaves every later
        /// switch unset. The global CefSharpSettings flags are then set. If BrowserSubprocessPath
        /// is empty or the file is absent, a message box is shown and the method returns without
        /// calling Cef.Initialize.
        /// </summary>
        private static void InitialCefSettings(CefSharp.WinForms.CefSettings settings, bool crashingDialog = false,
            int debuggingPort = 0)
        {
            try
            {
                // Default text encoding is UTF-8, and the device scale factor is pinned at 1
                // whatever the display DPI.
                settings.CefCommandLineArgs.Add("default-encoding", "UTF-8");
                settings.CefCommandLineArgs.Add("force-device-scale-factor", "1");
                settings.CefCommandLineArgs.Add("enable-begin-frame-scheduling", "1");

                
                settings.CefCommandLineArgs.Add("full-memory-crash-report", "1");

                // CEF runs its message loop on its own thread instead of being pumped by the
                // WinForms loop.
                settings.MultiThreadedMessageLoop = true;
                if (IsDebugSetting)
                {
                    settings.CefCommandLineArgs.Add("disable-web-security", "1");
                }
                settings.CefCommandLineArgs.Add("no-default-browser-check", "1");
                settings.CefCommandLineArgs.Add("disable-features", "WinUseBrowserSpellChecker");
                settings.CefCommandLineArgs.Add("origin-trial-disabled-features", "WebGPU");

                settings.CefCommandLineArgs.Add("allow-insecure-localhost", "1");
                settings.CefCommandLineArgs.Add("hide-scrollbars", "1");
                settings.CefCommandLineArgs.Add("disable-gesture-requirement-for-presentation", "1");
                settings.CefCommandLineArgs.Add("no-sandbox", "1");
                settings.CefCommandLineArgs.Add("disable-webgl", "1");
                settings.CefCommandLineArgs.Add("disable-vulkan-fallback-to-gl-for-testing", "1");
                settings.CefCommandLineArgs.Add("disable-highres-timer", "1");

                settings.CefCommandLineArgs.Add("enable-offline-auto-reload", "1");
                settings.CefCommandLineArgs.Add("enable-auto-reload", "1");

                if (IsWebRTC)
                {
                    settings.CefCommandLineArgs.Add("enable-webrtc-stun-origin", "1");
                    settings.CefCommandLineArgs.Add("enable-audio-debug-recordings-from-extension", "1");
                    settings.CefCommandLineArgs.Add("webrtc-event-logging", "1");
                    settings.CefCommandLineArgs.Add("enable-media-stream", "1");
                }
                else
                {
                    settings.CefCommandLineArgs.Add("disable-rtc-smoothness-algorithm", "1");
                    settings.CefCommandLineArgs.Add("disable-webrtc-encryption ", "1");
                    settings.CefCommandLineArgs.Add("disable-webrtc-hw-decoding", "1");
                    settings.CefCommandLineArgs.Add("disable-webrtc-hw-encoding", "1");
                    settings.CefCommandLineArgs.Add("disable-webrtc", "1");	
                    settings.CefCommandLineArgs.Add("enable-media-stream", "0");
                }

                settings.CefCommandLineArgs.Add("disable-legacy-window", "1");
                settings.CefCommandLineArgs.Add("ignore-unknown-auth-factors", "1");
                // V8 options go through one js-flags entry; max_old_space_size=2048 lets the
                // JavaScript old-space heap grow to 2048 MB.
                settings.CefCommandLineArgs.Add("--js-flags", "--max_old_space_size=2048");
                settings.CefCommandLineArgs.Add("disable-javascript-close-windows", "1");


                // Added as a bare flag with no value.
                if (crashingDialog)
                    settings.CefCommandLineArgs.Add("renderer-startup-dialog");


                settings.CefCommandLineArgs.Add("force-color-profile", "srgb");
                settings.CefCommandLineArgs.Add("timeout", "3000"); //设置 网络超时 时间，如果下载一个不存在的文件，如果不设置超时的话，渲染(Render)进程会停止响应
                settings.CefCommandLineArgs.Add("enable-fast-unload", "1");
                settings.CefCommandLineArgs.Add("disable-plugins", "1");
                settings.CefCommandLineArgs.Add("disable-plugins-discovery", "1");
                settings.CefCommandLineArgs.Add("disable-extensions", "1");
                settings.CefCommandLineArgs.Add("disable-extensions-file-access-check", "1");
                settings.CefCommandLineArgs.Add("disable-pdf-extension", "1");
                settings.CefCommandLineArgs.Add("disable-component-update", "1");
                settings.CefCommandLineArgs.Add("disable-partial-raster", "1");
                settings.CefCommandLineArgs.Add("autoplay-policy", "no-user-gesture-required");
                // Caps renderer processes at one, so every browser in this process shares a single
                // renderer.
                settings.CefCommandLineArgs.Add("renderer-process-limit", "1");
                settings.CefCommandLineArgs.Add("disable-renderer-backgrounding", "1");
                // Chromium reads this value in bytes, so the disk cache is capped at about 10 MB.
                settings.CefCommandLineArgs.Add("disk-cache-size", "10000000");
                settings.CefCommandLineArgs.Add("memory-pressure-thresholds", "moderate");
                settings.CefCommandLineArgs.Add("enable-aggressive-domstorage-flushing", "1");
                settings.CefCommandLineArgs.Add("disable-bundled-ppapi-flash", "1");
                settings.CefCommandLineArgs.Add("disable-in-process-stack-traces", "1");
                settings.CefCommandLineArgs.Add("font-cache-shared-handle", "1");

                //tell the cef that the first run dialog has already been suppressed so it can skip certain tasks. This greatly improves startup time
                settings.CefCommandLineArgs.Add("no-first-run", "1");

                if (debuggingPort > 0)
                {
                    settings.RemoteDebuggingPort = debuggingPort;
                    RemoteDebugPort = debuggingPort;
                }

                if (IsDebugSetting)
                {
                    settings.CefCommandLineArgs.Add("enable-leak-detection", "1");
                    settings.CefCommandLineArgs.Add("crash-on-failure", "1");
                    settings.CefCommandLineArgs.Add("enable-precise-memory-info", "1");
                }
                settings.CefCommandLineArgs.Add("Accept-Language", "zh-CN,zh;q=0.9");

                // Runs last inside the try, so an earlier exception leaves GPU acceleration
                // enabled.
                settings.DisableGpuAcceleration();
            }
            catch (System.Exception ex)
            {
                LogContext.Log(ex, "InitialCefSettings", "CefSharpSetting");
            }

            // These global flags are set even when adding switches failed, and they take effect
            // only because they precede Cef.Initialize.
            CefSharpSettings.FocusedNodeChangedEnabled = true;
            CefSharpSettings.SubprocessExitIfParentProcessClosed = true;
            CefSharpSettings.ConcurrentTaskExecution = true;

            string browserSubprocessPath = settings.BrowserSubprocessPath;
            if (browserSubprocessPath.IsEmpty())
            {
                MessageBox.Show("BrowserSubprocessPath cannot be null.", browserSubprocessPath, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            if (!File.Exists(browserSubprocessPath))
            {
                string errorDescription =
                    string.Format("The user does not have sufficient permissions to access the {0} file or not exist.",
                        browserSubprocessPath);
                MessageBox.Show(errorDescription, browserSubprocessPath, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            Cef.EnableHighDPISupport();
            // Runs with a dependency check and no browser process handler. Its bool result is not
            // used here, so callers read Cef.IsInitialized instead.
            Cef.Initialize(settings, performDependencyCheck: true, browserProcessHandler: null);
        }
        /// <summary>
        /// Returns whether CEF is initialised after the call. It returns false when the subprocess,
        /// locales folder or en-US.pak is missing, or when an exception occurs; the exception is
        /// shown in a message box. If CEF was already initialised, only the shutdown flag and
        /// logging are updated before it returns true.
        /// </summary>
        public static bool InitializedSettings(string browserSubprocessFolder = "", string logFolder = "",
           bool shutdownOnExit = true, CefLogSeverity severity = CefLogSeverity.Warning,
           bool crashingDialog = false, int debuggingPort = 0)
        {
            try
            {
                m_shutdownOnExit = shutdownOnExit;
                ParentProcessMonitor.StartMonitorTask(System.Diagnostics.Process.GetCurrentProcess().Id);
                DateTime dtNow = DateTime.Now;

                // Log root rule: an empty logFolder gives CommonApplicationData\CefSharp. A folder
                // failing the ContainIgnoreCase("CefSharp") test gets a CefSharp subfolder; for
                // example, D:\logs becomes D:\logs\CefSharp. Any other folder is used as is.
                string parentPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData);
                if (String.IsNullOrEmpty(logFolder))
                {
                    parentPath = Path.Combine(parentPath, "CefSharp");   //镙氷设置为log日志文件存放的集中处理目录，包括：“当前程/CefSharp”和“CefSharp.Log.[YYYYMMdd].log”
                }
                else if (!logFolder.ContainIgnoreCase("CefSharp"))
                {
                    parentPath = Path.Combine(logFolder, "CefSharp");
                }
                else
                    parentPath = logFolder;

                CreateCefUserDataPath(parentPath);

                string subprocessPath;
                //判断执行目录下 CefSharp.BrowserSubprocess.exe 是否存在，以确定是否在执行目录下提供此文件
                if (String.IsNullOrEmpty(browserSubprocessFolder))
                    subprocessPath = Path.GetFullPath("CefSharp.BrowserSubprocess.exe");
                else
                    subprocessPath = Path.Combine(browserSubprocessFolder, "CefSharp.BrowserSubprocess.exe");
                // A missing subprocess ends setup with a message box and false before LogContext
                // is pointed at a file.
                if (!File.Exists(subprocessPath))
                {
                    MessageBox.Show("The user does not have sufficient permissions to access the " + subprocessPath + " file or not exist.", subprocessPath, MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return false;
                }
                // The subprocess's folder is where the locales and the debug.log deleted by
                // Shutdown are looked up.
                m_AppPath = Path.GetDirectoryName(subprocessPath);
                //locales 在当前目录下必须存在，否则报找不到文件错误（考虑容错性最好能兼容指定目录下的locales）
                var locales_path = Path.Combine(m_AppPath, "locales");
                if (!Directory.Exists(locales_path))
                {
                    MessageBox.Show("The user does not have sufficient permissions to access the " + locales_path + " directory or not exist.", locales_path, MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return false;
                }
                // en-US.pak is required because en-US is the fallback locale chosen below.
                if (!File.Exists(Path.Combine(locales_path, "en-US.pak")))
                {
                    MessageBox.Show("en-US.pakfile does not exist in " + locales_path + " directory", locales_path, MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return false;
                }

                // The date part comes from LogContext.ConvertToEast8Time, giving a file name of
                // the form CefSharp.yyyyMMdd.log under parentPath.
                var log_file_path = String.Format("{0}\\CefSharp.{1:yyyyMMdd}.log", parentPath, LogContext.ConvertToEast8Time(DateTime.Now));  //最终的日志文件名，可用来查
                
                LogContext._log_path = parentPath; //是日志文件的存放目录
                LogContext.SetLogFileName(log_file_path);  //只是左右LogContext.Log()储存文件名
                LogContext.Log(subprocessPath, "InitializeSettings");
                CefSharpVersion = GetFileVersion(browserSubprocessFolder);  //CoreCefSharp.dll的版本
                LogContext.Log(("CoreCefSharp.dll Ver:" + CefSharpVersion) + ($", [Cef:{Cef.CefVersion}]"), "InitializeSettings");

                // Set on every call, including when CEF is already initialised.
                CefSharpSettings.ShutdownOnExit = shutdownOnExit;
				//此方法仅在应用程序关闭之前等待浏览器关闭 CefSharpSettings.ShutdownOnExit = false。
				//它不关闭和销毁浏览器实例。此方法必须在用于使窗口最小化/不可见之前调用。
                if (!Cef.IsInitialized)
                {
                    
                    Cef.EnableWaitForBrowsersToClose();
                    // Three folders under parentPath: CEF\User Data, which is created but not
                    // handed to CefSettings, then User Data and Cache, which are.
                    var cef_user_data_path = parentPath + @"\CEF\User Data";
                    var user_data_path = parentPath + @"\User Data";
                    var cachepath = parentPath + "\\Cache";
                    Cache_Path = cachepath;
                    CreateCefSharpCachPath(cachepath, user_data_path); //创建CefSharpCachPath及下级目录
                    CreateCefUserDataPath(cef_user_data_path);  //Cef的User Data目录，可以不需要创建，除非Cef浏览器在单独运行
                    CreateCefUserDataPath(cef_user_data_path + "\\WidevineCdm\\4.10.2710.0");

                    var debug_log_path = String.Format("{0}\\Cef\\Cef.Debug.{1:yyyyMMdd}.log", parentPath, LogContext.ConvertToEast8Time(DateTime.Now));
                    // UncaughtExceptionStackSize 10 captures up to 10 stack frames for uncaught
                    // JavaScript exceptions, and the CEF debug log goes to a dated file under
                    // parentPath\Cef.
                    var settings = new CefSharp.WinForms.CefSettings
                    {
                        BrowserSubprocessPath = subprocessPath,
                        UncaughtExceptionStackSize = 10,
                        LogSeverity = severity,
                        LogFile = debug_log_path,
                            CachePath = cachepath,
                        UserDataPath = user_data_path,	//设置为空，将使用默认目录 USERPROFILE%\Local Settings\Application Data\CefSharp\User Data | HOME またはHOMEDRIVE\HOMEPATH \CefSharp\User Data 多用户模式设为 ALLUSERSPROFILE。
                        PersistSessionCookies = true, // 如果手动清除缓存,会导致登陆信息也被清除掉
                        PersistUserPreferences = true,
                    };
                    try
                    {
                        // The locale is the current culture when its .pak file exists. Otherwise
                        // zh-SG, zh-Hans-MO and zh-Hans-HK map to zh-CN and everything else to
                        // en-US; for example, fr-FR without fr-FR.pak gets en-US.
                        var curr_lang = System.Globalization.CultureInfo.CurrentCulture.Name;
                        //有当期语言对应的locales，就取，否则就默认
                        if (File.Exists(Path.Combine(m_AppPath, $"locales\\{curr_lang}.pak")))
                        {
                            settings.Locale = curr_lang;
                        }
                        else if (new[] { "zh-SG", "zh-Hans-MO", "zh-Hans-HK" }.Any(a => a.Equals(curr_lang ?? "", StringComparison.OrdinalIgnoreCase)))
                        {
                            settings.Locale = "zh-CN";
                        }
                        else
                        {
                            settings.Locale = "en-US";
                        }
                    }
                    catch
                    {
                        // Any failure while probing the culture falls back to en-US.
                        settings.Locale = "en-US";
                    }
                    //初始化，须要在实例化浏览器前调用 创建缓存
                    //此处生成的cache_path（_requestcontext.CachePath），如果改变了，在Close控件和重新初始化浏览器时可能会导致死循环
                    ObjectFactory.ConfigureRequestContext().WithCachePath(cachepath);
                    // Cef.Initialize happens inside this call; if it returns early on a failed
                    // check, CefIsInitialized below ends up false.
                    InitialCefSettings(settings, crashingDialog, debuggingPort);//Cef.Initialize 
                }
                LogContext.LogTimeDifference(dtNow, $"InitializedSettings()>>>IsInitialized:{CefSharp.Cef.IsInitialized}");
                CefIsInitialized = Cef.IsInitialized;
                return CefIsInitialized;
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.ToString(), "CefSharpSetting.Initializing", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            return false;
        }

        /// <summary>
        /// Stops CEF itself only when ShutdownOnExit was turned off and CEF is running and not
        /// already shut down, waiting for browsers to close first. It always closes LogContext,
        /// then deletes debug.log beside the subprocess, ignoring failures. Deletion is skipped
        /// while m_AppPath is empty.
        /// </summary>
        public static void Shutdown()
        {
            try
            {
                if (!m_shutdownOnExit && Cef.IsInitialized && !Cef.IsShutdown)
                {
                    Cef.WaitForBrowsersToClose();
                    Cef.Shutdown();
                }
            }
            catch (Exception ex)
            {
                LogContext.Log(ex, "Shutdown", "CefSharpSetting");
            }
            LogContext.Close();
            if (string.IsNullOrEmpty(m_AppPath))
                return;
            //退出时清空 debug.log
            var debug_log = Path.Combine(m_AppPath, "debug.log");
            if (File.Exists(debug_log))
            {
                try
                {
                    File.Delete(debug_log);
                }
                catch { }
            }
        }

        /// <summary>
        /// Alternative setup: logfolder is used as given, or else CommonApplicationData\CefSharp,
        /// and the cache defaults to appPath\CefSharp\Cache. The subprocess comes from the current
        /// directory without existence checks, and the log level is Error. Dates use local time. It
        /// does not set m_AppPath, Cache_Path, CefIsInitialized, m_shutdownOnExit or
        /// LogContext._log_path.
        /// </summary>
        internal static void InitializeSettings(string pathcache = "", string locale = "", string logfolder = "")
        {
            DateTime dtNow = DateTime.Now;
            string appPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData);
            if (!logfolder.IsEmpty())
            {
                appPath = logfolder;
            }
            else
                appPath = Path.Combine(appPath, "CefSharp");
            string default_path = Path.Combine(appPath, @"CEF\User Data\WidevineCdm\4.10.2710.0");

            string cachepath = pathcache;
            if (pathcache.IsEmpty())
            {
                cachepath = Path.Combine(appPath, @"CefSharp\Cache");
            }

            // The whole setup, including naming the log file, is skipped when CEF is already
            // initialised.
            if (!Cef.IsInitialized)
            {
                Cef.EnableWaitForBrowsersToClose();
                string debug_log_path = Path.Combine(appPath, $"Cef\\Cef.Debug.{DateTime.Now:yyyyMMdd}.log");
                var settings = new CefSharp.WinForms.CefSettings
                {
                    BrowserSubprocessPath = Path.GetFullPath("CefSharp.BrowserSubprocess.exe"),
                    UncaughtExceptionStackSize = 10,
                    LogSeverity = LogSeverity.Error,
                    LogFile = debug_log_path
                };
                // An empty locale leaves CefSettings.Locale at its default.
                if (!locale.IsEmpty())
                {
                    settings.Locale = locale;
                }
                LogContext.SetLogFileName(Path.Combine(appPath, $@"CefSharp\CefSharp.Log.{DateTime.Now:yyyyMMdd}.log"));
                LogContext.Log(settings.BrowserSubprocessPath, "InitializeSettings");
                string default_user_data_path = Path.Combine(appPath, @"CefSharp\User Data");
                CreateCefSharpCachPath(cachepath, default_user_data_path);
                settings.CachePath = cachepath;
                settings.UserDataPath = default_user_data_path;
                InitialCefSettings(settings);
                // This folder is created after Cef.Initialize, whereas InitializedSettings creates
                // its folders first.
                CreateCefUserDataPath(default_path);
            }
            LogContext.LogTimeDifference(dtNow, ">>>InitializeSettings");
        }

    }
}
