/*
 * Runs a gross-to-net pay calculator window. The user picks a year, birth year, period, amount,
 * federal state, occupational group, mandatory pension scheme, tax class, church tax, children,
 * child allowance, health insurance contribution and factor. Each change handler copies its
 * control's value into a matching field and then calls fillGUI. fillGUI writes all fields back
 * into the controls, reads the amount inputs and builds an InputBruttoNetto. It passes that to
 * BruttoNettoService and shows the returned taxes, contributions and net in the result fields and
 * a pie chart. The fields plus the initGUI and guiFertig flags are the shared state. The
 * constructor must fill every list before initGUI is set, and OnLoad runs the first calculation.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Charting.PieChart3D;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.BruttoNetto;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinEditors;
using Enum = System.Enum;

namespace Common_UI.ApplicationFrames.Rechentools
{
    public class Brutto_Netto : UIDetailmasken
    {
        /// <summary>
        /// Being readonly, it can only be assigned inside the constructor, so once true it stays
        /// true for the lifetime of the form.
        /// </summary>
        private readonly bool initGUI;
        /// <summary>
        /// Starts from the application's calculation date. cbJahr_SelectedIndexChanged replaces it
        /// whenever a year is picked, including the assignment fillGUI makes from selectedJahr.
        /// </summary>
        private DateTimeJN jahr = AppContextProvider.getApplicationContext().getBerechnungsdatum();
        /// <summary>
        /// Pushed into cbBundesland on the first fillGUI, so the state combo opens on this value
        /// rather than on its first sorted entry.
        /// </summary>
        private Bundesland bundesland = Bundesland.BAYERN;
        /// <summary>
        /// Holds the enum's default value until cbSteuerk reports a choice.
        /// </summary>
        private Lohnsteuerklasse steuerklasse;
        /// <summary>
        /// Holds the enum's default value until cbKrankenv reports a choice. Only the value
        /// gesetzlich unlocks the contribution input.
        /// </summary>
        private Krankenversicherung krankenversicherung;
        /// <summary>
        /// The default 0 equals the first item of cbKinderfrei, so IndexOf finds it on the first
        /// pass.
        /// </summary>
        private decimal kinderfrei;
        /// <summary>
        /// The default false matches rbKinderNein being checked in the designer, so the first pass
        /// locks the allowance combo.
        /// </summary>
        private bool checkedKinder;
        /// <summary>
        /// Holds the enum's default value until cbZeitraum reports a choice. Only YEARLY changes
        /// the result title.
        /// </summary>
        private Zahlungsweise zahlung;
        /// <summary>
        /// Re-read from neFreibetrag on every pass of fillGUI. Between passes it only mirrors the
        /// last value sent.
        /// </summary>
        private decimal freibetrag;
        /// <summary>
        /// Re-read from neHinzu on every pass of fillGUI, like freibetrag.
        /// </summary>
        private decimal hinzu;
        private Pflichtversorgung pflichtversorgung = Pflichtversorgung.GEWERBESTEUER;
        /// <summary>
        /// The constructor uses this default to fill the Pflichtversorgung list before any group
        /// has been chosen.
        /// </summary>
        private Berufsgruppe berufsgruppe = Berufsgruppe.MITGLIEDSTAAT_EU_OHNE_KV_UND_PFLEGEVERS_PFLICHT_AG;
        /// <summary>
        /// True while no calculation is running. fillGUI clears it on entry and sets it again after
        /// the last output field is written.
        /// </summary>
        private bool guiFertig = true;
        /// <summary>
        /// Only a placeholder. The constructor overwrites it with the year of the calculation date.
        /// </summary>
        private int gebJahr = DateTimeJN.today().getYear();
        /// <summary>
        /// The default treats the entered amount as gross, which matches the designer text of
        /// lblBrutto.
        /// </summary>
        private BerechnungsOptionBruttoNetto berechnungsOption =
            BerechnungsOptionBruttoNetto.VERGUETUNG_BRUTTO_INCLUDIERT;
        /// <summary>
        /// The default true matches rbKirchenJa being checked in the designer.
        /// </summary>
        private bool kirchensteuer = true;
        /// <summary>
        /// The key is January 1 of the chosen year and the value is its display text. fillGUI
        /// writes only the key back to cbJahr.
        /// </summary>
        private KeyValuePair<DateTimeJN, string> selectedJahr;
        /// <summary>
        /// Copied from neFaktor on every pass of fillGUI and passed unchanged to the input object.
        /// </summary>
        private decimal faktor;

        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraLabel lblBrutto;
        private Infragistics.Win.Misc.UltraLabel lblFreibetrag;
        private Infragistics.Win.Misc.UltraLabel lblJahr;
        private Infragistics.Win.Misc.UltraLabel lblZeitraum;
        private Infragistics.Win.Misc.UltraLabel lblSteuerklasse;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbSteuerk;
        private Infragistics.Win.Misc.UltraLabel lblKirchen;
        private System.Windows.Forms.RadioButton rbKirchenJa;
        private System.Windows.Forms.RadioButton rbKirchenNein;
        private Infragistics.Win.Misc.UltraLabel lblKrankenvers;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbKrankenv;
        private Infragistics.Win.Misc.UltraLabel lblKrankenv;
        private Infragistics.Win.Misc.UltraLabel lblKinderfrei;
        private System.Windows.Forms.RadioButton rbKinderJa;
        private System.Windows.Forms.RadioButton rbKinderNein;
        private Infragistics.Win.Misc.UltraLabel lblKinder;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbKinderfrei;
        private Infragistics.Win.Misc.UltraLabel lblBundesland;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBundesland;
        private Infragistics.Win.Misc.UltraLabel lblFaktor;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbJahr;
        private Common_UI.Components.Input.CurrencyInput neFreibetrag;
        private Common_UI.Components.Input.CurrencyInput neKrankenvers;
        private Common_UI.Components.Input.DecimalInput neFaktor;
        private Infragistics.Win.Misc.UltraLabel label16;
        private Infragistics.Win.Misc.UltraLabel label17;
        private Infragistics.Win.Misc.UltraLabel label18;
        private Common_UI.Components.Input.CurrencyInput naNettoGehalt;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbZeitraum;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.Misc.UltraPanel pKirschensteuer;
        private Infragistics.Win.Misc.UltraPanel pKinder;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbPflichtversorgung;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBerufsgruppe;
        private Infragistics.Win.Misc.UltraLabel lblPflichtversorgung;
        private Infragistics.Win.Misc.UltraLabel lblBerufsgruppe;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbGebjahr;
        private Infragistics.Win.Misc.UltraLabel lblGeb;
        private Infragistics.Win.Misc.UltraLabel lblLohn;
        private Common_UI.Components.Input.CurrencyInput naKirchensteuer;
        private Common_UI.Components.Input.CurrencyInput naNetto;
        private Infragistics.Win.Misc.UltraLabel lblRenten;
        private Infragistics.Win.Misc.UltraLabel lblNetto;
        private Infragistics.Win.Misc.UltraLabel lblKrankenPflegeVers;
        private Infragistics.Win.Misc.UltraLabel lblSoli;
        private Infragistics.Win.Misc.UltraLabel lblArbeitslos;
        private Common_UI.Components.Input.CurrencyInput naSoli;
        private Infragistics.Win.Misc.UltraLabel lblKirchenst;
        private Common_UI.Components.Input.CurrencyInput naLohn;
        private Common_UI.Components.Input.CurrencyInput naAV;
        private Common_UI.Components.Input.CurrencyInput naKV;
        private Common_UI.Components.Input.CurrencyInput naRV;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Infragistics.Win.Misc.UltraPanel panelFaktor;
        private Infragistics.Win.Misc.UltraLabel lblVerguetung;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbVerguetung;
        private Infragistics.Win.Misc.UltraPanel panel2;
        /// <summary>
        /// Shows the gross amount returned by the service. It is read-only and is never read back
        /// into the calculation.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput naBrutto;
        private Infragistics.Win.Misc.UltraLabel lblagBrutto;
        private Infragistics.Win.Misc.UltraGroupBox gbErgebnis;
        /// <summary>
        /// The amount the user enters. The calculation option decides whether the service treats it
        /// as gross or as net.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput neBrutto;
        private Infragistics.Win.Misc.UltraLabel lblTextNegativeWerte;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Common_UI.Components.Input.CurrencyInput neHinzu;
        private PieChart3DNettoAufwand pieChart3DNettoAufwand1;
        /// <summary>
        /// The four binding sources hold KeyValuePairJN&lt;Enum, string&gt; items. The combos bound
        /// to them show Value and return Key, which the handlers cast back to the matching enum.
        /// </summary>
        private System.Windows.Forms.BindingSource bindingPflichtversorgung;
        private System.Windows.Forms.BindingSource bindingBundesland;
        private System.Windows.Forms.BindingSource bindingBerufsgruppe;
        private System.Windows.Forms.BindingSource bindingZahlungsweise;

        public Brutto_Netto()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
            registerKeyEventHandler(this);
            lblTitel.Text = "Brutto-Netto-Rechner";

            // 2014 hinzu
            IListJN<KeyValuePair<DateTimeJN, string>> yearList = new ListJN<KeyValuePair<DateTimeJN, string>>();
            yearList.add(new KeyValuePair<DateTimeJN, string>(new DateTimeJN(2014, 1, 1), "2014"));
            yearList.add(new KeyValuePair<DateTimeJN, string>(new DateTimeJN(2015, 1, 1), "2015"));
            // Value shows the year text, while Key makes cbJahr.Value the date that
            // cbJahr_SelectedIndexChanged casts to DateTimeJN.
            cbJahr.DisplayMember = "Value";
            cbJahr.ValueMember = "Key";
            cbJahr.DataSource = yearList;
            // The last entry in the list is preselected, so a newly added year becomes the
            // default.
            selectedJahr = yearList.get(yearList.size() - 1);

            // The child allowance runs from 0 to 4.5 in steps of 0.5, which gives ten items. The
            // loop counter is decimal so that the items compare exactly with kinderfrei.
            for (var i = 0m; i < 5; i += 0.5m)
	        {
		        cbKinderfrei.Items.Add(i);
	        }

            // Combobox fuer Bundesland
            // Hack fuer sortiertes Binden der Combobox
            SortedList<string, KeyValuePairJN<Enum, string>> ret = new SortedList<string, KeyValuePairJN<Enum, string>>();

            foreach (var s in EnumTextPairProvider.getAvailableEnumsWithText(typeof (Bundesland)))
            {
                ret.Add(s.Value, s);
            }

            foreach (var i in ret)
            {
                // The items are added in sorted text order, so the dropdown lists the states
                // alphabetically.
                this.bindingBundesland.Add(i.Value);
            }

            // Combobox fuer Steuerklasse
            this.cbSteuerk.DisplayMember = "Value";
            this.cbSteuerk.ValueMember = "Key";
            // Tax classes and insurance kinds are bound directly and keep the order the provider
            // returns, without sorting.
            this.cbSteuerk.DataSource = EnumTextPairProvider.getAvailableEnumsWithText(typeof(Lohnsteuerklasse));

            // Combobox fuer Krankenversicherung
            this.cbKrankenv.DisplayMember = "Value";
            this.cbKrankenv.ValueMember = "Key";
            this.cbKrankenv.DataSource = EnumTextPairProvider.getAvailableEnumsWithText(typeof(Krankenversicherung));

            // Combobox fuer Zahlungsweise
            SortedList<string, KeyValuePairJN<Enum, string>> ret2 = new SortedList<string, KeyValuePairJN<Enum, string>>();

            foreach (var s in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Zahlungsweise)))
            {
                ret2.Add(s.Value, s);
            }

            // Semi-annual, quarterly and one-off payments are left out, so the period can only be
            // a yearly or a monthly value. cbZeitraum_SelectedIndexChanged relies on this when it
            // sets the result title.
            foreach (var i in ret2)
            {
                // The item key is the boxed enum, so a direct cast recovers the Zahlungsweise
                // value for the filter.
                var enumValue = (Zahlungsweise)i.Value.getKey();
                if (enumValue != Zahlungsweise.HALBYEARLY && enumValue != Zahlungsweise.QUARTERLY
                    && enumValue != Zahlungsweise.ONEOFF)
                {
                    this.bindingZahlungsweise.Add(i.Value);
                }
            }

            // Combobox fuer Berufsgruppe fuellen
            SortedList<string, KeyValuePairJN<Enum, string>> berufsgruppeList =
                new SortedList<string, KeyValuePairJN<Enum, string>>();

            foreach (var s in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Berufsgruppe)))
            {
                berufsgruppeList.Add(s.Value, s);
            }

            // Three EU member-state groups are excluded from the list. The default berufsgruppe
            // field uses a member-state value that is not in this exclusion.
            foreach (var i in berufsgruppeList)
            {
                var enumValue = (Berufsgruppe)i.Value.getKey();
                if (enumValue != Berufsgruppe.MITGLIEDSTAAT_EU_OHNE_KUV_UND_ARV_PFLICHT_AN
                    && enumValue != Berufsgruppe.MITGLIEDSTAAT_EU_OHNE_ARV_PFLICHT_AN
                    && enumValue != Berufsgruppe.MITGLIEDSTAAT_EU_OHNE_KUV_PFLICHT_AN
                    )
                {
                    this.bindingBerufsgruppe.Add(i.Value);
                }
            }

            // Fills the Pflichtversorgung list for the default occupational group before any user
            // choice, so the combo is never empty when the form first computes.
            selektierePflichtversorgungNachBeruf(berufsgruppe);

            // Combobox fuer Verguetungsmoeglichkeit fuellen
            this.cbVerguetung.Items.Add(BerechnungsOptionBruttoNetto.VERGUETUNG_BRUTTO_ZUZUEGLICH);
            // The enum values themselves are the items, so cbVerguetung.Value is the enum that
            // cbVerguetung_SelectedIndexChanged casts.
            this.cbVerguetung.Items.Add(BerechnungsOptionBruttoNetto.VERGUETUNG_BRUTTO_INCLUDIERT);

            // The chart is set up only when an application context exists. Without one, Grafik
            // later writes data to a chart that setChart never prepared.
            if (AppContextProvider.getApplicationContext() != null)
            {
                this.pieChart3DNettoAufwand1.setChart();
            }

            // The birth year defaults to the calculation year and replaces the today-based value
            // from the field initializer.
            this.gebJahr = jahr.getYear();

            initGUI = true;
        }

        /// <summary>
        /// The first calculation runs here, after the base form has loaded. The constructor itself
        /// never calculates, because initGUI is still false while it fills the lists.
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            fillGUI();
        }

        private void fillGUI()
        {
            // initGUI is set only at the end of the constructor, so the ValueChanged events raised
            // while the constructor fills the combo boxes do not start a calculation before every
            // list is bound.
            if (!initGUI)
            {
                return;
            }
            
            // Re-entrancy guard. Setting the combo values below raises their ValueChanged
            // handlers, which call fillGUI again; without this flag each assignment would start a
            // nested recalculation.
            if (!this.guiFertig)
            {
                return;
            }

            // Every path after this point must reach the reset at the end. If the service throws,
            // guiFertig stays false and later calls return at once.
            this.guiFertig = false;

            // The list is emptied and refilled on each pass. The stored gebJahr, not the combo, is
            // the value that survives the rebuild.
            this.cbGebjahr.Items.Clear();

            // Builds 80 birth years ending at the calculation year. For a calculation year of 2015
            // the list runs 1936 to 2015. It is rebuilt on every call, so changing the year moves
            // the range.
            var startgj = jahr.addYears(-79).getYear();
            for (var i = 0; i <= 79; i++)
            {
                this.cbGebjahr.Items.Add(startgj + i);
            }

            // The stored gebJahr has to be restored after the list is rebuilt. If it falls outside
            // the new range, the combo value may not match any item.
            this.cbGebjahr.Value = gebJahr;
            // This assignment can raise cbJahr's handler while guiFertig is false. The handler
            // then stores jahr and selectedJahr and returns at the guard, so the year it stores
            // takes effect in the birth-year range only on the next pass.
            this.cbJahr.Value = selectedJahr.Key;
            this.cbVerguetung.Value = this.berechnungsOption;
            // kinderfrei is compared by value against the decimal items added in the constructor.
            // A value that is not in the list, such as a step other than 0.5, gives index -1.
            this.cbKinderfrei.SelectedIndex = cbKinderfrei.Items.IndexOf(kinderfrei);

            // Each of these assignments may raise its combo's handler. The handler stores the same
            // value back into its field, and its nested fillGUI returns at once because guiFertig
            // is false.
            this.cbBundesland.Value = bundesland;
            this.cbSteuerk.Value = steuerklasse;
            this.cbKrankenv.Value = krankenversicherung;
            this.cbZeitraum.Value = zahlung;
            this.cbBerufsgruppe.Value = this.berufsgruppe;
            this.cbPflichtversorgung.Value = this.pflichtversorgung;

            rbKinderJa.Checked = checkedKinder;
            rbKinderNein.Checked = !checkedKinder;

            // Without children the allowance is reset to the first item, 0, and locked. This is
            // done before the calculation, so a stale allowance is never sent.
            if (rbKinderJa.Checked)
            {
                this.cbKinderfrei.Enabled = true;
            }
            else
            {
                // Selecting index 0 raises cbKinderfrei's handler, which sets kinderfrei to 0
                // before the input object is built below. For example, an allowance of 1.5 left
                // over from earlier becomes 0 once "no children" is checked.
                this.cbKinderfrei.SelectedIndex = 0;
                this.cbKinderfrei.Enabled = false;
            }

            // The factor is read even when panelFaktor is hidden. The service therefore also
            // receives a factor for tax classes other than IV. It starts at 1, which the
            // calculator takes as class IV without the factor method.
            faktor = (decimal) this.neFaktor.Value;
            freibetrag = this.neFreibetrag.Value;
            hinzu = this.neHinzu.Value;

            // The year is passed as a full date and the birth year as January 1 of that year. The
            // order of the arguments must match the InputBruttoNetto constructor.
            IInputBruttoNetto input = new InputBruttoNetto(jahr, zahlung, this.neBrutto.Value,
                bundesland, faktor, kirchensteuer, kinderfrei, steuerklasse, freibetrag, hinzu,
                new DateTimeJN(this.gebJahr, 1, 1), krankenversicherung, this.berufsgruppe, pflichtversorgung,
                this.checkedKinder, this.berechnungsOption, this.neKrankenvers.Value);

            // A new service object is built for every recalculation, and its output is read at
            // once. Nothing from an earlier pass is reused.
            BruttoNettoService adapter = new BruttoNettoService(input);
            IOutputBruttoNetto output = adapter.getOutput();

            // A negative AV, RV or KV/PV contribution hides the whole result box and shows the
            // explanatory label instead. The fields below are still filled.
            gbErgebnis.Visible = !((output.getAV() < 0) ||
                               (output.getRV() < 0) ||
                               (output.getKVPV() < 0));

            lblTextNegativeWerte.Visible = !gbErgebnis.Visible;
            lblTextNegativeWerte.BringToFront();

            // The chart is refreshed before the numeric fields are written. Grafik reads only the
            // output object and not the controls, so the order does not matter for the values.
            Grafik(output);

            // The output fields are written on every pass, even when the result box is hidden.
            naAV.Value = output.getAV();
            naRV.Value = output.getRV();
            naKV.Value = output.getKVPV();
            naLohn.Value = output.getLohnsteuer();
            naSoli.Value = output.getSolidaritaetszuschlag();
            naKirchensteuer.Value = output.getKirchensteuer();
            naNetto.Value = output.getNetto();
            naBrutto.Value = output.getBrutto();

            // Reached only when the service and all field writes have returned normally.
            this.guiFertig = true;
        }

        /// <summary>
        /// Works only from the output object. When the net amount is not positive, the chart is
        /// hidden but keeps the slices from the last positive pass.
        /// </summary>
        private void Grafik(IOutputBruttoNetto output)
        {
            // The chart is drawn only for a positive net amount. With zero or negative net the pie
            // would have no meaningful share, so it stays hidden.
            if (output.getNetto() > 0)
            {
                pieChart3DNettoAufwand1.Visible = true;
                // The three slices are net pay, the sum of AV, RV and KV/PV, and the sum of income
                // tax, Soli and church tax. Example: a net of 2,000, contributions of 600 and
                // taxes of 400 give slices of 2,000, 600 and 400.
                this.pieChart3DNettoAufwand1.setData(output.getNetto(),
                                                 output.getAV() + output.getRV() + output.getKVPV(),
                                                 output.getLohnsteuer() + output.getSolidaritaetszuschlag() +
                                                 output.getKirchensteuer(),
                                                 "Nettoeinkommen", "Sozialabgaben", "Steuern");
            }
            else
            {
                pieChart3DNettoAufwand1.Visible = false;
            }
        }

        /// <summary>
        /// Rebuilds the Pflichtversorgung choices from scratch for the given occupational group.
        /// Clearing the binding source can raise ValueChanged on cbPflichtversorgung with a null
        /// value, which setPflichtversorgung ignores.
        /// </summary>
        private void selektierePflichtversorgungNachBeruf(Berufsgruppe beruf)
        {
            IListJN<KeyValuePairJN<Enum, string>> resultList = new ListJN<KeyValuePairJN<Enum, string>>();

            // The helper decides which pension schemes belong to the given group. This method only
            // turns those enums into display pairs.
            var pvs = PflichtversorgungHelper.getPflichtversorgungenNachBerufsgruppe(beruf);

            foreach (var pv in pvs)
            {
                // The display text comes from the same provider the other combos use, so the
                // labels match the rest of the form.
                resultList.add( new KeyValuePairJN<Enum, string>(pv, EnumTextPairProvider.getEnumTextPair(pv).getText()));
            }

            // The whole new list is built before the binding source is cleared, so the combo is
            // empty only during the short clear-and-add loop.
            this.bindingPflichtversorgung.Clear();
            foreach (var i in resultList)
            {
                this.bindingPflichtversorgung.Add(i);
            }
        }

        /// <summary>
        /// The list has to be refilled before the default is set, because the combo can only take a
        /// value that is present in its current items.
        /// </summary>
        private void setDefaultPflichtversorgungNachBeruf(Berufsgruppe beruf, UltraComboEditor cb)
        {
            selektierePflichtversorgungNachBeruf(beruf);
            // Setting the value may raise the combo's handler, which would also recalculate.
            cb.Value = PflichtversorgungHelper.getDefaultPflichtversorgungNachBerufsgruppe(beruf);
            // Called directly in case the assignment raises no change event, for example when the
            // default equals the current value. It reads cbPflichtversorgung rather than cb, so it
            // only works when cb is that combo, as in the one caller.
            setPflichtversorgung();
        }

        private void setPflichtversorgung()
        {
            // A null value occurs while the binding list is cleared or refilled. The previous
            // pflichtversorgung is kept in that case.
            if (this.cbPflichtversorgung.Value == null)
            {
                return;
            }

            // The combo's value member is the enum key, so the boxed value casts straight to
            // Pflichtversorgung.
            this.pflichtversorgung = (Pflichtversorgung) this.cbPflichtversorgung.Value;
        }

        /// <summary>
        /// The field is updated before fillGUI, because fillGUI writes pflichtversorgung back into
        /// the combo.
        /// </summary>
        private void cbPflichtversorgung_SelectedIndexChanged(object sender, EventArgs e)
        {
            setPflichtversorgung();
            fillGUI();
        }

        private void cbJahr_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The list's value member is the key, the year's date.
            this.jahr = (DateTimeJN) this.cbJahr.Value;
            // The text shown by the combo becomes the pair's value, so selectedJahr stays in step
            // with what the user sees.
            this.selectedJahr = new KeyValuePair<DateTimeJN, string>(jahr, this.cbJahr.Text);
            fillGUI();
        }

        private void cbSteuerk_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The value member is the enum key of the provider pair.
            this.steuerklasse = (Lohnsteuerklasse) this.cbSteuerk.Value;

            // Class V forces "no children" and locks the choice. Setting rbKinderNein
            // raises its own CheckedChanged, which updates checkedKinder and recalculates.
            if (steuerklasse != Lohnsteuerklasse.Lohnsteuerklasse_V)
            {
                rbKinderJa.Enabled = true;
                rbKinderNein.Enabled = true;
            }
            else
            {
                rbKinderNein.Checked = true;
                rbKinderJa.Enabled = false;
                rbKinderNein.Enabled = false;
            }

            // The factor input is shown only for tax class IV, the class of the factor method.
            this.panelFaktor.Visible = false;
            if (steuerklasse == Lohnsteuerklasse.Lohnsteuerklasse_IV)
            {
                this.panelFaktor.Visible = true;
            }

            // With class V this can be the second calculation for one change, after the one
            // started by the radio button.
            fillGUI();
        }

        private void cbKinderfrei_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The items are decimal, so unboxing the value to decimal matches their type.
            kinderfrei = (decimal) this.cbKinderfrei.Value;
            fillGUI();
        }

        private void cbBundesland_SelectedIndexChanged(object sender, EventArgs e)
        {
            this.bundesland = (Bundesland) this.cbBundesland.Value;
            fillGUI();
        }

        private void cbKrankenv_SelectedIndexChanged(object sender, EventArgs e)
        {
            this.krankenversicherung = (Krankenversicherung) this.cbKrankenv.Value;

            // Only statutory insurance takes a user-entered contribution. For the other kinds the
            // field is locked and reset to 0, so no leftover amount reaches the calculation.
            if (krankenversicherung == Krankenversicherung.gesetzlich)
            {
                this.neKrankenvers.ReadOnly = false;
            }
            else
            {
                this.neKrankenvers.ReadOnly = true;
                // Setting Value in code does not raise Validated, so the recalculation comes from
                // the fillGUI call below instead.
                neKrankenvers.Value = 0;
            }

            fillGUI();
        }

        private void cbZeitraum_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The payment-period combo is bound to pairs, so Value is the Zahlungsweise key.
            this.zahlung = (Zahlungsweise) this.cbZeitraum.Value;
            // Every period except yearly is labelled monthly. This holds only because the excluded
            // payment periods never reach this combo.
            if (zahlung == Zahlungsweise.YEARLY)
            {
                gbErgebnis.Text = "Ergebnis pro Jahr";
            }
            else
            {
                gbErgebnis.Text = "Ergebnis pro Monat";
            }
            

            fillGUI();
        }

        /// <summary>
        /// Only rbKirchenJa has a handler. A change to either button toggles its Checked state, so
        /// both directions arrive here.
        /// </summary>
        private void rbKirchenJa_CheckedChanged(object sender, EventArgs e)
        {
            // The church tax flag simply follows rbKirchenJa.Checked. A no-church-tax choice sets
            // it to false.
            if (rbKirchenJa.Checked)
            {
                kirchensteuer = true;
            }
            else
            {
                kirchensteuer = false;
            }

            fillGUI();
        }

        /// <summary>
        /// Only the yes button is wired. Checking "no" unchecks "yes", which raises this handler as
        /// well.
        /// </summary>
        private void rbKinderJa_CheckedChanged(object sender, EventArgs e)
        {
            // The field follows the yes button, so a false value means "no" is selected.
            checkedKinder = rbKinderJa.Checked;
            fillGUI();
        }

        /// <summary>
        /// Amount inputs recalculate on Validated, which fires when focus leaves the field after
        /// validation, so typing alone does not call the service. fillGUI reads the new amount
        /// itself.
        /// </summary>
        private void neBrutto_Validated(object sender, EventArgs e)
        {
            fillGUI();
        }

        /// <summary>
        /// The allowance is read inside fillGUI, so this handler only has to start the pass.
        /// </summary>
        private void neFreibetrag_Validated(object sender, EventArgs e)
        {
            fillGUI();
        }

        /// <summary>
        /// The factor goes into the calculation whether or not panelFaktor is visible.
        /// </summary>
        private void neFaktor_Validated(object sender, EventArgs e)
        {
            fillGUI();
        }

        /// <summary>
        /// btnAbbrechen is hidden in the designer, so this button is the form's close action.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// Reached only while the field is editable, which is the case for statutory insurance.
        /// </summary>
        private void neKrankenvers_Validated(object sender, EventArgs e)
        {
            fillGUI();
        }

        private void cbGebjahr_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The items are ints added by fillGUI, so the value unboxes to int.
            this.gebJahr = (int) cbGebjahr.Value;
            fillGUI();
        }

        private void cbBerufsgruppe_SelectedIndexChanged(object sender, EventArgs e)
        {
            this.berufsgruppe = (Berufsgruppe) this.cbBerufsgruppe.Value;
            // The pension scheme is reset to the group's default on every change of group, which
            // drops any scheme the user picked by hand.
            setDefaultPflichtversorgungNachBeruf(berufsgruppe, cbPflichtversorgung);
            fillGUI();
        }

        private void cbVerguetung_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The items are enum values, so the cast needs no key lookup.
            this.berechnungsOption = (BerechnungsOptionBruttoNetto)this.cbVerguetung.Value;

            // The input label follows the option. With the INCLUDIERT option the entered amount is
            // treated as gross; otherwise it is treated as net.
            if (this.berechnungsOption == BerechnungsOptionBruttoNetto.VERGUETUNG_BRUTTO_INCLUDIERT)
            {
                lblBrutto.Text = "Brutto - Einkommen";
            }
            else
            {
                lblBrutto.Text = "Netto - Einkommen";
            }

            fillGUI();
        }

        /// <summary>
        /// The add-back amount is read inside fillGUI, so this handler only has to start the pass.
        /// </summary>
        private void neHinzu_Validated(object sender, EventArgs e)
        {
            fillGUI();
        }

        protected override void Dispose(bool disposing)
        {
            // components owns the binding sources created with it. The controls are released by
            // the base class through its control collection.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Creates and places every control and wires the change events to the handlers above. Each
        /// combo's ValueChanged is connected to the method named after SelectedIndexChanged, while
        /// the radio buttons use CheckedChanged and the amount inputs use Validated.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            this.lblBrutto = new Infragistics.Win.Misc.UltraLabel();
            this.lblFreibetrag = new Infragistics.Win.Misc.UltraLabel();
            this.lblJahr = new Infragistics.Win.Misc.UltraLabel();
            this.lblZeitraum = new Infragistics.Win.Misc.UltraLabel();
            this.lblSteuerklasse = new Infragistics.Win.Misc.UltraLabel();
            this.cbSteuerk = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblKirchen = new Infragistics.Win.Misc.UltraLabel();
            this.rbKirchenJa = new System.Windows.Forms.RadioButton();
            this.rbKirchenNein = new System.Windows.Forms.RadioButton();
            this.lblKrankenvers = new Infragistics.Win.Misc.UltraLabel();
            this.cbKrankenv = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblKrankenv = new Infragistics.Win.Misc.UltraLabel();
            this.lblKinderfrei = new Infragistics.Win.Misc.UltraLabel();
            this.rbKinderJa = new System.Windows.Forms.RadioButton();
            this.rbKinderNein = new System.Windows.Forms.RadioButton();
            this.lblKinder = new Infragistics.Win.Misc.UltraLabel();
            this.cbKinderfrei = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblBundesland = new Infragistics.Win.Misc.UltraLabel();
            this.cbBundesland = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingBundesland = new System.Windows.Forms.BindingSource(this.components);
            this.lblFaktor = new Infragistics.Win.Misc.UltraLabel();
            this.cbJahr = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.neFreibetrag = new Common_UI.Components.Input.CurrencyInput();
            this.neKrankenvers = new Common_UI.Components.Input.CurrencyInput();
            this.neFaktor = new Common_UI.Components.Input.DecimalInput();
            this.label16 = new Infragistics.Win.Misc.UltraLabel();
            this.label17 = new Infragistics.Win.Misc.UltraLabel();
            this.label18 = new Infragistics.Win.Misc.UltraLabel();
            this.naNettoGehalt = new Common_UI.Components.Input.CurrencyInput();
            this.cbZeitraum = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingZahlungsweise = new System.Windows.Forms.BindingSource(this.components);
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.neHinzu = new Common_UI.Components.Input.CurrencyInput();
            this.panelFaktor = new Infragistics.Win.Misc.UltraPanel();
            this.cbGebjahr = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblGeb = new Infragistics.Win.Misc.UltraLabel();
            this.cbPflichtversorgung = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingPflichtversorgung = new System.Windows.Forms.BindingSource(this.components);
            this.cbBerufsgruppe = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingBerufsgruppe = new System.Windows.Forms.BindingSource(this.components);
            this.lblPflichtversorgung = new Infragistics.Win.Misc.UltraLabel();
            this.lblBerufsgruppe = new Infragistics.Win.Misc.UltraLabel();
            this.pKinder = new Infragistics.Win.Misc.UltraPanel();
            this.pKirschensteuer = new Infragistics.Win.Misc.UltraPanel();
            this.neBrutto = new Common_UI.Components.Input.CurrencyInput();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.naBrutto = new Common_UI.Components.Input.CurrencyInput();
            this.lblagBrutto = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.lblLohn = new Infragistics.Win.Misc.UltraLabel();
            this.naKirchensteuer = new Common_UI.Components.Input.CurrencyInput();
            this.naNetto = new Common_UI.Components.Input.CurrencyInput();
            this.lblRenten = new Infragistics.Win.Misc.UltraLabel();
            this.lblNetto = new Infragistics.Win.Misc.UltraLabel();
            this.lblKrankenPflegeVers = new Infragistics.Win.Misc.UltraLabel();
            this.lblSoli = new Infragistics.Win.Misc.UltraLabel();
            this.lblArbeitslos = new Infragistics.Win.Misc.UltraLabel();
            this.naSoli = new Common_UI.Components.Input.CurrencyInput();
            this.lblKirchenst = new Infragistics.Win.Misc.UltraLabel();
            this.naLohn = new Common_UI.Components.Input.CurrencyInput();
            this.naAV = new Common_UI.Components.Input.CurrencyInput();
            this.naKV = new Common_UI.Components.Input.CurrencyInput();
            this.naRV = new Common_UI.Components.Input.CurrencyInput();
            this.lblVerguetung = new Infragistics.Win.Misc.UltraLabel();
            this.cbVerguetung = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.gbErgebnis = new Infragistics.Win.Misc.UltraGroupBox();
            this.pieChart3DNettoAufwand1 = new Common_Base.Charting.PieChart3D.PieChart3DNettoAufwand();
            this.lblTextNegativeWerte = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBundesland)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFreibetrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neKrankenvers)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFaktor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naNettoGehalt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingZahlungsweise)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neHinzu)).BeginInit();
            this.panelFaktor.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingPflichtversorgung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBerufsgruppe)).BeginInit();
            this.pKinder.SuspendLayout();
            this.pKirschensteuer.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBrutto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBrutto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naKirchensteuer)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naNetto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSoli)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naLohn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naAV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naKV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRV)).BeginInit();
            this.gbErgebnis.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pieChart3DNettoAufwand1)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(946, 32);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(796, 668);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(418, 656);
            this.btnOk.Size = new System.Drawing.Size(110, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // lblBrutto
            // 
            this.lblBrutto.Location = new System.Drawing.Point(10, 105);
            this.lblBrutto.Name = "lblBrutto";
            this.lblBrutto.Size = new System.Drawing.Size(154, 22);
            this.lblBrutto.TabIndex = 0;
            this.lblBrutto.Text = "Brutto - Einkommen";
            // 
            // lblFreibetrag
            // 
            this.lblFreibetrag.Location = new System.Drawing.Point(388, 75);
            this.lblFreibetrag.Name = "lblFreibetrag";
            this.lblFreibetrag.Size = new System.Drawing.Size(319, 22);
            this.lblFreibetrag.TabIndex = 0;
            this.lblFreibetrag.Text = "(Jahres-) Freibetrag";
            // 
            // lblJahr
            // 
            this.lblJahr.Location = new System.Drawing.Point(10, 15);
            this.lblJahr.Name = "lblJahr";
            this.lblJahr.Size = new System.Drawing.Size(154, 22);
            this.lblJahr.TabIndex = 0;
            this.lblJahr.Text = "Jahr";
            // 
            // lblZeitraum
            // 
            this.lblZeitraum.Location = new System.Drawing.Point(10, 75);
            this.lblZeitraum.Name = "lblZeitraum";
            this.lblZeitraum.Size = new System.Drawing.Size(154, 22);
            this.lblZeitraum.TabIndex = 0;
            this.lblZeitraum.Text = "Zeitraum";
            // 
            // lblSteuerklasse
            // 
            this.lblSteuerklasse.Location = new System.Drawing.Point(388, 225);
            this.lblSteuerklasse.Name = "lblSteuerklasse";
            this.lblSteuerklasse.Size = new System.Drawing.Size(319, 22);
            this.lblSteuerklasse.TabIndex = 0;
            this.lblSteuerklasse.Text = "Steuerklasse";
            // 
            // cbSteuerk
            // 
            this.cbSteuerk.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbSteuerk.Location = new System.Drawing.Point(713, 225);
            this.cbSteuerk.Name = "cbSteuerk";
            this.cbSteuerk.Size = new System.Drawing.Size(49, 21);
            this.cbSteuerk.TabIndex = 15;
            this.cbSteuerk.ValueChanged += new System.EventHandler(this.cbSteuerk_SelectedIndexChanged);
            // 
            // lblKirchen
            // 
            this.lblKirchen.Location = new System.Drawing.Point(388, 135);
            this.lblKirchen.Name = "lblKirchen";
            this.lblKirchen.Size = new System.Drawing.Size(319, 22);
            this.lblKirchen.TabIndex = 0;
            this.lblKirchen.Text = "Kirchensteuerpflichtig";
            // 
            // rbKirchenJa
            // 
            this.rbKirchenJa.Checked = true;
            this.rbKirchenJa.Location = new System.Drawing.Point(0, 0);
            this.rbKirchenJa.Name = "rbKirchenJa";
            this.rbKirchenJa.Size = new System.Drawing.Size(58, 22);
            this.rbKirchenJa.TabIndex = 9;
            this.rbKirchenJa.TabStop = true;
            this.rbKirchenJa.Text = "ja";
            this.rbKirchenJa.CheckedChanged += new System.EventHandler(this.rbKirchenJa_CheckedChanged);
            // 
            // rbKirchenNein
            // 
            this.rbKirchenNein.Location = new System.Drawing.Point(79, 0);
            this.rbKirchenNein.Name = "rbKirchenNein";
            this.rbKirchenNein.Size = new System.Drawing.Size(70, 22);
            this.rbKirchenNein.TabIndex = 10;
            this.rbKirchenNein.Text = "nein";
            // 
            // lblKrankenvers
            // 
            this.lblKrankenvers.Location = new System.Drawing.Point(388, 45);
            this.lblKrankenvers.Name = "lblKrankenvers";
            this.lblKrankenvers.Size = new System.Drawing.Size(319, 22);
            this.lblKrankenvers.TabIndex = 0;
            this.lblKrankenvers.Text = "Beitrag Krankenversicherung mit Arbeitgeberzuschuss";
            // 
            // cbKrankenv
            // 
            this.cbKrankenv.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbKrankenv.Location = new System.Drawing.Point(713, 15);
            this.cbKrankenv.Name = "cbKrankenv";
            this.cbKrankenv.Size = new System.Drawing.Size(107, 21);
            this.cbKrankenv.TabIndex = 8;
            this.cbKrankenv.ValueChanged += new System.EventHandler(this.cbKrankenv_SelectedIndexChanged);
            // 
            // lblKrankenv
            // 
            this.lblKrankenv.Location = new System.Drawing.Point(388, 15);
            this.lblKrankenv.Name = "lblKrankenv";
            this.lblKrankenv.Size = new System.Drawing.Size(319, 22);
            this.lblKrankenv.TabIndex = 0;
            this.lblKrankenv.Text = "Krankenversicherung";
            // 
            // lblKinderfrei
            // 
            this.lblKinderfrei.Location = new System.Drawing.Point(388, 195);
            this.lblKinderfrei.Name = "lblKinderfrei";
            this.lblKinderfrei.Size = new System.Drawing.Size(319, 22);
            this.lblKinderfrei.TabIndex = 0;
            this.lblKinderfrei.Text = "Kinderfreibetrag";
            // 
            // rbKinderJa
            // 
            this.rbKinderJa.Location = new System.Drawing.Point(0, 0);
            this.rbKinderJa.Name = "rbKinderJa";
            this.rbKinderJa.Size = new System.Drawing.Size(58, 22);
            this.rbKinderJa.TabIndex = 11;
            this.rbKinderJa.Text = "ja";
            this.rbKinderJa.CheckedChanged += new System.EventHandler(this.rbKinderJa_CheckedChanged);
            // 
            // rbKinderNein
            // 
            this.rbKinderNein.Checked = true;
            this.rbKinderNein.Location = new System.Drawing.Point(79, 0);
            this.rbKinderNein.Name = "rbKinderNein";
            this.rbKinderNein.Size = new System.Drawing.Size(70, 22);
            this.rbKinderNein.TabIndex = 12;
            this.rbKinderNein.TabStop = true;
            this.rbKinderNein.Text = "nein";
            // 
            // lblKinder
            // 
            this.lblKinder.Location = new System.Drawing.Point(388, 165);
            this.lblKinder.Name = "lblKinder";
            this.lblKinder.Size = new System.Drawing.Size(319, 22);
            this.lblKinder.TabIndex = 0;
            this.lblKinder.Text = "Kinder";
            // 
            // cbKinderfrei
            // 
            this.cbKinderfrei.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbKinderfrei.Location = new System.Drawing.Point(713, 195);
            this.cbKinderfrei.Name = "cbKinderfrei";
            this.cbKinderfrei.Size = new System.Drawing.Size(54, 21);
            this.cbKinderfrei.TabIndex = 14;
            this.cbKinderfrei.ValueChanged += new System.EventHandler(this.cbKinderfrei_SelectedIndexChanged);
            // 
            // lblBundesland
            // 
            this.lblBundesland.Location = new System.Drawing.Point(10, 195);
            this.lblBundesland.Name = "lblBundesland";
            this.lblBundesland.Size = new System.Drawing.Size(154, 22);
            this.lblBundesland.TabIndex = 0;
            this.lblBundesland.Text = "Bundesland";
            // 
            // cbBundesland
            // 
            this.cbBundesland.DataSource = this.bindingBundesland;
            this.cbBundesland.DisplayMember = "Value";
            this.cbBundesland.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBundesland.Location = new System.Drawing.Point(170, 195);
            this.cbBundesland.Name = "cbBundesland";
            this.cbBundesland.Size = new System.Drawing.Size(200, 21);
            this.cbBundesland.TabIndex = 7;
            this.cbBundesland.ValueMember = "Key";
            this.cbBundesland.ValueChanged += new System.EventHandler(this.cbBundesland_SelectedIndexChanged);
            // 
            // bindingBundesland
            // 
            this.bindingBundesland.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // lblFaktor
            // 
            this.lblFaktor.Location = new System.Drawing.Point(0, 0);
            this.lblFaktor.Name = "lblFaktor";
            this.lblFaktor.Size = new System.Drawing.Size(162, 22);
            this.lblFaktor.TabIndex = 0;
            this.lblFaktor.Text = "Faktor";
            // 
            // cbJahr
            // 
            this.cbJahr.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbJahr.Location = new System.Drawing.Point(170, 15);
            this.cbJahr.Name = "cbJahr";
            this.cbJahr.Size = new System.Drawing.Size(74, 21);
            this.cbJahr.TabIndex = 1;
            this.cbJahr.ValueChanged += new System.EventHandler(this.cbJahr_SelectedIndexChanged);
            // 
            // neFreibetrag
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neFreibetrag.Appearance = appearance1;
            this.neFreibetrag.AutoSize = false;
            this.neFreibetrag.Location = new System.Drawing.Point(713, 75);
            this.neFreibetrag.Name = "neFreibetrag";
            this.neFreibetrag.PromptChar = ' ';
            this.neFreibetrag.Size = new System.Drawing.Size(107, 22);
            this.neFreibetrag.TabIndex = 10;
            this.neFreibetrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neFreibetrag.Validated += new System.EventHandler(this.neFreibetrag_Validated);
            // 
            // neKrankenvers
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neKrankenvers.Appearance = appearance2;
            this.neKrankenvers.AutoSize = false;
            this.neKrankenvers.Location = new System.Drawing.Point(713, 45);
            this.neKrankenvers.Name = "neKrankenvers";
            this.neKrankenvers.PromptChar = ' ';
            this.neKrankenvers.Size = new System.Drawing.Size(107, 22);
            this.neKrankenvers.TabIndex = 9;
            this.neKrankenvers.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neKrankenvers.Tag = "1";
            this.neKrankenvers.Validated += new System.EventHandler(this.neKrankenvers_Validated);
            // 
            // neFaktor
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neFaktor.Appearance = appearance3;
            this.neFaktor.AutoSize = false;
            this.neFaktor.Location = new System.Drawing.Point(324, 0);
            this.neFaktor.MaskInput = "n.nnn";
            this.neFaktor.Name = "neFaktor";
            this.neFaktor.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neFaktor.PromptChar = ' ';
            this.neFaktor.Size = new System.Drawing.Size(107, 22);
            this.neFaktor.TabIndex = 16;
            this.neFaktor.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neFaktor.Tag = "1";
            this.neFaktor.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.neFaktor.Validated += new System.EventHandler(this.neFaktor_Validated);
            // 
            // label16
            // 
            this.label16.AutoSize = true;
            this.label16.Location = new System.Drawing.Point(27, 757);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(33, 13);
            this.label16.TabIndex = 58;
            this.label16.Text = "agPV";
            // 
            // label17
            // 
            this.label17.AutoSize = true;
            this.label17.Location = new System.Drawing.Point(27, 794);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(72, 13);
            this.label17.TabIndex = 65;
            this.label17.Text = "Kirchensteuer";
            // 
            // label18
            // 
            this.label18.AutoSize = true;
            this.label18.Location = new System.Drawing.Point(27, 865);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(62, 13);
            this.label18.TabIndex = 74;
            this.label18.Text = "Nettogehalt";
            // 
            // naNettoGehalt
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naNettoGehalt.Appearance = appearance4;
            this.naNettoGehalt.AutoSize = false;
            this.naNettoGehalt.Location = new System.Drawing.Point(210, 858);
            this.naNettoGehalt.Name = "naNettoGehalt";
            this.naNettoGehalt.PromptChar = ' ';
            this.naNettoGehalt.Size = new System.Drawing.Size(125, 20);
            this.naNettoGehalt.TabIndex = 75;
            this.naNettoGehalt.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // cbZeitraum
            // 
            this.cbZeitraum.DataSource = this.bindingZahlungsweise;
            this.cbZeitraum.DisplayMember = "Value";
            this.cbZeitraum.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbZeitraum.Location = new System.Drawing.Point(170, 75);
            this.cbZeitraum.Name = "cbZeitraum";
            this.cbZeitraum.Size = new System.Drawing.Size(125, 21);
            this.cbZeitraum.TabIndex = 3;
            this.cbZeitraum.ValueMember = "Key";
            this.cbZeitraum.ValueChanged += new System.EventHandler(this.cbZeitraum_SelectedIndexChanged);
            // 
            // bindingZahlungsweise
            // 
            this.bindingZahlungsweise.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Controls.Add(this.neHinzu);
            this.groupBox1.Controls.Add(this.panelFaktor);
            this.groupBox1.Controls.Add(this.cbGebjahr);
            this.groupBox1.Controls.Add(this.lblGeb);
            this.groupBox1.Controls.Add(this.cbPflichtversorgung);
            this.groupBox1.Controls.Add(this.cbBerufsgruppe);
            this.groupBox1.Controls.Add(this.lblPflichtversorgung);
            this.groupBox1.Controls.Add(this.lblBerufsgruppe);
            this.groupBox1.Controls.Add(this.pKinder);
            this.groupBox1.Controls.Add(this.pKirschensteuer);
            this.groupBox1.Controls.Add(this.lblJahr);
            this.groupBox1.Controls.Add(this.cbZeitraum);
            this.groupBox1.Controls.Add(this.lblBrutto);
            this.groupBox1.Controls.Add(this.lblFreibetrag);
            this.groupBox1.Controls.Add(this.lblZeitraum);
            this.groupBox1.Controls.Add(this.lblSteuerklasse);
            this.groupBox1.Controls.Add(this.lblKirchen);
            this.groupBox1.Controls.Add(this.lblKrankenvers);
            this.groupBox1.Controls.Add(this.lblKrankenv);
            this.groupBox1.Controls.Add(this.lblKinder);
            this.groupBox1.Controls.Add(this.lblKinderfrei);
            this.groupBox1.Controls.Add(this.lblBundesland);
            this.groupBox1.Controls.Add(this.cbJahr);
            this.groupBox1.Controls.Add(this.neBrutto);
            this.groupBox1.Controls.Add(this.cbBundesland);
            this.groupBox1.Controls.Add(this.neFreibetrag);
            this.groupBox1.Controls.Add(this.cbSteuerk);
            this.groupBox1.Controls.Add(this.cbKinderfrei);
            this.groupBox1.Controls.Add(this.cbKrankenv);
            this.groupBox1.Controls.Add(this.neKrankenvers);
            this.groupBox1.Location = new System.Drawing.Point(10, 71);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(924, 291);
            this.groupBox1.TabIndex = 77;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Berechnungsangaben";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(388, 105);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(319, 22);
            this.label1.TabIndex = 17;
            this.label1.Text = "(Jahres-) Hinzurechnungsbetrag";
            // 
            // neHinzu
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neHinzu.Appearance = appearance5;
            this.neHinzu.AutoSize = false;
            this.neHinzu.Location = new System.Drawing.Point(713, 105);
            this.neHinzu.Name = "neHinzu";
            this.neHinzu.PromptChar = ' ';
            this.neHinzu.Size = new System.Drawing.Size(107, 22);
            this.neHinzu.TabIndex = 11;
            this.neHinzu.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neHinzu.Validated += new System.EventHandler(this.neHinzu_Validated);
            // 
            // panelFaktor
            // 
            this.panelFaktor.ClientArea.Controls.Add(this.lblFaktor);
            this.panelFaktor.ClientArea.Controls.Add(this.neFaktor);
            this.panelFaktor.Location = new System.Drawing.Point(388, 255);
            this.panelFaktor.Name = "panelFaktor";
            this.panelFaktor.Size = new System.Drawing.Size(513, 22);
            this.panelFaktor.TabIndex = 16;
            this.panelFaktor.Visible = false;
            // 
            // cbGebjahr
            // 
            this.cbGebjahr.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbGebjahr.Location = new System.Drawing.Point(170, 45);
            this.cbGebjahr.Name = "cbGebjahr";
            this.cbGebjahr.Size = new System.Drawing.Size(74, 21);
            this.cbGebjahr.TabIndex = 2;
            this.cbGebjahr.ValueChanged += new System.EventHandler(this.cbGebjahr_SelectedIndexChanged);
            // 
            // lblGeb
            // 
            this.lblGeb.Location = new System.Drawing.Point(10, 45);
            this.lblGeb.Name = "lblGeb";
            this.lblGeb.Size = new System.Drawing.Size(154, 22);
            this.lblGeb.TabIndex = 0;
            this.lblGeb.Text = "Geburtsjahr";
            // 
            // cbPflichtversorgung
            // 
            this.cbPflichtversorgung.DataSource = this.bindingPflichtversorgung;
            this.cbPflichtversorgung.DisplayMember = "Value";
            this.cbPflichtversorgung.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbPflichtversorgung.Location = new System.Drawing.Point(170, 165);
            this.cbPflichtversorgung.Name = "cbPflichtversorgung";
            this.cbPflichtversorgung.Size = new System.Drawing.Size(200, 21);
            this.cbPflichtversorgung.TabIndex = 6;
            this.cbPflichtversorgung.ValueMember = "Key";
            this.cbPflichtversorgung.ValueChanged += new System.EventHandler(this.cbPflichtversorgung_SelectedIndexChanged);
            // 
            // bindingPflichtversorgung
            // 
            this.bindingPflichtversorgung.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // cbBerufsgruppe
            // 
            this.cbBerufsgruppe.DataSource = this.bindingBerufsgruppe;
            this.cbBerufsgruppe.DisplayMember = "Value";
            this.cbBerufsgruppe.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBerufsgruppe.Location = new System.Drawing.Point(170, 135);
            this.cbBerufsgruppe.Name = "cbBerufsgruppe";
            this.cbBerufsgruppe.Size = new System.Drawing.Size(200, 21);
            this.cbBerufsgruppe.TabIndex = 5;
            this.cbBerufsgruppe.ValueMember = "Key";
            this.cbBerufsgruppe.ValueChanged += new System.EventHandler(this.cbBerufsgruppe_SelectedIndexChanged);
            // 
            // bindingBerufsgruppe
            // 
            this.bindingBerufsgruppe.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // lblPflichtversorgung
            // 
            this.lblPflichtversorgung.Location = new System.Drawing.Point(10, 165);
            this.lblPflichtversorgung.Name = "lblPflichtversorgung";
            this.lblPflichtversorgung.Size = new System.Drawing.Size(154, 22);
            this.lblPflichtversorgung.TabIndex = 0;
            this.lblPflichtversorgung.Text = "Pflichtversorgung";
            // 
            // lblBerufsgruppe
            // 
            this.lblBerufsgruppe.Location = new System.Drawing.Point(10, 135);
            this.lblBerufsgruppe.Name = "lblBerufsgruppe";
            this.lblBerufsgruppe.Size = new System.Drawing.Size(154, 22);
            this.lblBerufsgruppe.TabIndex = 0;
            this.lblBerufsgruppe.Text = "Berufsgruppe";
            // 
            // pKinder
            // 
            this.pKinder.ClientArea.Controls.Add(this.rbKinderNein);
            this.pKinder.ClientArea.Controls.Add(this.rbKinderJa);
            this.pKinder.Location = new System.Drawing.Point(713, 165);
            this.pKinder.Name = "pKinder";
            this.pKinder.Size = new System.Drawing.Size(170, 22);
            this.pKinder.TabIndex = 13;
            // 
            // pKirschensteuer
            // 
            this.pKirschensteuer.ClientArea.Controls.Add(this.rbKirchenNein);
            this.pKirschensteuer.ClientArea.Controls.Add(this.rbKirchenJa);
            this.pKirschensteuer.Location = new System.Drawing.Point(713, 135);
            this.pKirschensteuer.Name = "pKirschensteuer";
            this.pKirschensteuer.Size = new System.Drawing.Size(170, 22);
            this.pKirschensteuer.TabIndex = 12;
            // 
            // neBrutto
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBrutto.Appearance = appearance6;
            this.neBrutto.AutoSize = false;
            this.neBrutto.Location = new System.Drawing.Point(170, 105);
            this.neBrutto.MaxValue = new decimal(new int[] {
            1233977344,
            465661,
            0,
            0});
            this.neBrutto.Name = "neBrutto";
            this.neBrutto.PromptChar = ' ';
            this.neBrutto.Size = new System.Drawing.Size(125, 22);
            this.neBrutto.TabIndex = 4;
            this.neBrutto.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBrutto.Validated += new System.EventHandler(this.neBrutto_Validated);
            // 
            // panel2
            // 
            this.panel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel2.Location = new System.Drawing.Point(14, 46);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(338, 1);
            this.panel2.TabIndex = 99;
            // 
            // naBrutto
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBrutto.Appearance = appearance7;
            this.naBrutto.AutoSize = false;
            this.naBrutto.Location = new System.Drawing.Point(248, 16);
            this.naBrutto.Name = "naBrutto";
            this.naBrutto.PromptChar = ' ';
            this.naBrutto.ReadOnly = true;
            this.naBrutto.Size = new System.Drawing.Size(95, 22);
            this.naBrutto.TabIndex = 98;
            this.naBrutto.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBrutto.TabStop = false;
            // 
            // lblagBrutto
            // 
            this.lblagBrutto.Location = new System.Drawing.Point(13, 16);
            this.lblagBrutto.Name = "lblagBrutto";
            this.lblagBrutto.Size = new System.Drawing.Size(231, 22);
            this.lblagBrutto.TabIndex = 97;
            this.lblagBrutto.Text = "Brutto - Einkommen";
            // 
            // panel1
            // 
            this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel1.Location = new System.Drawing.Point(14, 237);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(338, 1);
            this.panel1.TabIndex = 96;
            // 
            // lblLohn
            // 
            this.lblLohn.Location = new System.Drawing.Point(13, 57);
            this.lblLohn.Name = "lblLohn";
            this.lblLohn.Size = new System.Drawing.Size(231, 22);
            this.lblLohn.TabIndex = 0;
            this.lblLohn.Text = " - Lohnsteuer";
            // 
            // naKirchensteuer
            // 
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naKirchensteuer.Appearance = appearance8;
            this.naKirchensteuer.AutoSize = false;
            this.naKirchensteuer.Location = new System.Drawing.Point(248, 87);
            this.naKirchensteuer.Name = "naKirchensteuer";
            this.naKirchensteuer.PromptChar = ' ';
            this.naKirchensteuer.ReadOnly = true;
            this.naKirchensteuer.Size = new System.Drawing.Size(95, 22);
            this.naKirchensteuer.TabIndex = 84;
            this.naKirchensteuer.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naKirchensteuer.TabStop = false;
            // 
            // naNetto
            // 
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naNetto.Appearance = appearance9;
            this.naNetto.AutoSize = false;
            this.naNetto.Location = new System.Drawing.Point(248, 249);
            this.naNetto.Name = "naNetto";
            this.naNetto.PromptChar = ' ';
            this.naNetto.ReadOnly = true;
            this.naNetto.Size = new System.Drawing.Size(95, 22);
            this.naNetto.TabIndex = 94;
            this.naNetto.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naNetto.TabStop = false;
            // 
            // lblRenten
            // 
            this.lblRenten.Location = new System.Drawing.Point(11, 207);
            this.lblRenten.Name = "lblRenten";
            this.lblRenten.Size = new System.Drawing.Size(231, 22);
            this.lblRenten.TabIndex = 0;
            this.lblRenten.Text = " - Rentenversicherung";
            // 
            // lblNetto
            // 
            this.lblNetto.Location = new System.Drawing.Point(13, 249);
            this.lblNetto.Name = "lblNetto";
            this.lblNetto.Size = new System.Drawing.Size(231, 22);
            this.lblNetto.TabIndex = 0;
            this.lblNetto.Text = " = Netto - Einkommen";
            // 
            // lblKrankenPflegeVers
            // 
            this.lblKrankenPflegeVers.Location = new System.Drawing.Point(13, 147);
            this.lblKrankenPflegeVers.Name = "lblKrankenPflegeVers";
            this.lblKrankenPflegeVers.Size = new System.Drawing.Size(231, 22);
            this.lblKrankenPflegeVers.TabIndex = 0;
            this.lblKrankenPflegeVers.Text = " - Kranken-/Pflegeversicherung";
            // 
            // lblSoli
            // 
            this.lblSoli.Location = new System.Drawing.Point(13, 117);
            this.lblSoli.Name = "lblSoli";
            this.lblSoli.Size = new System.Drawing.Size(231, 22);
            this.lblSoli.TabIndex = 0;
            this.lblSoli.Text = " - Solidaritätszuschlag";
            // 
            // lblArbeitslos
            // 
            this.lblArbeitslos.Location = new System.Drawing.Point(13, 177);
            this.lblArbeitslos.Name = "lblArbeitslos";
            this.lblArbeitslos.Size = new System.Drawing.Size(231, 22);
            this.lblArbeitslos.TabIndex = 0;
            this.lblArbeitslos.Text = " - Arbeitslosenversicherung";
            // 
            // naSoli
            // 
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSoli.Appearance = appearance10;
            this.naSoli.AutoSize = false;
            this.naSoli.Location = new System.Drawing.Point(248, 117);
            this.naSoli.Name = "naSoli";
            this.naSoli.PromptChar = ' ';
            this.naSoli.ReadOnly = true;
            this.naSoli.Size = new System.Drawing.Size(95, 22);
            this.naSoli.TabIndex = 90;
            this.naSoli.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSoli.TabStop = false;
            // 
            // lblKirchenst
            // 
            this.lblKirchenst.Location = new System.Drawing.Point(13, 87);
            this.lblKirchenst.Name = "lblKirchenst";
            this.lblKirchenst.Size = new System.Drawing.Size(231, 22);
            this.lblKirchenst.TabIndex = 0;
            this.lblKirchenst.Text = " - Kirchensteuer";
            // 
            // naLohn
            // 
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naLohn.Appearance = appearance11;
            this.naLohn.AutoSize = false;
            this.naLohn.Location = new System.Drawing.Point(248, 57);
            this.naLohn.Name = "naLohn";
            this.naLohn.PromptChar = ' ';
            this.naLohn.ReadOnly = true;
            this.naLohn.Size = new System.Drawing.Size(95, 22);
            this.naLohn.TabIndex = 89;
            this.naLohn.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naLohn.TabStop = false;
            // 
            // naAV
            // 
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naAV.Appearance = appearance12;
            this.naAV.AutoSize = false;
            this.naAV.Location = new System.Drawing.Point(248, 177);
            this.naAV.Name = "naAV";
            this.naAV.PromptChar = ' ';
            this.naAV.ReadOnly = true;
            this.naAV.Size = new System.Drawing.Size(95, 22);
            this.naAV.TabIndex = 86;
            this.naAV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naAV.TabStop = false;
            // 
            // naKV
            // 
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naKV.Appearance = appearance13;
            this.naKV.AutoSize = false;
            this.naKV.Location = new System.Drawing.Point(248, 147);
            this.naKV.Name = "naKV";
            this.naKV.PromptChar = ' ';
            this.naKV.ReadOnly = true;
            this.naKV.Size = new System.Drawing.Size(95, 22);
            this.naKV.TabIndex = 88;
            this.naKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naKV.TabStop = false;
            // 
            // naRV
            // 
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naRV.Appearance = appearance14;
            this.naRV.AutoSize = false;
            this.naRV.Location = new System.Drawing.Point(248, 207);
            this.naRV.Name = "naRV";
            this.naRV.PromptChar = ' ';
            this.naRV.ReadOnly = true;
            this.naRV.Size = new System.Drawing.Size(95, 22);
            this.naRV.TabIndex = 87;
            this.naRV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naRV.TabStop = false;
            // 
            // lblVerguetung
            // 
            this.lblVerguetung.Location = new System.Drawing.Point(20, 44);
            this.lblVerguetung.Name = "lblVerguetung";
            this.lblVerguetung.Size = new System.Drawing.Size(332, 16);
            this.lblVerguetung.TabIndex = 80;
            this.lblVerguetung.Text = "Welches Einkommen soll berechnet werden?";
            // 
            // cbVerguetung
            // 
            this.cbVerguetung.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbVerguetung.Location = new System.Drawing.Point(358, 44);
            this.cbVerguetung.Name = "cbVerguetung";
            this.cbVerguetung.Size = new System.Drawing.Size(125, 21);
            this.cbVerguetung.TabIndex = 81;
            this.cbVerguetung.ValueChanged += new System.EventHandler(this.cbVerguetung_SelectedIndexChanged);
            // 
            // gbErgebnis
            // 
            this.gbErgebnis.Controls.Add(this.pieChart3DNettoAufwand1);
            this.gbErgebnis.Controls.Add(this.lblTextNegativeWerte);
            this.gbErgebnis.Controls.Add(this.lblagBrutto);
            this.gbErgebnis.Controls.Add(this.panel2);
            this.gbErgebnis.Controls.Add(this.naAV);
            this.gbErgebnis.Controls.Add(this.naKV);
            this.gbErgebnis.Controls.Add(this.naBrutto);
            this.gbErgebnis.Controls.Add(this.naLohn);
            this.gbErgebnis.Controls.Add(this.naRV);
            this.gbErgebnis.Controls.Add(this.lblKirchenst);
            this.gbErgebnis.Controls.Add(this.panel1);
            this.gbErgebnis.Controls.Add(this.naSoli);
            this.gbErgebnis.Controls.Add(this.lblArbeitslos);
            this.gbErgebnis.Controls.Add(this.lblLohn);
            this.gbErgebnis.Controls.Add(this.lblSoli);
            this.gbErgebnis.Controls.Add(this.naKirchensteuer);
            this.gbErgebnis.Controls.Add(this.lblKrankenPflegeVers);
            this.gbErgebnis.Controls.Add(this.lblNetto);
            this.gbErgebnis.Controls.Add(this.naNetto);
            this.gbErgebnis.Controls.Add(this.lblRenten);
            this.gbErgebnis.Location = new System.Drawing.Point(10, 368);
            this.gbErgebnis.Name = "gbErgebnis";
            this.gbErgebnis.Size = new System.Drawing.Size(924, 282);
            this.gbErgebnis.TabIndex = 100;
            this.gbErgebnis.TabStop = false;
            this.gbErgebnis.Text = "Ergebnis";
            // 
            // pieChart3DNettoAufwand1
            // 
            this.pieChart3DNettoAufwand1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement1.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.pieChart3DNettoAufwand1.Axis.PE = paintElement1;
            this.pieChart3DNettoAufwand1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DNettoAufwand1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.pieChart3DNettoAufwand1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DNettoAufwand1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DNettoAufwand1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DNettoAufwand1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DNettoAufwand1.Axis.X.MajorGridLines.Visible = true;
            this.pieChart3DNettoAufwand1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DNettoAufwand1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DNettoAufwand1.Axis.X.MinorGridLines.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.X.Visible = true;
            this.pieChart3DNettoAufwand1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.pieChart3DNettoAufwand1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.pieChart3DNettoAufwand1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DNettoAufwand1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DNettoAufwand1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.X2.Labels.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DNettoAufwand1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DNettoAufwand1.Axis.X2.MajorGridLines.Visible = true;
            this.pieChart3DNettoAufwand1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DNettoAufwand1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DNettoAufwand1.Axis.X2.MinorGridLines.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.X2.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.pieChart3DNettoAufwand1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.pieChart3DNettoAufwand1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DNettoAufwand1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DNettoAufwand1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DNettoAufwand1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DNettoAufwand1.Axis.Y.MajorGridLines.Visible = true;
            this.pieChart3DNettoAufwand1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DNettoAufwand1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DNettoAufwand1.Axis.Y.MinorGridLines.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.Y.Visible = true;
            this.pieChart3DNettoAufwand1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DNettoAufwand1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.pieChart3DNettoAufwand1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DNettoAufwand1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.pieChart3DNettoAufwand1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Y2.Labels.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DNettoAufwand1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DNettoAufwand1.Axis.Y2.MajorGridLines.Visible = true;
            this.pieChart3DNettoAufwand1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DNettoAufwand1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DNettoAufwand1.Axis.Y2.MinorGridLines.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.Y2.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DNettoAufwand1.Axis.Z.Labels.ItemFormatString = "";
            this.pieChart3DNettoAufwand1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DNettoAufwand1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DNettoAufwand1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DNettoAufwand1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DNettoAufwand1.Axis.Z.MajorGridLines.Visible = true;
            this.pieChart3DNettoAufwand1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DNettoAufwand1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DNettoAufwand1.Axis.Z.MinorGridLines.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.Z.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.pieChart3DNettoAufwand1.Axis.Z2.Labels.ItemFormatString = "";
            this.pieChart3DNettoAufwand1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DNettoAufwand1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.pieChart3DNettoAufwand1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.pieChart3DNettoAufwand1.Axis.Z2.Labels.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.pieChart3DNettoAufwand1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DNettoAufwand1.Axis.Z2.MajorGridLines.Visible = true;
            this.pieChart3DNettoAufwand1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.pieChart3DNettoAufwand1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.pieChart3DNettoAufwand1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.pieChart3DNettoAufwand1.Axis.Z2.MinorGridLines.Visible = false;
            this.pieChart3DNettoAufwand1.Axis.Z2.Visible = false;
            this.pieChart3DNettoAufwand1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.pieChart3DNettoAufwand1.ColorModel.AlphaLevel = ((byte)(150));
            this.pieChart3DNettoAufwand1.Location = new System.Drawing.Point(358, 16);
            this.pieChart3DNettoAufwand1.Name = "pieChart3DNettoAufwand1";
            this.pieChart3DNettoAufwand1.Size = new System.Drawing.Size(560, 256);
            this.pieChart3DNettoAufwand1.TabIndex = 100;
            this.pieChart3DNettoAufwand1.Visible = false;
            // 
            // lblTextNegativeWerte
            // 
            this.lblTextNegativeWerte.Location = new System.Drawing.Point(2, 0);
            this.lblTextNegativeWerte.Name = "lblTextNegativeWerte";
            this.lblTextNegativeWerte.Size = new System.Drawing.Size(922, 22);
            this.lblTextNegativeWerte.TabIndex = 17;
            this.lblTextNegativeWerte.Text = "Text bei negativen Werten der Versicherungsabzuege";
            this.lblTextNegativeWerte.Visible = false;
            // 
            // Brutto_Netto
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(946, 689);
            this.Controls.Add(this.gbErgebnis);
            this.Controls.Add(this.cbVerguetung);
            this.Controls.Add(this.lblVerguetung);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.naNettoGehalt);
            this.Controls.Add(this.label18);
            this.Controls.Add(this.label17);
            this.Controls.Add(this.label16);
            this.Name = "Brutto_Netto";
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.label16, 0);
            this.Controls.SetChildIndex(this.label17, 0);
            this.Controls.SetChildIndex(this.label18, 0);
            this.Controls.SetChildIndex(this.naNettoGehalt, 0);
            this.Controls.SetChildIndex(this.groupBox1, 0);
            this.Controls.SetChildIndex(this.lblVerguetung, 0);
            this.Controls.SetChildIndex(this.cbVerguetung, 0);
            this.Controls.SetChildIndex(this.gbErgebnis, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBundesland)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFreibetrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neKrankenvers)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neFaktor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naNettoGehalt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingZahlungsweise)).EndInit();
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neHinzu)).EndInit();
            this.panelFaktor.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.bindingPflichtversorgung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBerufsgruppe)).EndInit();
            this.pKinder.ResumeLayout(false);
            this.pKirschensteuer.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBrutto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBrutto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naKirchensteuer)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naNetto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSoli)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naLohn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naAV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naKV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naRV)).EndInit();
            this.gbErgebnis.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.pieChart3DNettoAufwand1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        /// <summary>
        /// Holds a label, an amount and a colour for one chart entry.
        /// </summary>
        public class ChartItem
        {
            private string text;
            private decimal value;
            private System.Drawing.Color farbe;

            /// <summary>
            /// Stores the three arguments as given, without checks. A zero or negative amount is
            /// kept unchanged.
            /// </summary>
            public ChartItem(string text1, decimal value1, System.Drawing.Color farbe1)
            {
                text = text1;
                value = value1;
                farbe = farbe1;
            }
        }
    }
}
