/*
 * Shows one person's statutory health and care contribution and lets the user edit the additional
 * contribution rate and two yes/no answers on pensioners' insurance. setData stores vipa and calls
 * fillGUI, which loads the controls from Kunde.getPerson(vipa) and from SozialversicherungsUtil.
 * Each edit handler writes one value back to that person's social insurance data and then calls
 * fillGUI again, so the read-only contribution fields are reloaded. The updating flag, shared by
 * fillGUI and the radio handlers, stops the Checked changes made inside fillGUI from being written
 * back or re-entering fillGUI.
 */
using System;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Common_Base_Calc.Types.Enums;
using Common_Core.Util;
using Common_UI.Components.Input;

namespace Common_UI.CustomControls.Sozialversicherung
{
    /// <summary>
    /// Statutory health and care insurance of a compulsorily insured person: the contribution
    /// follows from the income (shown, not entered); the additional contribution rate and the
    /// questions on the pensioners' insurance are entered.
    /// </summary>
    public class GesetzlichPflicht : Common_UI.ApplicationImplementation.Base.UIBasisControl
    {
        /// <summary>
        /// True while fillGUI writes to the controls. Setting Checked there raises CheckedChanged,
        /// and during that time the handlers and fillGUI itself return early.
        /// </summary>
        private bool updating;
        /// <summary>
        /// Set by setData; every read and write passes it to Kunde.getPerson, so setData has to run
        /// before the handlers act on meaningful data.
        /// </summary>
        private VIPA vipa;

        private UltraGroupBox grpBeitrag;
        private UltraLabel lblBeitragProMonat;
        private CurrencyInput naBeitragProMonat;
        private UltraLabel lblBeitragProJahr;
        private CurrencyInput naBeitragProJahr;
        private UltraLabel lblZusatzbeitrag;
        private PercentageInput neZusatzbeitrag;
        private UltraGroupBox grpRuhestand;
        private UltraLabel lblAnspruchGRV;
        private RadioButton rdbAnspruchGRVJa;
        private RadioButton rdbAnspruchGRVNein;
        private Panel pnlAnspruchGRV;
        private UltraLabel lblVorversicherung;
        private RadioButton rdbVorversicherungJa;
        private RadioButton rdbVorversicherungNein;
        private Panel pnlVorversicherung;

        public GesetzlichPflicht()
        {
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();
        }

        public void setData(VIPA vipa1)
        {
            vipa = vipa1;
            fillGUI();
        }

        public override void fillGUI()
        {
            if (updating)
            {
                return;
            }
            updating = true;
            decimal beitrag = SozialversicherungsUtil.getBeitragKPV(Kunde, vipa);
            // Both fields round half away from zero. The yearly value is 12 times the unrounded
            // monthly amount, so a monthly 100.004 shows as 100.00 while the year shows 1200.05,
            // not 1200.00.
            naBeitragProMonat.Value = Math.Round(beitrag, 2, MidpointRounding.AwayFromZero);
            naBeitragProJahr.Value = Math.Round(beitrag * 12, 2, MidpointRounding.AwayFromZero);
            neZusatzbeitrag.Value = Kunde.getPerson(vipa).getSozialversicherungsdaten().getZusatzBeitragGKV();
            rdbAnspruchGRVJa.Checked = Kunde.getPerson(vipa).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente();
            // Only the Ja state is stored, so Nein is set to its opposite to keep exactly one
            // button of the pair checked.
            rdbAnspruchGRVNein.Checked = !rdbAnspruchGRVJa.Checked;
            rdbVorversicherungJa.Checked = Kunde.getPerson(vipa).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();
            rdbVorversicherungNein.Checked = !rdbVorversicherungJa.Checked;
            updating = false;
        }

        private void neZusatzbeitrag_Validated(object sender, EventArgs e)
        {
            // Validated fires after the input loses focus and passes validation; the following
            // fillGUI reloads every field, including the computed contribution, from the updated
            // data.
            Kunde.getPerson(vipa).getSozialversicherungsdaten().setZusatzBeitragGKV(Convert.ToDecimal(neZusatzbeitrag.Value));
            fillGUI();
        }

        /// <summary>
        /// Only the Ja buttons are wired. Clicking Nein unchecks Ja in the same panel, which raises
        /// this event with Checked false, so both answers reach the setter.
        /// </summary>
        private void rdbAnspruchGRVJa_CheckedChanged(object sender, EventArgs e)
        {
            if (updating) return;
            Kunde.getPerson(vipa).getSozialversicherungsdaten().setAnspruecheGesetzlicheAltersrente(rdbAnspruchGRVJa.Checked);
            fillGUI();
        }

