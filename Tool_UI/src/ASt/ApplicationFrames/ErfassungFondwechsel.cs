/*
 * Lets the user pick how many fund switches to make and the year of each one before the pension
 * start. The constructor reads the count, the years and the manual flag from the scenario. It then
 * fills the count combo and builds one label-and-combo row per switch with generatePanels. When
 * the years are not marked manual, it computes evenly spaced defaults, and fillPanels then gives
 * each row its allowed year range. Changing the count rebuilds the rows; choosing a year stores it
 * and refills every row, because each range starts after the previous switch. Only btnOk_Click
 * writes the count, the years and the manual flag back to the scenario.
 */
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Base.Application;
using Common_UI.ApplicationImplementation.Base;
using Tool_Core.ASt.Model.SzenarioDaten;
using System;
using System.Windows.Forms;
using Common_Base.Config;

namespace Tool_UI.ASt.ApplicationFrames
{
    /// <summary>
    /// This is the ApplicationForm implementation of the "ErfassungFondwechsel ".
    /// </summary>
    public sealed partial class ErfassungFondwechsel : UIDetailmasken
    {
        AStRechnerSzenario szenario;
        /// <summary>
        /// Cumulative unrounded year offsets from the calculation date, one per switch; -1 marks an
        /// entry that is not yet computed.
        /// </summary>
        IListJN<decimal> intervallFondswechselUngerundetKumuliert;
        /// <summary>
        /// The form's own list of switch years, each one set here as 1 January of the chosen year;
        /// it reaches the scenario only in btnOk_Click.
        /// </summary>
        IListJN<DateTimeJN> endjahrFondswechsel;

        int fondswechsel;

        /// <summary>
        /// Re-entrancy guard for fillPanels: setting a combo's Value there raises ValueChanged, and
        /// that handler calls fillPanels again.
        /// </summary>
        bool updating = false;
        /// <summary>
        /// While false, the constructor and the count handler replace the years with evenly spaced
        /// defaults; while true, the stored years are kept.
        /// </summary>
        bool fondswechselJahreManuellVorgeben;

        public ErfassungFondwechsel()
        {
            InitializeComponent();
            this.registerKeyEventHandler(this);

            this.szenario = (AStRechnerSzenario)this.Kunde.getSzenario();
            // Builds the working list from an array filled by copyTo, so edits go into a new list
            // rather than the scenario's list object.
            DateTimeJN[] bjahr = new DateTimeJN[szenario.getEndjahrFondswechsel().size()];
            this.szenario.getEndjahrFondswechsel().copyTo(bjahr);
            endjahrFondswechsel = new EvraRia.Collection.ListJN<DateTimeJN>(bjahr);

            intervallFondswechselUngerundetKumuliert = new EvraRia.Collection.ListJN<decimal>();
            fondswechselJahreManuellVorgeben = this.szenario.getFondswechselJahreManuellVorgeben();

            fondswechsel = this.szenario.getAnzahlFondswechsel();

            this.cbAnzahlfondswechsel.Items.Clear();
            // Offers 0 up to the maximum possible count inclusive, so Items.Count - 1 equals that
            // maximum.
            for (int i = 0; i <= this.szenario.getAnzahlMoeglicheFondswechsel(); i++)
            {
                cbAnzahlfondswechsel.Items.Add(i);
            }
            // A stored count above the current maximum is lowered to the maximum before the combo
            // shows it.
            if (szenario.getAnzahlFondswechsel() > this.cbAnzahlfondswechsel.Items.Count - 1)
            {
                szenario.setAnzahlFondswechsel(this.cbAnzahlfondswechsel.Items.Count - 1);
            }

            this.cbAnzahlfondswechsel.Value = szenario.getAnzahlFondswechsel();


            this.generatePanels();

            if (!this.fondswechselJahreManuellVorgeben)
            {
                this.setDefaultEndjahrFondswechsel();
            }

            this.fillPanels();
        }

