/*
 * Edits five classes of investment strategy, each with a name, an opportunities text and a risks
 * text, against one Bezeichnungen model object. Assigning BezeichnungenInstance stores the model
 * and calls fillGUI, which copies all fifteen model values into the text editors. When an editor
 * passes validation, its Validated handler writes the text into the matching model setter and
 * calls fillGUI again, so the screen always shows what the model holds. fillGUI and every handler
 * use mBezeichnungen directly, so a non-null instance must be assigned before the control is
 * filled or edited.
 */
using System;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Common_Core.Model.Basisdaten;
using Infragistics.Win.UltraWinEditors;

namespace Common_UI.Einstellungen.Bezeichnungen
{
    /// <summary>
    /// UI Element für die Eingabe der Bezeichnungen der Anlagestrategien der Altersvorsorge-Planung
    /// </summary>
	public partial class Bezeichnungen : UIBasisControl
	{
        /// <summary>
        /// The model being edited; it stays null until BezeichnungenInstance is given a non-null
        /// value.
        /// </summary>
        private Common_Core.Model.Basisdaten.Bezeichnungen mBezeichnungen;
        /// <summary>
        /// True only while fillGUI is writing the editors, so a nested fillGUI call during that
        /// time returns without doing anything.
        /// </summary>
        private bool updating = false;

        public Bezeichnungen()
            : base()
        {
            //Dieser Aufruf ist für den Designer erforderlich.
            InitializeComponent();
            registerKeyEventHandler(this);
            
        }

        /// <summary>
        /// Gibt das Objekt <see cref="Common_Core.Model.Basisdaten.Bezeichnungen"/> zurück bzw. setzt es
        /// </summary>
        public Common_Core.Model.Basisdaten.Bezeichnungen BezeichnungenInstance
        {
            get { return mBezeichnungen; }
            set
            {
                // A null assignment is ignored, so the previous model and the editor contents stay
                // unchanged.
                if (value != null)
                {
                    mBezeichnungen = value;
                    this.fillGUI();
                }
            }
        }

        /// <summary>
        /// Oberfläche ausfüllen
        /// </summary>
        public override void fillGUI()
        {
            // Blocks re-entry while the editors are being filled.
            if (updating) return;
            updating = true;

            // Rows 1 to 5 each read three getters: Anlagestrategie, Chancen and Risiken for that
            // class.
            Bezeichnung1.Text = mBezeichnungen.getKlasse1Anlagestrategie();
            Chance1.Text = mBezeichnungen.getKlasse1Chancen();
            Risiko1.Text = mBezeichnungen.getKlasse1Risiken();

            Bezeichnung2.Text = mBezeichnungen.getKlasse2Anlagestrategie();
            Chance2.Text = mBezeichnungen.getKlasse2Chancen();
            Risiko2.Text = mBezeichnungen.getKlasse2Risiken();

            Bezeichnung3.Text = mBezeichnungen.getKlasse3Anlagestrategie();
            Chance3.Text = mBezeichnungen.getKlasse3Chancen();
            Risiko3.Text = mBezeichnungen.getKlasse3Risiken();

            Bezeichnung4.Text = mBezeichnungen.getKlasse4Anlagestrategie();
            Chance4.Text = mBezeichnungen.getKlasse4Chancen();
            Risiko4.Text = mBezeichnungen.getKlasse4Risiken();

            Bezeichnung5.Text = mBezeichnungen.getKlasse5Anlagestrategie();
            Chance5.Text = mBezeichnungen.getKlasse5Chancen();
            Risiko5.Text = mBezeichnungen.getKlasse5Risiken();


            // Cleared only after all fifteen editors are written, so later validation events can
            // refresh the screen again.
            updating = false;
            
        }

        private void Bezeichnung1_Validated(object sender, EventArgs e)
        {
            // The text goes into the model first. fillGUI then reloads every editor from the
            // model, so the editor shows the value the model holds after the setter, which may
            // differ from what was typed.
            mBezeichnungen.setKlasse1Anlagestrategie(Bezeichnung1.Text);
            this.fillGUI();
        }

        private void Bezeichnung2_Validated(object sender, EventArgs e)
        {
            // The Bezeichnung editors are limited to 21 characters in the designer, while the
            // Chance and Risiko editors have no MaxLength, so model setters get strategy names of
            // at most 21 characters.
            mBezeichnungen.setKlasse2Anlagestrategie(Bezeichnung2.Text);
            this.fillGUI();
        }

        private void Bezeichnung3_Validated(object sender, EventArgs e)
        {
            mBezeichnungen.setKlasse3Anlagestrategie(Bezeichnung3.Text);
            this.fillGUI();
        }

        private void Bezeichnung4_Validated(object sender, EventArgs e)
        {
            mBezeichnungen.setKlasse4Anlagestrategie(Bezeichnung4.Text);
            this.fillGUI();
        }

        private void Bezeichnung5_Validated(object sender, EventArgs e)
        {
            mBezeichnungen.setKlasse5Anlagestrategie(Bezeichnung5.Text);
            this.fillGUI();
        }

        /// <summary>
        /// The Chance handlers follow the same write-then-reload pattern, using the class's Chancen
        /// setter.
        /// </summary>
        private void Chance1_Validated(object sender, EventArgs e)
        {
            mBezeichnungen.setKlasse1Chancen(Chance1.Text);
            this.fillGUI();
        }

        private void Chance2_Validated(object sender, EventArgs e)
        {
            mBezeichnungen.setKlasse2Chancen(Chance2.Text);
            this.fillGUI();
        }

        private void Chance3_Validated(object sender, EventArgs e)
        {
            mBezeichnungen.setKlasse3Chancen(Chance3.Text);
            this.fillGUI();
        }

        private void Chance4_Validated(object sender, EventArgs e)
        {
            mBezeichnungen.setKlasse4Chancen(Chance4.Text);
            this.fillGUI();
        }

        private void Chance5_Validated(object sender, EventArgs e)
        {
            mBezeichnungen.setKlasse5Chancen(Chance5.Text);
            this.fillGUI();
        }

        /// <summary>
        /// The Risiko handlers do the same with the Risiken setters, one per class row.
        /// </summary>
        private void Risiko1_Validated(object sender, EventArgs e)
        {
            mBezeichnungen.setKlasse1Risiken(Risiko1.Text);
            this.fillGUI();
        }

        private void Risiko2_Validated(object sender, EventArgs e)
        {
            mBezeichnungen.setKlasse2Risiken(Risiko2.Text);
            this.fillGUI();
        }

        private void Risiko3_Validated(object sender, EventArgs e)
        {
            mBezeichnungen.setKlasse3Risiken(Risiko3.Text);
            this.fillGUI();
        }

        private void Risiko4_Validated(object sender, EventArgs e)
        {
            mBezeichnungen.setKlasse4Risiken(Risiko4.Text);
            this.fillGUI();
        }

        private void Risiko5_Validated(object sender, EventArgs e)
        {
            // The last row, like the others, writes to the model and then redraws every row from
            // it.
            mBezeichnungen.setKlasse5Risiken(Risiko5.Text);
            this.fillGUI();
        }
    }
}