        private void rdbVorversicherungJa_CheckedChanged(object sender, EventArgs e)
        {
            if (updating) return;
            Kunde.getPerson(vipa).getSozialversicherungsdaten().setErfuellungVorversicherungszeit(rdbVorversicherungJa.Checked);
            fillGUI();
        }

        /// <summary>
        /// Stacks two group boxes vertically and wires the events; the contribution inputs are
        /// read-only, so only the rate and the radio pairs can change data.
        /// </summary>
        private void InitializeComponent()
        {
            grpBeitrag = new UltraGroupBox();
            lblBeitragProMonat = new UltraLabel();
            naBeitragProMonat = new CurrencyInput();
            lblBeitragProJahr = new UltraLabel();
            naBeitragProJahr = new CurrencyInput();
            lblZusatzbeitrag = new UltraLabel();
            neZusatzbeitrag = new PercentageInput();
            grpRuhestand = new UltraGroupBox();
            lblAnspruchGRV = new UltraLabel();
            pnlAnspruchGRV = new Panel();
            rdbAnspruchGRVJa = new RadioButton();
            rdbAnspruchGRVNein = new RadioButton();
            lblVorversicherung = new UltraLabel();
            pnlVorversicherung = new Panel();
            rdbVorversicherungJa = new RadioButton();
            rdbVorversicherungNein = new RadioButton();
            SuspendLayout();

            grpBeitrag.Text = "Beitrag zur gesetzlichen Kranken- und Pflegeversicherung";
            grpBeitrag.Location = new System.Drawing.Point(0, 0);
            grpBeitrag.Size = new System.Drawing.Size(500, 110);
            addZeile(grpBeitrag, lblBeitragProMonat, "Beitrag pro Monat", naBeitragProMonat, 22);
            addZeile(grpBeitrag, lblBeitragProJahr, "Beitrag pro Jahr", naBeitragProJahr, 50);
            addZeile(grpBeitrag, lblZusatzbeitrag, "Zusatzbeitrag der Krankenkasse", neZusatzbeitrag, 78);
            naBeitragProMonat.ReadOnly = true;
            naBeitragProJahr.ReadOnly = true;
            neZusatzbeitrag.Validated += neZusatzbeitrag_Validated;

            grpRuhestand.Text = "Krankenversicherung der Rentner";
            grpRuhestand.Location = new System.Drawing.Point(0, 118);
            grpRuhestand.Size = new System.Drawing.Size(500, 84);
            addJaNein(grpRuhestand, lblAnspruchGRV, "Anspruch auf gesetzliche Altersrente", pnlAnspruchGRV, rdbAnspruchGRVJa, rdbAnspruchGRVNein, 22);
            addJaNein(grpRuhestand, lblVorversicherung, "Vorversicherungszeit erfüllt", pnlVorversicherung, rdbVorversicherungJa, rdbVorversicherungNein, 50);
            rdbAnspruchGRVJa.CheckedChanged += rdbAnspruchGRVJa_CheckedChanged;
            rdbVorversicherungJa.CheckedChanged += rdbVorversicherungJa_CheckedChanged;

            Controls.Add(grpBeitrag);
            Controls.Add(grpRuhestand);
            Name = "GesetzlichPflicht";
            Size = new System.Drawing.Size(500, 205);
            ResumeLayout(false);
        }

        private static void addZeile(Control parent, UltraLabel label, string text, Control input, int y)
        {
            label.Text = text;
            // The label sits 3 pixels below its input so its 18-pixel text lines up inside the
            // 22-pixel row; the callers space rows 28 pixels apart.
            label.Location = new System.Drawing.Point(10, y + 3);
            label.Size = new System.Drawing.Size(300, 18);
            input.Location = new System.Drawing.Point(330, y);
            input.Size = new System.Drawing.Size(150, 22);
            parent.Controls.Add(label);
            parent.Controls.Add(input);
        }

        /// <summary>
        /// Each pair gets its own panel because Windows Forms radio buttons exclude each other per
        /// container; without the panels, all four buttons in the group box would form one group.
        /// </summary>
        private static void addJaNein(Control parent, UltraLabel label, string text, Panel panel, RadioButton ja, RadioButton nein, int y)
        {
            ja.Text = "Ja";
            ja.Location = new System.Drawing.Point(0, 0);
            ja.Size = new System.Drawing.Size(60, 20);
            nein.Text = "Nein";
            nein.Location = new System.Drawing.Point(70, 0);
            nein.Size = new System.Drawing.Size(70, 20);
            panel.Controls.Add(ja);
            panel.Controls.Add(nein);
            panel.Size = new System.Drawing.Size(150, 22);
            // The panel is then placed like any other input, at x 330 on the row.
            addZeile(parent, label, text, panel, y);
        }
    }
}
