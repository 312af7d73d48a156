/*
 * Shows a dialog that computes provision-expense results from a caller-supplied
 * InputVorsorgeaufwendungen and displays them in an embedded AnzusetzendeVorsorgeaufwendungen_BEG
 * control. The constructor fills a year combo, sets the VER/SER flags and calls fillGUI. fillGUI
 * recalculates through calculateVorsorgeaufwendungen, which writes the chosen year and, if given,
 * that year's basic-pension savings into the shared input object and builds a fresh output from
 * it. Changing the year reruns this path. The print button renders the same input into a document
 * preview.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using EvraRia.Collection.Interfaces;
using Common_Print.Interfaces;
using Common_Print.TextGenerators;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ApplicationFrames;
using Common_UI.ButtonControls;
using Common_UI.Vorsorgeaufwendungen.CustomControls;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

// ReSharper disable InconsistentNaming
// ReSharper disable SuggestUseVarKeywordEvident



namespace Common_UI.Vorsorgeaufwendungen
{
    /// <summary>
    /// Detail dialog whose results are always recomputed from the input object, never edited
    /// directly.
    /// </summary>
    public class AltersvorsorgeaufwendungenDetails : UIDetailmasken
    {
        /// <summary>Gibt an, ob Vorsorgeaufwendungenberechnungen fuer VER anzuzeigen sind.</summary>
        private readonly bool isVER;

        /// <summary>Gibt an, ob Vorsorgeaufwendungenberechnungen fuer SER anzuzeigen sind.</summary>
        private readonly bool isSER;

        /// <summary>Gibt an, ob die Jahresauswahl angezeigt wird und die Berechnung steuert.</summary>
        private readonly bool showJahr;

        /// <summary>Halt den Input.</summary>
        private readonly InputVorsorgeaufwendungen inputVorsorgeaufwendungen;

        /// <summary>Halt die kumulierte Sparleistung im BAV mit ueber SV-Grenze.</summary>
        private readonly IListJN<Ansparphase> sparleistungBasisrente;

        /// <summary>Hält die Outputs.</summary>
        private OutputVorsorgeaufwendungen outputVorsorgeaufwendungen;

        /// <summary>Dient dazu ein unnoetiges, mehrfaches Fuellen einzelner GUI-Elemente zu verhindern.</summary>
        private bool updating;

        /// <summary>Required designer variable.</summary>
        private readonly IContainer components;

        /// <summary>
        /// Public so that code outside the form can reach the print button.
        /// </summary>
        public PrintButton btnDrucken;

        /// <summary>Anzeige der anzusetzenden Aufwendungen.</summary>
        private AnzusetzendeVorsorgeaufwendungen_BEG anzusetzendeVorsorgeaufwendungen;

        public UltraLabel lblBetrachtungsjahr;
        public UltraComboEditor cbBetrachtungsjahr;

        public AltersvorsorgeaufwendungenDetails(InputVorsorgeaufwendungen input1, bool isVER, bool showJahr = true,
            IListJN<Ansparphase> sparleistungBasisrente1 = null)
        {
            this.InitializeComponent();

            // Without an application context the constructor stops once the controls exist, so the
            // input stays null and nothing is calculated.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            setVisualStyle();

            this.inputVorsorgeaufwendungen = input1;
            this.sparleistungBasisrente = sparleistungBasisrente1;
            this.showJahr = showJahr;
            // With the year selection hidden, calculateVorsorgeaufwendungen leaves the input's
            // year and savings untouched.
            this.lblBetrachtungsjahr.Visible = showJahr;
            this.cbBetrachtungsjahr.Visible = showJahr;

            this.fillcbBetrachtungsjahr();
            // Selects the first year, which is the year of the calculation date.
            this.cbBetrachtungsjahr.SelectedIndex = 0;
            this.isVER = isVER;

            if (input1.getVorsorgeaufwendungenBeitraege() == VorsorgeaufwendungenBeitraege.FgPlusArbG)
            {
                // isSER depends only on the contribution type, so VER and SER can both be true.
                this.isSER = true;
            }

            // Runs after isVER and isSER are assigned, so the first display reflects both flags.
            this.fillGUI();
        }

        /// <summary>
        /// Tragt die Daten in die GUI-Elemente ein.
        /// </summary>
        public void fillGUI()
        {
            // Guard against re-entry: a nested call made while a recalculation is still running
            // returns at once.
            if (this.updating)
            {
                return;
            }

            this.updating = true;

            this.calculateVorsorgeaufwendungen();

            // If neither flag is set, the control is given true, the same value as the VER case;
            // if only SER is set, it is given false.
            if (this.isSER || this.isVER)
            {
                this.anzusetzendeVorsorgeaufwendungen.setData(this.inputVorsorgeaufwendungen, this.outputVorsorgeaufwendungen, this.isVER);
            }
            else
            {
                this.anzusetzendeVorsorgeaufwendungen.setData(this.inputVorsorgeaufwendungen, this.outputVorsorgeaufwendungen, true);
            }

            this.updating = false;
        }

        /// <summary>
        /// Fuellt cbBetrachtungsjahr mit Jahren.
        /// </summary>
        private void fillcbBetrachtungsjahr()
        {
            // Years run from the calculation-date year up to, but not including, the year of
            // getTodesDatum for the Interessent. Example: calculation year Y and end year Y+3 give
            // the items Y, Y+1 and Y+2.
            var aktYear = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();
            var ablaufYear = Kunde.getGrunddatenOutputs().getTodesDatum(VIPA.Interessent).getYear();
            for (var year = aktYear; year < ablaufYear; year++)
            {
                this.cbBetrachtungsjahr.Items.Add(year);
            }
        }

        /// <summary>
        /// Berechnet das Ergebnis neu und schreibt es in eine InputVorsorgeaufwendung.
        /// </summary>
        private void calculateVorsorgeaufwendungen()
        {
            // The year and the basic-pension savings are applied only when the year selection is
            // shown. Otherwise the input keeps whatever year it already holds.
            if (this.showJahr)
            {
                var year = this.getAktJahr();

                // The list lookup happens only when a savings series was passed to the
                // constructor.
                if (this.sparleistungBasisrente != null)
                {
                    var temp = ListHelper.getJahresItem(this.sparleistungBasisrente, this.getAktJahr());
                    // Replaces the basic-pension savings with a flat amount for the selected year,
                    // with no single payment and no increase rate.
                    inputVorsorgeaufwendungen.getSparleistungBasisrente().setEinmalbeitrag(0);
                    inputVorsorgeaufwendungen.getSparleistungBasisrente().setBetragswert(temp.getSparleistung());
                    inputVorsorgeaufwendungen.getSparleistungBasisrente().setSteigerung(0);
                }

                // This changes the caller's input object, so the caller sees the year chosen here.
                this.inputVorsorgeaufwendungen.setYear(year);
            }
            
            // The output is rebuilt from the input on every call, so it always matches the current
            // year and savings.
            this.outputVorsorgeaufwendungen = new OutputVorsorgeaufwendungen(this.inputVorsorgeaufwendungen);
        }

        private int getAktJahr()
        {
            // The combo items are the boxed int years added by fillcbBetrachtungsjahr, so this
            // cast expects a selected item.
            return (int)this.cbBetrachtungsjahr.Value;
        }

        /// <summary>
        /// Schließt die Eingabemaske
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// Bereitet die Ausgabe als Word-Datei bzw. zum Drucken vor.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnDrucken_Click(object sender, EventArgs e)
        {
            // Passes the calculation-date year rather than the combo value; the selected year
            // reaches the generator only through the input object.
            ITXTextGenerator txt =
                new TxTextGenVorsorgeaufwendungen(this.inputVorsorgeaufwendungen, this.Titel,
                    this.isSER, this.isVER, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), true, false);

            var doc = new DokumentenAnsichtDOC(this.Titel, txt, true, false);
            // Builds a name of the form Name_VornameGuenstigerpruefung, with "Sparleistung"
            // appended only for the Sparleistung contribution type.
            var dokName = string.Format("{0}_{1}Guenstigerpruefung{2}",
                Kunde.getInteressent().getName(),
                Kunde.getInteressent().getVorname(),
                (this.inputVorsorgeaufwendungen.getVorsorgeaufwendungenBeitraege()).Equals(VorsorgeaufwendungenBeitraege.Sparleistung) ? "Sparleistung" : string.Empty);

            doc.DocumentName = dokName;

            // Shown modally with this form as owner.
            doc.ShowDialog(this);
        }

        private void cbBetrachtungsjahr_ValueChanged(object sender, EventArgs e)
        {
            // Every year change recalculates and refreshes the display.
            this.fillGUI();
        }


        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Designer generierter Code

        /// <summary>
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            this.btnDrucken = new Common_UI.ButtonControls.PrintButton();
            this.anzusetzendeVorsorgeaufwendungen = new AnzusetzendeVorsorgeaufwendungen_BEG();
            this.lblBetrachtungsjahr = new Infragistics.Win.Misc.UltraLabel();
            this.cbBetrachtungsjahr = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBetrachtungsjahr)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(542, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(152, 14);
            this.lblTitel.Text = "Altersvorsorgeaufwendungen";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(281, 302);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(187, 302);
            this.btnOk.Size = new System.Drawing.Size(109, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // btnDrucken
            // 
            appearance1.BackColor = System.Drawing.Color.Violet;
            appearance1.ForeColor = System.Drawing.Color.Violet;
            this.btnDrucken.Appearance = appearance1;
            this.btnDrucken.BackColorInternal = System.Drawing.Color.White;
            this.btnDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnDrucken.ForeColor = System.Drawing.Color.Violet;
            this.btnDrucken.Location = new System.Drawing.Point(423, 302);
            this.btnDrucken.Name = "btnDrucken";
            this.btnDrucken.Size = new System.Drawing.Size(109, 25);
            this.btnDrucken.TabIndex = 41;
            this.btnDrucken.TabStop = false;
            this.btnDrucken.Tag = "printButtonBig";
            this.btnDrucken.Text = "Drucken";
            this.btnDrucken.Click += new System.EventHandler(this.btnDrucken_Click);
            // 
            // anzusetzendeVorsorgeaufwendungen
            // 
            this.anzusetzendeVorsorgeaufwendungen.Location = new System.Drawing.Point(9, 76);
            this.anzusetzendeVorsorgeaufwendungen.Margin = new System.Windows.Forms.Padding(0);
            this.anzusetzendeVorsorgeaufwendungen.Name = "anzusetzendeVorsorgeaufwendungen";
            this.anzusetzendeVorsorgeaufwendungen.Size = new System.Drawing.Size(527, 211);
            this.anzusetzendeVorsorgeaufwendungen.Style = null;
            this.anzusetzendeVorsorgeaufwendungen.TabIndex = 45;
            this.anzusetzendeVorsorgeaufwendungen.Tag = "transparent";
            // 
            // lblBetrachtungsjahr
            // 
            this.lblBetrachtungsjahr.Location = new System.Drawing.Point(17, 48);
            this.lblBetrachtungsjahr.Name = "lblBetrachtungsjahr";
            this.lblBetrachtungsjahr.Size = new System.Drawing.Size(143, 23);
            this.lblBetrachtungsjahr.TabIndex = 47;
            this.lblBetrachtungsjahr.Text = "Betrachtungsjahr";
            // 
            // cbBetrachtungsjahr
            // 
            this.cbBetrachtungsjahr.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBetrachtungsjahr.Location = new System.Drawing.Point(178, 46);
            this.cbBetrachtungsjahr.Name = "cbBetrachtungsjahr";
            this.cbBetrachtungsjahr.Size = new System.Drawing.Size(77, 21);
            this.cbBetrachtungsjahr.TabIndex = 46;
            this.cbBetrachtungsjahr.ValueChanged += new System.EventHandler(this.cbBetrachtungsjahr_ValueChanged);
            // 
            // AltersvorsorgeaufwendungenDetails
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(542, 337);
            this.Controls.Add(this.lblBetrachtungsjahr);
            this.Controls.Add(this.cbBetrachtungsjahr);
            this.Controls.Add(this.anzusetzendeVorsorgeaufwendungen);
            this.Controls.Add(this.btnDrucken);
            this.Name = "AltersvorsorgeaufwendungenDetails";
            this.Text = "Altersvorsorgeaufwendungen";
            this.Titel = "Altersvorsorgeaufwendungen";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.btnDrucken, 0);
            this.Controls.SetChildIndex(this.anzusetzendeVorsorgeaufwendungen, 0);
            this.Controls.SetChildIndex(this.cbBetrachtungsjahr, 0);
            this.Controls.SetChildIndex(this.lblBetrachtungsjahr, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBetrachtungsjahr)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion Vom Designer generierter Code
    }
}
