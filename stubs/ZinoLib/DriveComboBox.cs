// Stand-in for the third-party ZinoLib.Windows.Controls.DriveComboBox, which no registry serves:
// a combo box of the machine's drives, drawn by itself, that selects nothing until the user does.
using System.IO;
using System.Windows.Forms;

namespace ZinoLib.Windows.Controls
{
    public class DriveComboBox : ComboBox
    {
        public DriveComboBox()
        {
            Items.AddRange(DriveInfo.GetDrives());
        }

        /// <summary>The root path of the chosen drive, or null while none is chosen.</summary>
        public string SelectedDrive => (SelectedItem as DriveInfo)?.RootDirectory.FullName;

        protected override void OnDrawItem(DrawItemEventArgs e)
        {
            e.DrawBackground();
            if (e.Index >= 0)
                TextRenderer.DrawText(e.Graphics, Items[e.Index].ToString(), e.Font, e.Bounds, e.ForeColor, TextFormatFlags.Left);
            e.DrawFocusRectangle();
            base.OnDrawItem(e);
        }
    }
}
