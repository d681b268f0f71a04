/*
 * Builds a tab control that, when the base class has set m_IsInitialedBrowser, creates a
 * ChromeWebBrowser with a new request context built from the shared m_requestContext. It copies
 * the key-message setting, wires custom handlers and events, then docks the browser and an
 * optional loading image inside the control. Failures are logged, not thrown, and construction
 * time is logged on every path.
 */
using System;
using System.Windows.Forms;

namespace quameVik.CoreCefSharp
{
	/// <summary>
	/// 新标签页面
	/// </summary>
	public class BrowserTabUserControl : BaseBrowserUserControl
	{
		public BrowserTabUserControl(int width = 0, int height = 0) : this("", width, height)
		{
		}

		/// <summary>
		/// The cache path given to the base is cache_path, or else the URL, or else
		/// "BrowserTabUser" when both test IsEmpty; for example, the (width, height) constructor
		/// passes "" for both and gets "BrowserTabUser".
		/// </summary>
		public BrowserTabUserControl(string addr_url, int width, int height, string cache_path = "", bool bIsShowGif = false) :
			base(width, height, cache_path.IsEmpty() ? (addr_url.IsEmpty() ? "BrowserTabUser" : addr_url) : cache_path, bIsShowGif)
		{
			DateTime dtNow = DateTime.Now;
			if (m_IsInitialedBrowser)
			{
				try
				{
					SuspendLayout();
					Name = "BrowserTab";
					int dstWidth = this.Width, dstHeight = this.Height;
					// The requested size replaces the control's current size only when both
					// dimensions are larger; for example, 800x100 against a 300x200 control keeps
					// 300x200.
					if (width > this.Width && height > this.Height)
					{
						dstWidth = width;
						dstHeight = height;
					}

					if (addr_url.IsEmpty())
						m_browser = new ChromeWebBrowser(dstWidth, dstHeight, new CefSharp.RequestContext(m_requestContext));
					else
					{
						m_browser = new ChromeWebBrowser(addr_url.FormatUrl(), dstWidth, dstHeight, new CefSharp.RequestContext(m_requestContext));
					}

					m_browser.NeededPressKeyMessage = NeededPressKeyMessage;
					Browser = m_browser;
					InitialCustomHandler();
					InitialBrowserEvents();

					// CreateControl creates the window handle before the browser and loading image
					// are added through InvokeOnUiThreadIfRequired.
					CreateControl();
					this.InvokeOnUiThreadIfRequired(() =>
					{
						Controls.Add(m_browser);
						if (m_picLoading != null)
							Controls.Add(m_picLoading);

						m_browser.Dock = DockStyle.Fill;
					});
					ResumeLayout(false);
				}
				catch (Exception ex)
				{
					ResumeLayout(false);
					LogContext.Log(ex,"ctor", "BrowserTabUserControl");
				}
			}
			LogContext.LogTimeDifference(dtNow,"BrowserTabUserControl()");
		}


		/// <summary>
		/// Logs when no browser was created; the base disposal runs either way.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (m_browser == null)
			{
				LogContext.Log("ChromeWebBrowser is null?!", "BrowserTabUserControl's Dispose");
			}
			base.Dispose(disposing);
		}
	}
}
