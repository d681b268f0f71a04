/*
 * Fixed integer command ids for context-menu entries, cast to CefMenuCommand when added to the
 * menu model. Built-in entries use 26501–26507, and custom items count upward from UserMenuItem,
 * so these values have to stay distinct from each other.
 */
using System.Diagnostics.CodeAnalysis;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using CefSharp;
using CefSharp.Internals;

namespace quameVik.CoreCefSharp {
    /// <summary>
    /// 菜单项ID
    /// </summary>
    internal class MenuItemConsts {
        public const int ShowDevTools = 26501;
        public const int CloseDevTools = 26502;
        public const int SaveImageAs = 26503;
        public const int SaveAsPdf = 26504;
        public const int SaveLinkAs = 26505;
        public const int CopyLinkAddress = 26506;
        public const int OpenLinkInNewTab = 26507;
        public const int UserMenuItem = 26508; //用户自定义菜单项

        public const int CloseTab = 40007;
        public const int RefreshTab = 40008;
    }
}
