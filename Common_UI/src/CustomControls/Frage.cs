/*
 * Shows one question as a label followed by one radio button per answer in a vertical flow panel,
 * and reports answer choices to subscribers. setData rebuilds the panel from the question object
 * and preselects the given answer id. Antwort_CheckedChanged then turns each radio button change
 * into an AntwortChanged call that carries the answer id stored in the button's Tag.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.UltraWinMaskedEdit;
using Common_Core.Util.Fragen;
using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.CustomControls
{
    public partial class Frage : UIBasisControl
    {
        public Frage()
        {
            InitializeComponent();
        }
        public delegate void AntwortChangedEvent(int  idAntwort );
        public event AntwortChangedEvent AntwortChanged;
        /**
       * frage-object.
       */
        private FrageAnlegertyp frage;


        /**
    * set frage, that should be displayed. The text-value and the
    * antwortsoptionen als radiobutton.
    * 
    * @param frage in welche die Antwort eingeben
    */
        public void setData(FrageAnlegertyp frage1,int idAntwort)
    {
        this.frage = frage1;
        
        // Clearing also removes lblText, so it is added back first to keep the question text at
        // the top of the flow.
        flowLayoutPanel1.ClientArea.Controls.Clear();
        flowLayoutPanel1.ClientArea.Controls.Add(lblText);
        lblText.Text = frage.getFrageText();
        // set AntwortsMoeglichkeiten
        RadioButton radiobutton;
        Size textSize;
        int i;
        foreach (AntwortAnlegertyp antwort in frage.getAntworten())
        {
            radiobutton = new RadioButton();
            radiobutton.Tag =antwort.getAntwortID();
            radiobutton.Text = antwort.getAntwortText();
            // Full panel width puts each answer on its own row, and the loop below adds 22 pixels
            // of height for each extra line of text; e.g. usable width 603 and text width 1300
            // stop at i=3, adding 44.
            radiobutton.Width = this.flowLayoutPanel1.Width ;

            try
            {
                radiobutton.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular);
            }
            catch (System.Exception)
            { }
            textSize= System.Windows.Forms.TextRenderer.MeasureText(antwort.getAntwortText(), radiobutton.Font);
            for (i = 1; textSize.Width > (radiobutton.Width-20) * i; i++)
            {
                radiobutton.Height +=22;
            }

            // The preselected button is checked before the handler is attached, so the initial
            // selection raises no AntwortChanged.
            if (idAntwort==antwort.getAntwortID())
            {
                radiobutton.Checked = true;
            }
            radiobutton.CheckedChanged += Antwort_CheckedChanged;
            flowLayoutPanel1.ClientArea.Controls.Add(radiobutton);
        }

    }

        void Antwort_CheckedChanged(object sender, EventArgs e)
        {
 	         AntwortChangedEvent handler = AntwortChanged;
 	         if (handler != null)
 	         {
 	             // Unchecking a button also fires CheckedChanged, so subscribers are called with
 	             // the previous answer's id as well as the new one.
 	             handler(Convert.ToInt32(((RadioButton)sender).Tag));
 	         }
        }
    }
}
