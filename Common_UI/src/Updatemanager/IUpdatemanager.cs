/*
 * Update manager contract: shown as a dialog that returns a WinForms DialogResult.
 */
using System.Windows.Forms;

namespace Common_UI.Updatemanager
{
    public interface IUpdatemanager
    {
        DialogResult ShowDialog();
    }
}
