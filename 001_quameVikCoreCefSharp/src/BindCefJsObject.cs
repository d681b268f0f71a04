/*
 * Forwards each string passed to either method to the wrapped control's OnSendMessage, and does
 * nothing when the control is null.
 */
namespace quameVik.CoreCefSharp
{
    internal class BindCefJsObject
    {
        private readonly BaseBrowserUserControl m_browser;

        public BindCefJsObject(BaseBrowserUserControl ctrl)
        {
            m_browser = ctrl;
        }

        public void SendMessage(string message)
        {
            m_browser?.OnSendMessage(message);
        }
        public void SendMessage_(string message)
        {
            m_browser?.OnSendMessage(message);
        }
    }
}
