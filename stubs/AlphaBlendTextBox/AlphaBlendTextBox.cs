// Stand-in for ZBobb's AlphaBlendTextBox (a third-party text box with a see-through background, not served on NuGet).
// The client uses it only as a text box, so it is a plain TextBox.
using System.Windows.Forms;

namespace ZBobb
{
    public class AlphaBlendTextBox : TextBox
    {
    }
}
