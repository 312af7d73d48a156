/*
 * Shows a topmost, read-only message dialog that returns OK, or Cancel when its hidden cancel
 * button is made visible. Each constructor first runs an earlier overload through chaining and
 * then overrides the title, size, button texts or layout. The Load handler makes the OK button the
 * active control once the form is created.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win;

namespace Common_UI.ApplicationFrames
{
    public partial class CustomMessageBox
    {
        public CustomMessageBox()
        {
            InitializeComponent();
            setVisualStyle();
        }

        public CustomMessageBox(string text)
            : this()
        {
            // Emptying the text and then setting SelectedText inserts the message at a centred
            // empty selection, so the whole message is centred.
            richTextMessage.Text = string.Empty;
            richTextMessage.SelectionAlignment = HorizontalAlignment.Center;
            richTextMessage.SelectedText = text;
            // The caption and header stay blank unless an overload with a label sets them.
            this.Text = string.Empty;
            lblTitel.Text = string.Empty;
            btnOk.Focus();
        }

        public CustomMessageBox(string text, string label)
            : this(text)
        {
            this.Text = label;
            lblTitel.Text = label;
            btnOk.Focus();
        }

        public CustomMessageBox(string text, string label, int width, int height)
            : this(text, label)
        {
            // This overrides the designer size. The message box is anchored on all sides, so it
            // stretches with the form.
            this.Height = height;
            this.Width = width;
            btnOk.Focus();
        }

        /// <summary>
        /// Chaining with an empty string builds the box without a message. The real text is
        /// inserted left-aligned only at the end.
        /// </summary>
        public CustomMessageBox(string text, string label, bool useCancelButton, string textOKButton)
            : this(string.Empty)
        {
            this.Text = label;
            lblTitel.Text = label;
            btnAbbrechen.Visible = useCancelButton;
            btnOk.Text = textOKButton;
            // With a cancel button, the form becomes 430 by 250. Both buttons are 183 wide at y
            // 180, side by side: OK spans x 18 to 201 and cancel spans x 223 to 406. BringToFront
            // keeps them above the growing message box.
            if (useCancelButton)
            {
                this.Size = new Size(430, 250);
                btnOk.Size = new Size(183, 24);
                btnOk.Location = new Point(18, 180);
                btnAbbrechen.Size = new Size(183, 24);
                btnAbbrechen.Location = new Point(223, 180);
                btnOk.BringToFront();
                btnAbbrechen.BringToFront();
            }
            btnOk.Appearance.TextVAlign = VAlign.Middle;
            btnAbbrechen.Appearance.TextVAlign = VAlign.Middle;
            // Captions longer than 20 characters are right-aligned and shorter ones are centred.
            // For example, a 25-character OK text gets HAlign.Right.
            if (btnOk.Text.Length > 20)
            {
                btnOk.Appearance.TextHAlign = HAlign.Right;
            }
            else
            {
                btnOk.Appearance.TextHAlign = HAlign.Center;
            }
            // This checks the current cancel caption. The five-argument overload sets its own text
            // only after this check.
            if (btnAbbrechen.Text.Length > 20)
            {
                btnAbbrechen.Appearance.TextHAlign = HAlign.Right;
            }
            else
            {
                btnAbbrechen.Appearance.TextHAlign = HAlign.Center;
            }
            btnOk.Focus();
            // The selection still sits in the empty text, so the message is inserted left-aligned
            // instead of centred.
            richTextMessage.SelectionAlignment = HorizontalAlignment.Left;
            richTextMessage.SelectedText = text;
        }

        public CustomMessageBox(string text, string label, bool useCancelButton, string textOKButton, string textCancelButton)
            : this(text, label, useCancelButton, textOKButton)
        {
            btnAbbrechen.Text = textCancelButton;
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

        /// <summary>
        /// Setting ActiveControl when the form loads gives the OK button the initial focus.
        /// </summary>
        private void CustomMessageBox_Load(object sender, EventArgs e)
        {
            this.ActiveControl = btnOk;
        }
    }
}
