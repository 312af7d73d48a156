/*
 * Lays out labelled editors for one employee's personal, tax and health-insurance data and keeps
 * them in step with the customer. fillGUI reads the values from the customer's prospect person and
 * its social-insurance data, and datenGeaendert writes every field back whenever any editor
 * changes. setData must run first, since it stores the customer, the service start and the
 * scenario before filling the editors. The updating flag stops the value assignments in fillGUI
 * from looping back into the model. Private insurance amounts are yearly in the model but monthly
 * on screen, so they are divided by 12 on the way in and multiplied by 12 on the way out.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using EvraRia.Util;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Tool_UI.BAVGR2.ApplicationFrames;

namespace Tool_UI.VALNENO.CustomControls
{
    /// <summary>
    /// The personal and payroll data of one employee in the single consultation: the data that
    /// VALNENOSzenario.saveMitarbeiter takes back into the employee, with the service start and the
    /// further pay items (ErfassungLohndaten). Every change is written to the customer at once and
    /// raises updateGUI, so the dialog refreshes its other tabs.
    /// </summary>
    public class UCPersonendaten : UIBasisControl
    {
        private readonly UltraComboEditor cbAnrede = new UltraComboEditor();
        private readonly UltraTextEditor txtVorname = new UltraTextEditor();
        private readonly UltraTextEditor txtName = new UltraTextEditor();
        private readonly UltraDateTimeEditor dtGeburtsdatum = new UltraDateTimeEditor();
        private readonly UltraDateTimeEditor dtDienstbeginn = new UltraDateTimeEditor();
        private readonly UltraComboEditor cbBundesland = new UltraComboEditor();
        private readonly UltraComboEditor cbLohnsteuerklasse = new UltraComboEditor();
        private readonly DecimalInput neFaktor = new DecimalInput();
        private readonly CurrencyInput neBruttogehalt = new CurrencyInput();
        private readonly UltraCheckEditor chkKirchensteuer = new UltraCheckEditor();
        private readonly CurrencyInput neFreibetrag = new CurrencyInput();
        private readonly CurrencyInput neHinzurechnungsbetrag = new CurrencyInput();
        private readonly UltraComboEditor cbKrankenversicherung = new UltraComboEditor();
        private readonly PercentageInput neZusatzbeitragGKV = new PercentageInput();
        private readonly UltraCheckEditor chkPflegezuschlag = new UltraCheckEditor();
        /// <summary>
        /// fillGUI toggles these: the private-contribution label and input, with the deductible
        /// pair below, show only for a non-statutory status, and the two panels show only in the
        /// statutory case.
        /// </summary>
        protected UltraLabel lblPKVBeitrag = new UltraLabel();
        protected CurrencyInput neBeitragPKV = new CurrencyInput();
        private readonly UltraLabel lblAbzugsfaehigerBeitrag = new UltraLabel();
        protected CurrencyInput neAbzugsfaehigerBeitrag = new CurrencyInput();
        protected UltraPanel pnlGKV = new UltraPanel();
        protected UltraPanel pnlPV = new UltraPanel();
        protected CalcButton btnErfassen = new CalcButton();

        /// <summary>
        /// Null until setKundeControl runs; while it is null, datenGeaendert ignores every change
        /// event.
        /// </summary>
        private Kunde kundeControl;
        /// <summary>
        /// Held only by this control: datenGeaendert replaces it from the date editor but does not
        /// store it in the person, so callers read it back through getDienstbeginn.
        /// </summary>
        private DateTimeJN dienstbeginn;
        private BAVGRSzenario2 szenario;
        /// <summary>
        /// True while fillGUI assigns the editors, so the change events raised by those assignments
        /// do not write half-filled values back.
        /// </summary>
        private bool updating;
        /// <summary>
        /// Next free layout row: addZeile and addPanel place their controls at y = 10 + zeile * 27
        /// and then advance it.
        /// </summary>
        private int zeile;

        public UCPersonendaten()
        {
            // The call order fixes the row order; for example the sixth call (Bundesland, zeile 5)
            // lands at y = 10 + 5 * 27 = 145. The private-contribution rows and the two panels
            // each keep their own row, so whichever pair is hidden leaves blank rows.
            addZeile("Anrede", cbAnrede);
            addZeile("Vorname", txtVorname);
            addZeile("Name", txtName);
            addZeile("Geburtsdatum", dtGeburtsdatum);
            addZeile("Dienstbeginn", dtDienstbeginn);
            addZeile("Bundesland", cbBundesland);
            addZeile("Steuerklasse", cbLohnsteuerklasse);
            addZeile("Faktor", neFaktor);
            addZeile("Bruttogehalt pro Jahr", neBruttogehalt);
            addZeile("Kirchensteuerpflichtig", chkKirchensteuer);
            addZeile("Lohnsteuerfreibetrag", neFreibetrag);
            addZeile("Hinzurechnungsbetrag", neHinzurechnungsbetrag);
            addZeile("Krankenversicherung", cbKrankenversicherung);
            addZeile("Beitrag private KV/PV pro Monat", neBeitragPKV, lblPKVBeitrag);
            addZeile("davon steuerlich abzugsfähig", neAbzugsfaehigerBeitrag, lblAbzugsfaehigerBeitrag);
            addPanel(pnlGKV, "Zusatzbeitrag GKV", neZusatzbeitragGKV);
            addPanel(pnlPV, "Beitragszuschlag Pflegeversicherung (kinderlos)", chkPflegezuschlag);
            addZeile("Sonstige Bezüge, bestehende bAV, Be- und Abzüge", btnErfassen);

            // The combos are filled only when an application context exists. Without one they stay
            // empty, and because datenGeaendert type-checks each combo value, an empty combo
            // leaves the model unchanged.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() != null)
            {
                fillCombo(cbAnrede, typeof(Anrede));
                fillCombo(cbBundesland, typeof(Bundesland));
                fillCombo(cbLohnsteuerklasse, typeof(Lohnsteuerklasse));
                fillCombo(cbKrankenversicherung, typeof(Krankenversicherung));
            }
            // Combos write back as soon as their value changes, while text, date and number
            // editors write back on Validated, when focus leaves them, and not on every keystroke.
            foreach (Control c in new Control[] { cbAnrede, cbBundesland, cbLohnsteuerklasse, cbKrankenversicherung })
            {
                ((UltraComboEditor)c).ValueChanged += new EventHandler(datenGeaendert);
            }
            foreach (Control c in new Control[] { txtVorname, txtName, dtGeburtsdatum, dtDienstbeginn, neFaktor, neBruttogehalt,
                neFreibetrag, neHinzurechnungsbetrag, neZusatzbeitragGKV, neBeitragPKV, neAbzugsfaehigerBeitrag })
            {
                c.Validated += new EventHandler(datenGeaendert);
            }
            chkKirchensteuer.CheckedChanged += new EventHandler(datenGeaendert);
            chkPflegezuschlag.CheckedChanged += new EventHandler(datenGeaendert);
            btnErfassen.Click += new EventHandler(btnErfassen_Click);
            this.Size = new Size(998, 538);
        }

        /// <summary>
        /// Puts the label at x 10 and the editor at x 300 in the current row. A supplied label is
        /// reused so fillGUI can hide it later; otherwise a new one is created. A CalcButton gets
        /// width 22 and any other control 160.
        /// </summary>
        private void addZeile(string text, Control control, UltraLabel label = null)
        {
            label = label ?? new UltraLabel();
            label.Text = text;
            label.Location = new Point(10, 10 + zeile * 27);
            label.Size = new Size(280, 22);
            control.Location = new Point(300, 10 + zeile * 27);
            control.Size = new Size(control is CalcButton ? 22 : 160, 22);
            this.Controls.Add(label);
            this.Controls.Add(control);
            zeile++;
        }

        /// <summary>
        /// Child positions are relative to the panel's client area, so the editor at x 290 inside a
        /// panel at x 10 lines up with the addZeile editors at x 300.
        /// </summary>
        private void addPanel(UltraPanel panel, string text, Control control)
        {
            UltraLabel label = new UltraLabel();
            label.Text = text;
            label.Location = new Point(0, 0);
            label.Size = new Size(280, 22);
            control.Location = new Point(290, 0);
            control.Size = new Size(160, 22);
            panel.ClientArea.Controls.Add(label);
            panel.ClientArea.Controls.Add(control);
            panel.Location = new Point(10, 10 + zeile * 27);
            panel.Size = new Size(450, 22);
            this.Controls.Add(panel);
            zeile++;
        }

        /// <summary>
        /// fillGUI assigns enum values to Value and datenGeaendert expects enum values back, which
        /// relies on each pair's Key holding the enum value.
        /// </summary>
        private static void fillCombo(UltraComboEditor combo, Type enumType)
        {
            combo.DisplayMember = "Value";
            combo.ValueMember = "Key";
            combo.DataSource = EnumTextPairProvider.getAvailableEnumsWithText(enumType);
        }

        /// <summary>
        /// The order matters. The scenario is read from the customer just stored, and fillGUI needs
        /// both the customer and the service start in place. The cast throws if the customer's
        /// scenario is not a BAVGRSzenario2.
        /// </summary>
        public virtual void setData(Kunde parKunde, DateTimeJN parDienstbeginn)
        {
            setKundeControl(parKunde);
            setDienstbeginn(parDienstbeginn);
            setBAVGRSzenario2((BAVGRSzenario2)getKundeControl().getSzenario());
            fillGUI();
        }

        /// <summary>
        /// Keeps its own reference and also hands the customer to the base class through setKunde.
        /// </summary>
        public void setKundeControl(Kunde value)
        {
            kundeControl = value;
            setKunde(value);
        }

        public Kunde getKundeControl()
        {
            return kundeControl;
        }

        public void setDienstbeginn(DateTimeJN value)
        {
            dienstbeginn = value;
        }

        public DateTimeJN getDienstbeginn()
        {
            return dienstbeginn;
        }

        public void setBAVGRSzenario2(BAVGRSzenario2 value)
        {
            szenario = value;
        }

        public BAVGRSzenario2 getBAVGRSzenario2()
        {
            return szenario;
        }

        /// <summary>
        /// Requires kundeControl to be set, and the person's social-insurance data must be a
        /// Sozialversicherungsdaten or the cast throws.
        /// </summary>
        public override void fillGUI()
        {
            updating = true;
            Person person = kundeControl.getInteressent();
            Sozialversicherungsdaten sv = (Sozialversicherungsdaten)person.getSozialversicherungsdaten();
            cbAnrede.Value = person.getAnrede();
            txtVorname.Text = person.getVorname();
            txtName.Text = person.getName();
            dtGeburtsdatum.Value = person.getGeburtsdatum().getDateTime();
            // A missing service start clears the date editor instead of dereferencing null.
            dtDienstbeginn.Value = dienstbeginn == null ? null : (object)dienstbeginn.getDateTime();
            cbBundesland.Value = kundeControl.getBundesland();
            cbLohnsteuerklasse.Value = person.getLohnsteuerklasse();
            neFaktor.Value = kundeControl.getFaktorF();
            neBruttogehalt.Value = person.getEinnahmen().getBruttogehalt().getBetragswert();
            chkKirchensteuer.Checked = person.isKirchensteuerpflichtig();
            neFreibetrag.Value = person.getLohnsteuerfreibetrag();
            neHinzurechnungsbetrag.Value = person.getLohnsteuerhinzurechnungsbetrag();
            cbKrankenversicherung.Value = sv.getStatusKrankenversicherung();
            neZusatzbeitragGKV.Value = sv.getZusatzBeitragGKV();
            chkPflegezuschlag.Checked = person.getLohndaten().isPflegezuschlag();
            // The model holds yearly amounts; for example, a stored 3600 shows as 300 here, and
            // datenGeaendert turns 300 back into 3600.
            neBeitragPKV.Value = sv.getBeitragKPVPrivatEingegeben() / 12;
            neAbzugsfaehigerBeitrag.Value = sv.getBeitragPrivateKrankenPflegeVersicherungAbsetzbar() / 12;

            // Only GESETZLICH counts as statutory, and every other status shows the private rows.
            // Visibility is set only here, so after a change in the insurance combo it updates on
            // the next fillGUI call.
            bool gesetzlich = sv.getStatusKrankenversicherung() == Krankenversicherung.GESETZLICH;
            pnlGKV.Visible = gesetzlich;
            pnlPV.Visible = gesetzlich;
            lblPKVBeitrag.Visible = neBeitragPKV.Visible = !gesetzlich;
            lblAbzugsfaehigerBeitrag.Visible = neAbzugsfaehigerBeitrag.Visible = !gesetzlich;
            updating = false;
        }

        /// <summary>
        /// Writes every editor back on any single change, not just the sender's field, then raises
        /// updateGUI. Combo and date values are written only when they hold the expected type, so
        /// an empty selection or a cleared date keeps the old model value.
        /// </summary>
        private void datenGeaendert(object sender, EventArgs e)
        {
            if (updating || kundeControl == null)
            {
                return;
            }
            Person person = kundeControl.getInteressent();
            Sozialversicherungsdaten sv = (Sozialversicherungsdaten)person.getSozialversicherungsdaten();
            if (cbAnrede.Value is Anrede)
            {
                person.setAnrede((Anrede)cbAnrede.Value);
            }
            person.setVorname(txtVorname.Text);
            person.setName(txtName.Text);
            if (dtGeburtsdatum.Value is DateTime)
            {
                person.setGeburtsdatum(new DateTimeJN(((DateTime)dtGeburtsdatum.Value).Ticks));
            }
            if (dtDienstbeginn.Value is DateTime)
            {
                // Only the local field changes; the person is not touched.
                dienstbeginn = new DateTimeJN(((DateTime)dtDienstbeginn.Value).Ticks);
            }
            if (cbBundesland.Value is Bundesland)
            {
                kundeControl.setBundesland((Bundesland)cbBundesland.Value);
            }
            if (cbLohnsteuerklasse.Value is Lohnsteuerklasse)
            {
                person.setLohnsteuerklasse((Lohnsteuerklasse)cbLohnsteuerklasse.Value);
            }
            // Convert.ToDecimal turns a null value into 0, so an emptied factor or GKV surcharge
            // is stored as 0.
            kundeControl.setFaktorF(Convert.ToDecimal(neFaktor.Value));
            person.getEinnahmen().getBruttogehalt().setBetragswert(neBruttogehalt.Value);
            person.setKirchensteuerpflichtig(chkKirchensteuer.Checked);
            person.setLohnsteuerfreibetrag(neFreibetrag.Value);
            person.setLohnsteuerhinzurechnungsbetrag(neHinzurechnungsbetrag.Value);
            if (cbKrankenversicherung.Value is Krankenversicherung)
            {
                sv.setStatusKrankenversicherung((Krankenversicherung)cbKrankenversicherung.Value);
            }
            sv.setZusatzBeitragGKV(Convert.ToDecimal(neZusatzbeitragGKV.Value));
            person.getLohndaten().setPflegezuschlag(chkPflegezuschlag.Checked);
            sv.setBeitragKPVPrivatEingegeben(neBeitragPKV.Value * 12);
            sv.setBeitragPrivateKrankenPflegeVersicherungAbsetzbar(neAbzugsfaehigerBeitrag.Value * 12);
            fireUpdateGUI();
        }

        private void btnErfassen_Click(object sender, EventArgs e)
        {
            // The dialog is modal on the same customer object, and updateGUI is raised after it
            // closes, however it was closed.
            new ErfassungLohndaten(kundeControl, VIPA.VI).ShowDialog();
            fireUpdateGUI();
        }
    }
}
