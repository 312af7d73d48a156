/*
 * Shows a topmost confirmation dialog with an icon and a centred message, and gives each of its
 * four buttons its own DialogResult: Ja returns OK, Ja, alle returns Yes, Nein returns No and the
 * cancel button returns Cancel.
 */
using System;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Core.Util;

namespace Common_UI.ApplicationFrames
{
    public partial class CopyMessageBox
    {
        public CopyMessageBox(string text)
        {
            InitializeComponent();
            // The icon is only loaded when an application context exists; otherwise the picture
            // box stays empty.
            if (AppContextProvider.getApplicationContext() != null)
            {
                pictureBox1.Image = ResourceHelper.getResourceImage("Achtung.png");
            }
            setVisualStyle();
            // Emptying the text leaves an empty selection, so the alignment applies to the whole
            // message inserted next.
            richTextMessage.Text = string.Empty;
            richTextMessage.SelectionAlignment = HorizontalAlignment.Center;
            richTextMessage.SelectedText = text;
        }

        protected void btnOk_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.OK;
            Close();
        }

        protected void btnAbbrechen_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }

        private void btnNein_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.No;
            Close();
        }

        private void btnAll_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Yes;
            Close();
        }
    }
}