        /// <summary>
        /// Spreads the switches evenly between the calculation date and the pension start. For
        /// example, 15 years with 2 switches give offsets 5 and 10; 10 years with 2 switches give
        /// 3.33 and 6.67, which round to 3 and 7. Each year is stored as 1 January of the
        /// calculation year plus its offset.
        /// </summary>
        private void setDefaultEndjahrFondswechsel()
        {
            this.intervallFondswechselUngerundetKumuliert.clear();
            this.endjahrFondswechsel.clear();
            for (int i = 0; i < this.fondswechsel; i++)
            {
                if (i == this.fondswechsel)
                {
                    this.endjahrFondswechsel.add(this.Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.IP).addYears(-1));
                }
                else
                {
                    // The -1 must be in place first: the rounding helper calls set on index i. For
                    // i > 0 it also reads entry i - 1, which the previous iteration already
                    // computed.
                    this.intervallFondswechselUngerundetKumuliert.add(-1);
                    DateTimeJN datum = new DateTimeJN(AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(this.getIntervallFondswechselGerundetKumuliert(i)).getYear(), 1, 1);
                    this.endjahrFondswechsel.add(datum);
                }
            }
        }
        /// <summary>
        /// For each switch index, finds the combo whose Tag matches, refills its list of allowed
        /// years and selects the stored year, moving that year up when it falls before the range.
        /// </summary>
        private void fillPanels()
        {
            if (updating)
                return;
            else
                updating = true;

            for (int i = 0; i < this.fondswechsel; i++)
            {
                foreach (Control c in this.flowLayoutPanel1.ClientArea.Controls)
                {
                    if (c is Infragistics.Win.Misc.UltraPanel)
                    {
                        Infragistics.Win.Misc.UltraPanel control = (Infragistics.Win.Misc.UltraPanel)c;

                        foreach (Control c2 in control.ClientArea.Controls)
                        {
                            if (c2 is Infragistics.Win.UltraWinEditors.UltraComboEditor)
                            {
                                Infragistics.Win.UltraWinEditors.UltraComboEditor control2 = (Infragistics.Win.UltraWinEditors.UltraComboEditor)c2;
                                if((int)control2.Tag == i)
                                {
                                    control2.Items.Clear();
                                    // The earliest year is the calculation year plus one; with
                                    // isUseVersicherungsbeginn set, one month is added first,
                                    // which can push it one year later.
                                    int startJahr = AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(1).getYear();
                                    if (ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn())
                                        startJahr = AppContextProvider.getApplicationContext().getBerechnungsdatum().addMonths(1).addYears(1).getYear();
                                    // Leaves one year per remaining switch before the pension
                                    // start: with 3 switches and pension year R, row 0 ends at
                                    // R-3, row 1 at R-2 and row 2 at R-1.
                                    int endJahr = Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.IP).addYears(-1 * fondswechsel).getYear();
                                    if (i > 0)
                                    {
                                        // Later rows start the year after the previous switch, so
                                        // the chosen years stay strictly increasing.
                                        startJahr = endjahrFondswechsel.get(i - 1).addYears(1).getYear();
                                        endJahr = Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.IP).addYears(-1 * (fondswechsel - i)).getYear();
                                    }
                                    for (int startWert = startJahr; startWert <= endJahr; startWert++)
                                    {
                                        control2.Items.Add(startWert);
                                    }
                                    // A stored year before the earliest allowed year is replaced
                                    // by that earliest year, so the selection below is always in
                                    // the list.
                                    if((int) control2.Items[0].DataValue > endjahrFondswechsel.get(i).getYear())
                                    {
                                        endjahrFondswechsel.set(i, new DateTimeJN((int)control2.Items[0].DataValue,1,1));
                                    }
                                    control2.Value = this.endjahrFondswechsel.get(i).getYear();
                                }
                            }
                        }
                    }
                }

            }
            updating = false;
        }
        /// <summary>
        /// Clearing also removes the row created in the designer; each new label and combo carries
        /// its switch index in Tag, which fillPanels and comboBox1_SelectedIndexChanged use to find
        /// list entries.
        /// </summary>
        private void generatePanels()
        {
            this.flowLayoutPanel1.ClientArea.Controls.Clear();
            for (int i = 0; i < this.fondswechsel; i++)
            {
                Infragistics.Win.Misc.UltraPanel panel = new Infragistics.Win.Misc.UltraPanel();
                panel.Tag = i;
                panel.TabStop = false;
                panel.Size = new System.Drawing.Size(480, 23);
                panel.Margin = new Padding(0, 0, 0, 0);
                if(i > 0)
                    panel.Margin = new Padding(0, 3, 0, 0);
                Infragistics.Win.Misc.UltraLabel label = new Infragistics.Win.Misc.UltraLabel();
                label.Text = ((i+1) + ". Fondswechsel im Jahre");
                label.Tag = i;
                label.Location = new System.Drawing.Point(0, 0);
                label.AutoSize = false;
                label.Size = new System.Drawing.Size(162, 23);
                label.Appearance.TextHAlign = Infragistics.Win.HAlign.Left;
                label.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle;

                Infragistics.Win.UltraWinEditors.UltraComboEditor comboBox1 = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
                comboBox1.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
                comboBox1.Tag = i;
                comboBox1.Location = new System.Drawing.Point(180, 0);
                comboBox1.Size = new System.Drawing.Size(75, 23);
                comboBox1.ValueChanged += new System.EventHandler(this.comboBox1_SelectedIndexChanged);

                panel.ClientArea.Controls.Add(label);
                panel.ClientArea.Controls.Add(comboBox1);
                this.flowLayoutPanel1.ClientArea.Controls.Add(panel);
            }

        }
        #region Ereignisbehandlungen

        private void btnOk_Click(object sender, System.EventArgs e)
        {
            
                szenario.setAnzahlFondswechsel(this.fondswechsel);
                // Marks the years as manual, so the next time the form opens it keeps them instead
                // of recomputing defaults.
                szenario.setFondswechselJahreManuellVorgeben(true);
                szenario.setEndjahrFondswechsel(endjahrFondswechsel);
                DialogResult = DialogResult.OK;
                this.Close();
            
        }

        private void btnAbbrechen_Click(object sender, System.EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            this.Close();
        }
        private void cbAnzahlfondswechsel_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // With the DropDown style the user can type free text, so Value need not be an int;
            // such input is ignored.
            if (!(cbAnzahlfondswechsel.Value is int))
                return;
            // A new count invalidates the chosen years, so defaults are recomputed; choosing the
            // same count again keeps them.
            if(fondswechsel != (int)cbAnzahlfondswechsel.Value)
            {
                fondswechselJahreManuellVorgeben = false;
            }
            fondswechsel = (int)cbAnzahlfondswechsel.Value;
            this.generatePanels();

            if (!this.fondswechselJahreManuellVorgeben)
            {
                this.setDefaultEndjahrFondswechsel();
            }

            this.fillPanels();
        }
        private decimal getIntervallFondswechselUngerundet()
        {
            decimal jahresdifferenz = Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.IP).getYear() - AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();
            // The integer year difference becomes a decimal, so the fraction survives. Dividing by
            // fondswechsel + 1 leaves one interval between the last switch and the pension start.
            return jahresdifferenz / (fondswechsel + 1);
        }
        private void getIntervallFondswechselUngerundetKumuliert(int periode)
        {
            // The first offset is one interval; each later one adds an interval to the previous
            // cumulative value.
            if (periode == 0)
            {
                this.intervallFondswechselUngerundetKumuliert.set(periode, getIntervallFondswechselUngerundet());
            }
            else
            {
                this.intervallFondswechselUngerundetKumuliert.set(periode, (this.intervallFondswechselUngerundetKumuliert.get(periode - 1) + getIntervallFondswechselUngerundet()));
            }
        }
        private int getIntervallFondswechselGerundetKumuliert(int periode)
        {
            // The -1 sentinel means the offset is missing, so it is computed and stored before it
            // is read.
            if (intervallFondswechselUngerundetKumuliert.get(periode) == -1)
            {
                this.getIntervallFondswechselUngerundetKumuliert(periode);
            }
            // AwayFromZero rounds a midpoint up, for example 2.5 to 3.
            return (int)Math.Round(intervallFondswechselUngerundetKumuliert.get(periode), 0, MidpointRounding.AwayFromZero);
        }
        private void comboBox1_SelectedIndexChanged(object sender, EventArgs e)
        {
            Infragistics.Win.UltraWinEditors.UltraComboEditor comboBox = (Infragistics.Win.UltraWinEditors.UltraComboEditor)sender;
            if (!(comboBox.Value is int))
                return;
            // The combo's Tag selects the list entry to change; the year is stored as 1 January.
            endjahrFondswechsel.set((int)comboBox.Tag, new DateTimeJN((int)comboBox.Value, 1, 1));
            // Refilling is needed because every later row's range depends on this year.
            this.fillPanels();
        }
        #endregion
    }
}
