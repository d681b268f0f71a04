/*
 * Provides an object whose methods either return strings, pause the caller for about 10 ms, or
 * raise SendMessageEvent so that subscribers receive a message string.
 */
using System.Windows.Forms;

namespace quameVik.CoreCefSharp
{
    internal class BindJSObject
    {
        public delegate void SendMessageEventHandler(string message);

        public event SendMessageEventHandler SendMessageEvent;

        public int Status { get; set; }

        public BindJSObject()
        {
            Status = 0;
        }

        /// <summary>
        /// methodName and args are ignored. The do-while runs at least once and then repeats while
        /// no more than 10 ms have elapsed since start.
        /// </summary>
        public void JS4CSharp(string methodName, params string[] args)
        {
            var start = System.DateTime.Now;
            long waitMilliseconds = 10;
            var isBackground = false;
            // If reading the thread state throws, isBackground stays false and messages are still pumped.
            try
            {
                isBackground = System.Threading.Thread.CurrentThread.IsBackground;
            }
            catch
            {
            }

            System.TimeSpan elapsed;
            do
            {
                // Windows Forms messages are pumped only on foreground threads, so that thread
                // stays responsive while it waits.
                if (!isBackground)
                {
                    System.Windows.Forms.Application.DoEvents();
                }

                System.Threading.Thread.Sleep(10);
                elapsed = System.DateTime.Now.Subtract(start);
            } while (elapsed.TotalMilliseconds <= waitMilliseconds);
        }

        public string Hello(string name)
        {
            return ("Hello " + name);
        }

        public string GetJsMessage(string name)
        {
            return name;
        }

        public void SendMessage(string message)
        {
            // When there are no subscribers, the null-conditional call does nothing.
            SendMessageEvent?.Invoke(message);
        }

        /// <summary>
        /// This raises the same event as SendMessage, in the same way.
        /// </summary>
        public void SendMessage_(string message)
        {
            SendMessageEvent?.Invoke(message);
        }
    }
}
