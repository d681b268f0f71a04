/*
 * Builds the browser's right-click menu from a WinForms ContextMenuStrip and routes clicks back.
 * OnBeforeContextMenu removes the engine's entries. It then either mirrors the strip's items,
 * numbering them from UserMenuItem and pairing them with methods from the browser's
 * MenuObjectRepository, or shows a small built-in menu when the strip is empty.
 * OnContextMenuCommand handles the built-in ids directly. It sends other ids to the repository
 * through the id-to-method map filled while building, so a click resolves only against the most
 * recently built menu.
 */
using CefSharp;
using CefSharp.Handler;
using CefSharp.Internals;
using CefSharp.WinForms.Internals;
using System;
using System.Collections.Generic;
using System.Diagnostics.CodeAnalysis;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace quameVik.CoreCefSharp {
    /// <summary>
    /// demonstrates how to customize the context (right-click) menu.
    /// </summary>
    internal class MenuHandler : IContextMenuHandler {
        private readonly bool _enabledMenu;
        private readonly ContextMenuStrip _contextMenuStrip;
        /// <summary>
        /// Maps each menu id to a MenuMethods entry (key and value); it is rebuilt every time the
        /// menu is shown.
        /// </summary>
        private Dictionary<int, KeyValuePair<string, object>> _menuCommands;

        public MenuHandler(bool enabledMenu, ContextMenuStrip menuStrips) {
            _enabledMenu = enabledMenu;
            _contextMenuStrip = menuStrips;
        }

        void IContextMenuHandler.OnBeforeContextMenu(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame, IContextMenuParams parameters, IMenuModel model) {
            // With the menu disabled or no strip, nothing is added after this clear, so the menu
            // is empty.
            model.Clear();
            model.Remove(CefMenuCommand.ViewSource);

            bool showDefault = false;
            if (_enabledMenu && _contextMenuStrip != null) {
                if (_contextMenuStrip.Items.Count == 0) {
                    showDefault = true;
                } else {
                    if (_menuCommands == null) {
                        _menuCommands = new Dictionary<int, KeyValuePair<string, object>>();
                    } else {
                        _menuCommands.Clear();
                    }

                    // The cast assumes the handler is attached to a ChromeWebBrowser.
                    ChromeWebBrowser cwb = (ChromeWebBrowser)chromiumWebBrowser;
                    var id = MenuItemConsts.UserMenuItem; //user menu item first id, 26508
                    // A null repository or a null MenuMethods leaves this null; items are then
                    // still added with ids but never bound to a command.
                    var unclaimedMethods = cwb.MenuObjectRepository?.MenuMethods?.Clone();
                    foreach (ToolStripItem item in _contextMenuStrip.Items) {
                        if (item is ToolStripSeparator) {
                            model.AddSeparator();
                        } else {
                            // Items with blank text are skipped and use up no id; separators also
                            // use no id.
                            if (item.Text.IsEmpty()) {
                                continue;
                            }
                            model.AddItem((CefMenuCommand)id, item.Text);
                            if (unclaimedMethods != null) {
                                // Pairs the nth added item with the nth entry as MenuMethods
                                // enumerates. Each pass claims the first entry still in unclaimedMethods and
                                // removes it. Items past the last entry get an id but no command.
                                foreach (var menuMethod in cwb.MenuObjectRepository.MenuMethods) {
                                    if (!_menuCommands.ContainsKey(id)) {
                                        if (unclaimedMethods.ContainsKey(menuMethod.Key)) {
                                            _menuCommands.Add(id, menuMethod);
                                        }

                                        unclaimedMethods.Remove(menuMethod.Key);
                                    }
                                }
                            }
                            // Example: with MenuMethods A then B and items X, Y, Z, X gets 26508
                            // bound to A and Y gets 26509 bound to B. Z gets 26510 with nothing
                            // bound, so clicking it does nothing.
                            id++;
                        }
                    }

                    // A non-empty strip replaces the built-in menu entirely.
                    return;
                }
            }

            if (showDefault) {
                model.AddItem(CefMenuCommand.ViewSource, "View source");
                model.AddSeparator();
                model.AddItem((CefMenuCommand)MenuItemConsts.ShowDevTools, "Show Devlopment Tools");
                model.AddItem((CefMenuCommand)MenuItemConsts.CloseDevTools, "Close Devlopment Tools");
                model.AddSeparator();
                // Copy link appears only when the click was on a link.
                if (!String.IsNullOrEmpty(parameters.LinkUrl)) {
                    model.AddItem((CefMenuCommand)MenuItemConsts.CopyLinkAddress, "Copy link");
                }
            }
        }

        bool IContextMenuHandler.OnContextMenuCommand(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame, IContextMenuParams parameters, CefMenuCommand commandId, CefEventFlags eventFlags) {
            var id = (int)commandId;
            switch (id) {
            case MenuItemConsts.ShowDevTools:
                browser.ShowDevTools();
                break;
            case MenuItemConsts.CloseDevTools:
                browser.CloseDevTools();
                break;
            case MenuItemConsts.CopyLinkAddress:
                // The engine calls this off the UI thread; the clipboard needs the control's STA UI thread.
                var linkUrl = parameters.LinkUrl;
                ((Control)chromiumWebBrowser).InvokeOnUiThreadIfRequired(() => Clipboard.SetText(linkUrl));
                break;
            default:
                // Ids with no mapping fall through silently. The stored value is passed as the
                // call's parameters, and the returned task is not awaited.
                if (_menuCommands != null && _menuCommands.Count > 0) {
                    ChromeWebBrowser cwb = (ChromeWebBrowser)chromiumWebBrowser;
                    if (_menuCommands.ContainsKey(id)) {
                        cwb.MenuObjectRepository.TryCallMethodAsync(_menuCommands[id].Key, _menuCommands[id].Value);
                    }
                }
                break;
            }
            return false;
        }

        void IContextMenuHandler.OnContextMenuDismissed(IWebBrowser browserControl, IBrowser browser, IFrame frame) { }

        /// <summary>
        /// Returning false lets the engine display the menu itself from the model built above.
        /// </summary>
        bool IContextMenuHandler.RunContextMenu(IWebBrowser browserControl, IBrowser browser, IFrame frame, IContextMenuParams parameters, IMenuModel model, IRunContextMenuCallback callback) {
            return false;
        }
    }
}
