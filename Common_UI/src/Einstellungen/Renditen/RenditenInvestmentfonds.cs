/*
 * Holds an editable copy of the investment-fund parameters and keeps it in step with a grid of
 * percentage editors and check boxes. setValues takes the caller's parameters, works on the object
 * returned by Clone, applies visibility and read-only state, and fills the editors. When an editor
 * is validated or a check box changes, eingabe_Changed copies every editor back into that object
 * and refills the editors. The updating flag is the shared state that keeps refills from
 * triggering writes. The caller reads the edited result through the KapitalprodukteParameter
 * property.
 */
using System;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Common_Core.Model.Basisdaten;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;

namespace Common_UI.Einstellungen.Renditen
{
    /// <summary>
    /// Settings of the investment funds: gross return, front-end load, taxable share and whether
    /// income is accumulated, per fund, and the return and load of the withdrawal plan. The entries
    /// go into a copy of the parameters given to setValues, which the caller reads back through
    /// KapitalprodukteParameter.
    /// </summary>
    public class RenditenInvestmentfonds : UIBasisControl
    {
        /// <summary>
        /// Working object for all reads and writes. It stays null until setValues runs, and both
        /// fillGUI and eingabe_Changed return early while it is null.
        /// </summary>
        private KapitalprodukteParameter kapitalprodukteParameter;
        /// <summary>
        /// Set only while fillGUI assigns editor values. Assigning Checked raises CheckedChanged,
        /// and this flag makes eingabe_Changed return instead of writing half-refilled values back.
        /// </summary>
        private bool updating;

        /// <summary>
        /// The arrays are indexed 0 to 2 for funds 1 to 3. The same index in every array belongs to
        /// the same fund, and getFonds maps that index to the model object.
        /// </summary>
        private readonly UltraGroupBox[] grpFonds = new UltraGroupBox[3];
        private readonly PercentageInput[] neBruttorendite = new PercentageInput[3];
        private readonly PercentageInput[] neAusgabeaufschlag = new PercentageInput[3];
        private readonly PercentageInput[] neSteuerpflichtigAnteil = new PercentageInput[3];
        private readonly CheckBox[] chkThesErtrag = new CheckBox[3];
        private UltraGroupBox grpEntnahmeplan;
        private PercentageInput neBruttorenditeEntnahmeplan;
        private PercentageInput neAusgabeaufschlagEntnahmeplan;

        public RenditenInvestmentfonds()
        {
            InitializeComponent();
            registerKeyEventHandler(this);
        }

        /// <summary>
        /// Shows the parameters; funds 2 and 3 only when showAll is set; with readOnly nothing can
        /// be changed.
        /// </summary>
        public void setValues(KapitalprodukteParameter parameter, bool showAll, bool readOnly)
        {
            // Edits go to the clone, so the object the caller passed in is not written by this
            // control.
            kapitalprodukteParameter = (KapitalprodukteParameter)parameter.Clone();
            // Funds 2 and 3 are only hidden. Their editors are still filled and written back by
            // eingabe_Changed.
            grpFonds[1].Visible = showAll;
            grpFonds[2].Visible = showAll;
            for (int i = 0; i < 3; i++)
            {
                neBruttorendite[i].ReadOnly = readOnly;
                neAusgabeaufschlag[i].ReadOnly = readOnly;
                neSteuerpflichtigAnteil[i].ReadOnly = readOnly;
                chkThesErtrag[i].Enabled = !readOnly;
            }
            neBruttorenditeEntnahmeplan.ReadOnly = readOnly;
            neAusgabeaufschlagEntnahmeplan.ReadOnly = readOnly;
            // Filling comes last so the editors show the new parameters with the read-only state
            // already applied.
            fillGUI();
        }

        public KapitalprodukteParameter KapitalprodukteParameter
        {
            get { return kapitalprodukteParameter; }
        }

        /// <summary>
        /// Index 0 gives fund 1 and 1 gives fund 2. Any other index, including 2, falls to the
        /// default case and gives fund 3.
        /// </summary>
        private KapitalProdukt getFonds(int index)
        {
            switch (index)
            {
                case 0: return kapitalprodukteParameter.getInvestmentfonds1();
                case 1: return kapitalprodukteParameter.getInvestmentfonds2();
                default: return kapitalprodukteParameter.getInvestmentfonds3();
            }
        }

