// Stand-in for the phones and the cloud service AirClient talks to: the account's devices, QR
// binding, SOS (remote support) codes, each device's storage, USB and nearby devices, store banners
// and the unread-message and settings pushes. Only quameVik.Android's classes call it.
//
// Data folder: appSettings "DeviceHostDataFolder" in AirClient.exe.config (a relative path is taken
// from the exe's folder; default "DeviceHostData" beside the exe). Records are text files of
// key=value lines. The folder is polled once a second, so a person can drive it by hand:
//   devices/<id>/device.txt   a bound device: name, remark, model, platform (Android|iOS),
//                             online (true|false), user, client, sos
//   devices/<id>/storage/     the device's storage: deletes act here, pushed files land here
//   devices/<id>/screen.png   the device's screen, as its remote-control window shows it
//   devices/<id>/tasks/<task>.txt   task lists sent to the device: type, status, time, count, file
//                             (last path) lines, an empty line, then one path a line
//   devices/<id>/picked       paths picked on the phone for the client, one a line; taken (removed)
//                             by the client's add-from-device guide; an empty file cancels it
//   pending/<token>           a device waiting to be bound by that QR token (keys as device.txt;
//                             id=<id> optional, else the token is the id)
//   usb/<id>                  a USB device plugged in: name, serial, vendor, product, access
//                             (false: no access), debug (false: USB debugging is off); delete the
//                             file to unplug it, edit it to change its state
//   nearby/<id>               a nearby device: name, model, platform, online
//   messages/<any>            type=<AirUnreadMsgType>, count=<n>: pushed as unread messages, then removed
//   settings/<name>           the file's text is the new value: pushed as a settings change, then removed
//   store/<any>.png           a banner image of the store config
using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using System.Linq;
using System.Threading;

namespace DeviceHost
{
    /// <summary>One record: its id (file or folder name) and its key=value lines.</summary>
    public class DeviceRecord
    {
        public string Id;
        public Dictionary<string, string> Values = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);

