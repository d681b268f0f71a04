/*
 * String, URL and size helpers used across the browser wrapper. Many return a fixed fallback
 * instead of throwing on null, empty or unparsable input: false, an empty string, int.MinValue or
 * a random GUID. FormatUrl combines IsFileUrl, FileToUrl and the case-insensitive prefix check to
 * turn a file path or bare host into a full URL.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.Threading.Tasks;
using System.Web;
using System.Reflection;
using System.Security.Cryptography;
using CefSharp;
using CefSharp.WinForms;

namespace quameVik.CoreCefSharp {
    public static class PrimitiveExtension {
        #region String Helper
        /// <summary>
        /// Whitespace-only also counts as empty, e.g. "  " returns true.
        /// </summary>
        public static bool IsEmpty(this string value) {
            if (value == null || value.Length == 0) {
                return true;
            }

            return String.IsNullOrWhiteSpace(value);
        }

        public static bool IsNotEmpty(this string value) {
            return !value.IsEmpty();
        }

        /// <summary>
        /// Both sides are lowercased with the invariant culture; an empty second string returns
        /// false even though every string contains "".
        /// </summary>
        public static bool ContainIgnoreCase(this string firstString, string secondString) {
            if (firstString == null || firstString.Length == 0 ||
                secondString == null || secondString.Length == 0) {
                return false;
            }

            return firstString.ToLowerInvariant().Contains(secondString.ToLowerInvariant());
        }

        /// <summary>
        /// Two empty or null strings are not equal here, so "" compared with "" returns false.
        /// </summary>
        public static bool EqualsIgnoreCase(this string firstString, string secondString) {
            if (firstString == null || firstString.Length == 0 ||
                secondString == null || secondString.Length == 0) {
                return false;
            }

            return firstString.Equals(secondString, System.StringComparison.OrdinalIgnoreCase);
        }

        /// <summary>
        /// An empty receiver returns false, while a null startString makes string.StartsWith throw.
        /// </summary>
        public static bool StartsWithIgnoreCase(this string s, string startString) {
            if (s == null || s.Length == 0) {
                return false;
            }

            return s.StartsWith(startString, System.StringComparison.OrdinalIgnoreCase);
        }

        public static bool EndsWithIgnoreCase(this string s, string endString) {
            if (s == null || s.Length == 0) {
                return false;
            }

            return s.EndsWith(endString, System.StringComparison.OrdinalIgnoreCase);
        }
        #endregion

        /// <summary>
        /// Returns 32 lowercase hex characters. For null input, GetBytes throws and a random
        /// N-format GUID comes back instead, so that result differs on every call.
        /// </summary>
        public static string md5(this string s) {
            try {
                string hashString = "";
                using (MD5 md5Hash = MD5.Create()) {
                    byte[] bytes = md5Hash.ComputeHash(Encoding.UTF8.GetBytes(s));
                    hashString = BitConverter.ToString(bytes).Replace("-", "");
                }
                return hashString.ToLowerInvariant();
            } catch {
            }

            return string.Format("{0:N}", Guid.NewGuid());
        }

        /// <summary>
        /// Copies public properties with the same name and type onto a new T made by its
        /// parameterless constructor. A property whose getter or setter throws, such as a read-only
        /// target, is skipped.
        /// </summary>
        public static T ConvertObject<T>(object sourceObject) where T : class {
            if (sourceObject == null) {
                return null;
            }
            object destinationObject = Activator.CreateInstance(typeof(T));
            foreach (PropertyInfo sPI in sourceObject.GetType().GetProperties()) {
                PropertyInfo dPI = destinationObject.GetType().GetProperty(sPI.Name);
                if (dPI != null && sPI.PropertyType == dPI.PropertyType) {
                    try {
                        object value = sPI.GetValue(sourceObject);
                        dPI.SetValue(destinationObject, value);
                    } catch {
                    }
                }
            }
            return destinationObject as T;
        }

        /// <summary>
        /// An empty string returns true because the loop never runs, and null returns false through
        /// the caught exception. char.IsDigit accepts any Unicode decimal digit, not only 0–9.
        /// </summary>
        public static bool IsDigit(this string str) {
            bool isDigit = true;
            try {
                for (int i = 0; i < str.Length; i++) {
                    if (!char.IsDigit(str, i)) {
                        isDigit = false;
                        break;
                    }
                }
            } catch {
                isDigit = false;
            }

            return isDigit;
        }

        /// <summary>
        /// int.MinValue marks failure, e.g. for "abc" or "99999999999"; a null string converts to
        /// 0.
        /// </summary>
        public static int Convert2Int(this string str) {
            try {
                return Convert.ToInt32(str);
            } catch {
            }

            return int.MinValue;
        }

        #region web browser
        /// <summary>
        /// Polls every 500 ms until the browser stops loading; the result is always true.
        /// </summary>
        internal static async Task<bool> IsLoading(this ChromiumWebBrowser browser) {
            while (browser.GetBrowser().IsLoading) {
                await Task.Delay(500);
            }

            return true;
        }

        internal static string FileToUrl(this string file_name) {
            if (string.IsNullOrEmpty(file_name)) {
                return string.Empty;
            }

            string url = "file:///" + file_name.Replace("\\", "/");
            return url;
        }

        internal static bool IsFileUrl(this string url) {
            if (url.IsEmpty()) {
                return false;
            }

            // Any backslash marks a file path, so a path written with forward slashes is treated
            // as a web address.
            return url.ToLowerInvariant().Contains('\\');
        }

        internal static string FormatUrl(this string url) {
            if (url.IsEmpty()) {
                return "";
            }

            if (url.IsFileUrl()) {
                url = Uri.UnescapeDataString(url.FileToUrl());
            } else {
                url = Uri.UnescapeDataString(url);
                if (url.StartsWithIgnoreCase("//")) {
                    url = "https:" + url;
                } else if (!url.StartsWithIgnoreCase("http://") &&
                    !url.StartsWithIgnoreCase("https://")) {
                    url = "https://" + url;
                }
            }

            return url;
        }

        #endregion

        #region System.Drawing.Size
        /// <summary>
        /// Both axes must be strictly greater, so an equal width or height returns false.
        /// </summary>
        internal static bool GreaterThanSize(this Size firstSize, Size secondSize) {
            return firstSize.Width > secondSize.Width &&
                firstSize.Height > secondSize.Height;
        }
        #endregion
    }
}
