/*
 * Shows a topmost info dialog whose only visible button, Schließen, returns OK. Each constructor
 * runs the previous one before overriding captions. Text alone blanks both the window caption and
 * the header title. Adding label sets both to it, and windowLabel then replaces only the window
 * caption.
 */
using System;
using System.Windows.Forms;

namespace Common_UI.ApplicationFrames
{
    public partial class CustomInfoBox
    {
        public CustomInfoBox()
        {
            InitializeComponent();
            setVisualStyle();
        }

        public CustomInfoBox(string text)
            : this()
        {
            // Inserting the message at an empty, centred selection centres all of it.
            richTextMessage.Text = string.Empty;
            richTextMessage.SelectionAlignment = HorizontalAlignment.Center;
            richTextMessage.SelectedText = text;
            this.Text = string.Empty;
            lblTitel.Text = string.Empty;
        }

        public CustomInfoBox(string text, string label)
            : this(text)
        {
            this.Text = label;
            lblTitel.Text = label;
        }

        public CustomInfoBox(string text, string label, string windowLabel)
            : this(text, label)
        {
            this.Text = windowLabel;
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.OK;
            Close();
        }
    }
}
