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

        public void JS4CSharp(string methodName, params string[] args)
        {
            var t1 = System.DateTime.Now;
            // Wait limit in milliseconds. The do-while always sleeps at least once, and it ends
            // only after more than 10 ms have passed.
            var c1 = System.Convert.ToInt64(10.0);
            var con = false;
            // If reading the thread state throws, con stays false and messages are still pumped.
            try
            {
                con = System.Threading.Thread.CurrentThread.IsBackground;
            }
            catch
            {
            }

            System.DateTime t2;
            System.TimeSpan t3;
            do
            {
                // Messages are pumped only on a foreground thread, such as the UI thread, so the
                // window stays responsive. Background threads just sleep.
                if (!con)
                {
                    System.Windows.Forms.Application.DoEvents();
                }

                System.Threading.Thread.Sleep(10);
                t2 = System.DateTime.Now;
                t3 = t2.Subtract(t1);
            } while (t3.TotalMilliseconds <= c1);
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
            // With no subscribers, the message is dropped without error.
            SendMessageEvent?.Invoke(message);
        }

        public void SendMessage_(string message)
        {
            SendMessageEvent?.Invoke(message);
        }
    }
}