        public override void fillGUI()
        {
            if (updating || kapitalprodukteParameter == null)
            {
                return;
            }
            // Raised before the first assignment so the CheckedChanged events fired inside this
            // loop are ignored.
            updating = true;
            for (int i = 0; i < 3; i++)
            {
                neBruttorendite[i].Value = getFonds(i).getBruttorendite();
                neAusgabeaufschlag[i].Value = getFonds(i).getAusgabeaufschlag();
                neSteuerpflichtigAnteil[i].Value = getFonds(i).getSteuerpflichtigAnteil();
                chkThesErtrag[i].Checked = getFonds(i).isThesErtrag();
            }
            neBruttorenditeEntnahmeplan.Value = kapitalprodukteParameter.getBruttorenditeEntnahmeplan();
            neAusgabeaufschlagEntnahmeplan.Value = kapitalprodukteParameter.getAusgabeaufschlagSatzEntnahmeplan();
            updating = false;
        }

        /// <summary>
        /// Writes every editor back, not just the sender. Editing fund 1 therefore also rewrites
        /// funds 2 and 3 with the values fillGUI last put into their editors. Convert.ToDecimal
        /// turns a null Value into 0.
        /// </summary>
        private void eingabe_Changed(object sender, EventArgs e)
        {
            if (updating || kapitalprodukteParameter == null)
            {
                return;
            }
            for (int i = 0; i < 3; i++)
            {
                getFonds(i).setBruttorendite(Convert.ToDecimal(neBruttorendite[i].Value));
                getFonds(i).setAusgabeaufschlag(Convert.ToDecimal(neAusgabeaufschlag[i].Value));
                getFonds(i).setSteuerpflichtigAnteil(Convert.ToDecimal(neSteuerpflichtigAnteil[i].Value));
                getFonds(i).setThesErtrag(chkThesErtrag[i].Checked);
            }
            kapitalprodukteParameter.setBruttorenditeEntnahmeplan(Convert.ToDecimal(neBruttorenditeEntnahmeplan.Value));
            kapitalprodukteParameter.setAusgabeaufschlagSatzEntnahmeplan(Convert.ToDecimal(neAusgabeaufschlagEntnahmeplan.Value));
            // Refilling after the writes shows what the model holds after its setters ran.
            fillGUI();
        }

        /// <summary>
        /// Group boxes are stacked 128 px apart, which puts the withdrawal-plan box at y = 384 and
        /// makes the control 512 px high.
        /// </summary>
        private void InitializeComponent()
        {
            SuspendLayout();
            for (int i = 0; i < 3; i++)
            {
                grpFonds[i] = new UltraGroupBox();
                grpFonds[i].Text = "Investmentfonds " + (i + 1);
                grpFonds[i].Location = new System.Drawing.Point(0, i * 128);
                grpFonds[i].Size = new System.Drawing.Size(460, 124);
                neBruttorendite[i] = addZeile(grpFonds[i], "Bruttorendite p.a.", 22);
                neAusgabeaufschlag[i] = addZeile(grpFonds[i], "Ausgabeaufschlag", 48);
                neSteuerpflichtigAnteil[i] = addZeile(grpFonds[i], "steuerpflichtiger Anteil der Erträge", 74);
                chkThesErtrag[i] = new CheckBox();
                chkThesErtrag[i].Text = "Erträge werden thesauriert";
                chkThesErtrag[i].Location = new System.Drawing.Point(10, 98);
                chkThesErtrag[i].Size = new System.Drawing.Size(300, 20);
                chkThesErtrag[i].CheckedChanged += eingabe_Changed;
                grpFonds[i].Controls.Add(chkThesErtrag[i]);
                Controls.Add(grpFonds[i]);
            }
            grpEntnahmeplan = new UltraGroupBox();
            grpEntnahmeplan.Text = "Entnahmeplan";
            grpEntnahmeplan.Location = new System.Drawing.Point(0, 3 * 128);
            grpEntnahmeplan.Size = new System.Drawing.Size(460, 76);
            neBruttorenditeEntnahmeplan = addZeile(grpEntnahmeplan, "Bruttorendite p.a.", 22);
            neAusgabeaufschlagEntnahmeplan = addZeile(grpEntnahmeplan, "Ausgabeaufschlag", 48);
            Controls.Add(grpEntnahmeplan);
            Name = "RenditenInvestmentfonds";
            Size = new System.Drawing.Size(465, 4 * 128);
            ResumeLayout(false);
        }

        /// <summary>
        /// Builds one label and editor row inside parent. The label sits 3 px lower than the editor
        /// so their text lines up. Subscribing Validated means the model is written when focus
        /// leaves the field, not on each keystroke.
        /// </summary>
        private PercentageInput addZeile(Control parent, string text, int y)
        {
            UltraLabel label = new UltraLabel();
            label.Text = text;
            label.Location = new System.Drawing.Point(10, y + 3);
            label.Size = new System.Drawing.Size(280, 18);
            PercentageInput input = new PercentageInput();
            input.Location = new System.Drawing.Point(300, y);
            input.Size = new System.Drawing.Size(140, 22);
            input.Validated += eingabe_Changed;
            parent.Controls.Add(label);
            parent.Controls.Add(input);
            return input;
        }
    }
}