        /// <summary>A missing key reads as "".</summary>
        public string this[string key]
        {
            get { string v; return Values.TryGetValue(key, out v) ? v : ""; }
            set { Values[key] = value ?? ""; }
        }
    }

    public static class Host
    {
        public const string AccountId = "local";
        private static readonly object locker = new object();
        private static readonly object fileLocker = new object();
        private static Timer timer;
        private static Dictionary<string, string> usbSeen = new Dictionary<string, string>();
        private static string devicesStamp;

        /// <summary>A USB device plugged in (true) or out (false).</summary>
        public static event Action<DeviceRecord, bool> UsbChanged;
        public static event Action<DeviceRecord> UsbStateChanged;
        public static event Action<string, int> UnreadMessages;
        public static event Action<string, string> SettingChanged;
        public static event Action DevicesChanged;

        private static string dataFolder;

        /// <summary>The data folder; setting it (tests do) overrides the config.</summary>
        public static string DataFolder
        {
            set { dataFolder = value; }
            get
            {
                if (dataFolder != null) return dataFolder;
                string folder = ConfigurationManager.AppSettings["DeviceHostDataFolder"];
                if (string.IsNullOrEmpty(folder)) folder = "DeviceHostData";
                return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, folder));
            }
        }

        private static string Dir(params string[] parts)
        {
            string path = Path.Combine(new[] { DataFolder }.Concat(parts).ToArray());
            Directory.CreateDirectory(path);
            return path;
        }

        /// <summary>Starts polling the data folder; later calls do nothing.</summary>
        public static void Start()
        {
            lock (locker)
            {
                if (timer != null) return;
                devicesStamp = DevicesStamp();
                timer = new Timer(_ => Poll(), null, 0, 1000);
            }
        }

        /// <summary>Stops polling the data folder.</summary>
        public static void Stop()
        {
            lock (locker)
            {
                if (timer != null) timer.Dispose();
                timer = null;
            }
        }

        public static DeviceRecord Parse(string text, string id)
        {
            var r = new DeviceRecord { Id = id };
            foreach (string line in text.Split('\n'))
            {
                int i = line.IndexOf('=');
                if (i > 0) r[line.Substring(0, i).Trim()] = line.Substring(i + 1).Trim();
            }
            return r;
        }

        private static DeviceRecord Read(string file, string id)
        {
            return Parse(File.Exists(file) ? File.ReadAllText(file) : "", id);
        }

        private static List<DeviceRecord> List(string dir)
        {
            return Directory.GetFiles(Dir(dir)).Select(f => Read(f, Path.GetFileName(f))).ToList();
        }

        public static List<DeviceRecord> GetDevices()
        {
            return Directory.GetDirectories(Dir("devices")).Select(d => Read(Path.Combine(d, "device.txt"), Path.GetFileName(d))).ToList();
        }

        public static List<DeviceRecord> GetUsbDevices() { return List("usb"); }

        public static List<DeviceRecord> GetNearbyDevices() { return List("nearby"); }

        public static List<byte[]> GetBanners()
        {
            return Directory.GetFiles(Dir("store")).OrderBy(f => f).Select(File.ReadAllBytes).ToList();
        }

        public static void SaveDevice(DeviceRecord r)
        {
            lock (fileLocker) File.WriteAllLines(Path.Combine(Dir("devices", r.Id), "device.txt"), r.Values.Select(kv => kv.Key + "=" + kv.Value));
        }

        /// <summary>Sets one key of a bound device's record, keeping the others as the file has them.</summary>
        public static void SetValue(string id, string key, string value)
        {
            lock (fileLocker)
            {
                DeviceRecord r = Read(Path.Combine(Dir("devices", id), "device.txt"), id);
                r[key] = value;
                SaveDevice(r);
            }
        }

        public static string StorageFolder(string id) { return Dir("devices", id, "storage"); }

        /// <summary>The device's screen image (devices/id/screen.png); null when it has none.</summary>
        public static byte[] GetScreen(string id)
        {
            string file = Path.Combine(DataFolder, "devices", id, "screen.png");
            return File.Exists(file) ? File.ReadAllBytes(file) : null;
        }

        /// <summary>Binds the device waiting under pending/token to the account; null for an unknown token.</summary>
        public static DeviceRecord BindDevice(string token)
        {
            if (string.IsNullOrEmpty(token) || token.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0) return null;
            string file = Path.Combine(Dir("pending"), token);
            if (!File.Exists(file)) return null;
            DeviceRecord r = Read(file, null);
            r.Id = r["id"] != "" ? r["id"] : token;
            r.Values.Remove("id");
            if (r["online"] == "") r["online"] = "true";
            if (r["user"] == "") r["user"] = AccountId;
            SaveDevice(r);
            StorageFolder(r.Id);
            File.Delete(file);
            return r;
        }

        /// <summary>The device's remote support code; a new nine-digit code is handed out the first time.</summary>
        public static string GetSosCode(string id)
        {
            lock (fileLocker)
            {
                string code = Read(Path.Combine(Dir("devices", id), "device.txt"), id)["sos"];
                if (code == "") SetValue(id, "sos", code = new Random().Next(100000000, 999999999).ToString());
                return code;
            }
        }

        /// <summary>Maps a path on the phone ("/sdcard/a.jpg", "DCIM\a.jpg") into the device's storage folder.</summary>
        private static string StoragePath(string id, string devicePath)
        {
            string root = StorageFolder(id);
            string full = Path.GetFullPath(Path.Combine(root, devicePath.Replace('\\', '/').TrimStart('/')));
            if (!full.StartsWith(root)) throw new ArgumentException("Outside the device's storage: " + devicePath);
            return full;
        }

        /// <summary>Deletes a file, or a folder: its whole tree when recursive, else only its files. False when nothing is there.</summary>
        public static bool Delete(string id, string devicePath, bool isFolder, bool recursive)
        {
            string path = StoragePath(id, devicePath);
            if (isFolder || Directory.Exists(path))
            {
                if (!Directory.Exists(path)) return false;
                if (recursive) Directory.Delete(path, true);
                else foreach (string f in Directory.GetFiles(path)) File.Delete(f);
                return true;
            }
            if (!File.Exists(path)) return false;
            File.Delete(path);
            return true;
        }

        /// <summary>Stores a task list on the device; a path that is a file on this computer is copied into the storage.</summary>
        public static void AddTaskList(string id, string taskId, string type, IList<string> paths)
        {
            var lines = new List<string> { "type=" + type, "status=Complete", "time=" + DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"), "count=" + paths.Count, "file=" + paths.LastOrDefault(), "" };
            foreach (string p in paths)
            {
                lines.Add(p);
                if (File.Exists(p)) File.Copy(p, Path.Combine(StorageFolder(id), Path.GetFileName(p)), true);
            }
            if (string.IsNullOrEmpty(taskId)) taskId = DateTime.Now.Ticks.ToString();
            File.WriteAllLines(Path.Combine(Dir("devices", id, "tasks"), taskId + ".txt"), lines);
        }

        /// <summary>The device's task lists: type, status, time, count, file (the last path).</summary>
        public static List<DeviceRecord> GetTasks(string id)
        {
            return Directory.GetFiles(Dir("devices", id, "tasks"), "*.txt").OrderBy(File.GetCreationTimeUtc)
                .Select(f => Parse(string.Join("\n", File.ReadLines(f).TakeWhile(l => l != "")), Path.GetFileNameWithoutExtension(f))).ToList();
        }

        /// <summary>The paths of one of the device's task lists, in the order sent.</summary>
        public static List<string> GetTaskPaths(string id, string taskId)
        {
            return File.ReadLines(Path.Combine(Dir("devices", id, "tasks"), taskId + ".txt")).SkipWhile(l => l != "").Skip(1).ToList();
        }

        /// <summary>The paths picked on the phone for the client (devices/id/picked), taken once: the file is removed; null while there is none.</summary>
        public static List<string> TakePickedPaths(string id)
        {
            string file = Path.Combine(Dir("devices", id), "picked");
            if (!File.Exists(file)) return null;
            List<string> paths = File.ReadAllLines(file).Select(l => l.Trim()).Where(l => l != "").ToList();
            File.Delete(file);
            return paths;
        }

        public static void DeleteTask(string id, string taskId)
        {
            File.Delete(Path.Combine(Dir("devices", id, "tasks"), Path.GetFileName(taskId) + ".txt"));
        }

        private static string DevicesStamp()
        {
            return string.Join("|", Directory.GetDirectories(Dir("devices")).Select(d => d + File.GetLastWriteTimeUtc(Path.Combine(d, "device.txt")).Ticks));
        }

        private static void Poll()
        {
            if (!Monitor.TryEnter(locker)) return;
            try
            {
                var now = Directory.GetFiles(Dir("usb")).ToDictionary(f => Path.GetFileName(f), File.ReadAllText);
                foreach (var kv in now)
                {
                    string old;
                    if (!usbSeen.TryGetValue(kv.Key, out old)) UsbChanged?.Invoke(Parse(kv.Value, kv.Key), true);
                    else if (old != kv.Value) UsbStateChanged?.Invoke(Parse(kv.Value, kv.Key));
                }
                foreach (var kv in usbSeen.Where(kv => !now.ContainsKey(kv.Key))) UsbChanged?.Invoke(Parse(kv.Value, kv.Key), false);
                usbSeen = now;

                string stamp = DevicesStamp();
                if (stamp != devicesStamp)
                {
                    devicesStamp = stamp;
                    DevicesChanged?.Invoke();
                }
                foreach (string f in Directory.GetFiles(Dir("messages")))
                {
                    DeviceRecord r = Read(f, null);
                    File.Delete(f);
                    int count;
                    int.TryParse(r["count"], out count);
                    UnreadMessages?.Invoke(r["type"], count);
                }
                foreach (string f in Directory.GetFiles(Dir("settings")))
                {
                    string value = File.ReadAllText(f).Trim();
                    File.Delete(f);
                    SettingChanged?.Invoke(Path.GetFileName(f), value);
                }
            }
            catch (IOException)
            {
                // A file still being written is read again on the next poll.
            }
            finally
            {
                Monitor.Exit(locker);
            }
        }
    }
}
