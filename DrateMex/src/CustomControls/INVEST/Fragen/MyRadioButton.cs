/*
 * A radio button that carries an answer object, shows that answer's text as its label, grows
 * taller when the text is too wide, and raises CheckedChanged only when it becomes checked and the
 * event is not suspended.
 */
using Common_Core.Util.Fragen;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DrateMex.CustomControls.INVEST.Fragen
{
    public class MyRadioButton : RadioButton
    {
        /// <summary>
        /// Null until setAntwortAnlegertyp is called, so getAntwortAnlegertyp returns null before
        /// then.
        /// </summary>
        private AntwortAnlegertyp antwortAnlegertyp;
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// While true, OnCheckedChanged raises nothing, even when the button becomes checked.
        /// </summary>
        public bool SuspendCheckedChangedEvent { get; set; }
        protected override void OnCheckedChanged(EventArgs e)
        {
            // Unchecking raises no event, so when a selection moves within a group only the newly
            // checked button reports it.
            if (Checked && !SuspendCheckedChangedEvent)
            {
                base.OnCheckedChanged(e);
            }
        }

        public MyRadioButton()
        {
            InitializeComponent();
        }


        public MyRadioButton(IContainer container)
        {
            ///
            /// Required for Windows.Forms Class Composition Designer support
            ///
            container.Add(this);

            InitializeComponent();
        }


        internal void setAntwortAnlegertyp(AntwortAnlegertyp value)
        {
            antwortAnlegertyp = value;
            this.Text = antwortAnlegertyp.getAntwortText();


            // Measures the label in the current font, with the current size as the proposed
            // bounds.
            Size size = System.Windows.Forms.TextRenderer.MeasureText(this.Text, this.Font, this.Size);
            // With Width 200 and text 190 wide, 180 < 190, so Height becomes 44; otherwise the
            // height is left as it is and never shrinks here.
            if(this.Width - 20 < size.Width)
            {
                this.Height = 44;
            }
         }
        public AntwortAnlegertyp getAntwortAnlegertyp()
        {
            return antwortAnlegertyp;
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
        }
        #endregion
    }
}
