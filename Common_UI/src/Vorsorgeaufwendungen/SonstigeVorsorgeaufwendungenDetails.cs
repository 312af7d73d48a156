/*
 * Shows a dialog with the deductions for other pension expenses for one chosen year, and lets the
 * user print them. The constructor fills a year combo box and selects its first entry. Each change
 * of that selection runs fillGUI. fillGUI writes the year, and that year's savings amount if one
 * was given, into the shared input object. It then builds a fresh output from that input and hands
 * both to the embedded AbzugKVPBeitrage control. The input object passed in is changed in place,
 * so the caller keeps the last year that was viewed.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Types.Interfaces;
using Common_Base_Calc.Util;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Print.TextGenerators;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Vorsorgeaufwendungen.CustomControls;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

namespace Common_UI.Vorsorgeaufwendungen
{
    public class SonstigeVorsorgeaufwendungenDetails : UIDetailmasken
    {
        /// <summary>
        /// Set from the constructor argument and passed to the print text generator.
        /// </summary>
        private readonly bool isVER;
        /// <summary>
        /// True only when the input's contribution type is ZusaetzlicheSparbeitraege; false in
        /// every other case.
        /// </summary>
        private readonly bool isSER;
        private readonly bool showJahr;
        private readonly InputVorsorgeaufwendungen inputVorsorgeaufwendungen;
        private readonly IListJN<Ansparphase> sparleistungBasisrente;
        /// <summary>
        /// Replaced on every calculation and null until the first one, so code that reads it must
        /// run after calculateVorsorgeaufwendungen.
        /// </summary>
        private OutputVorsorgeaufwendungen outputVorsorgeaufwendungen;
        private bool updating;
        private readonly IContainer components;

        public SonstigeVorsorgeaufwendungenDetails(InputVorsorgeaufwendungen input1, bool isVER, bool showJahr = true,
            IListJN<Ansparphase> sparleistungBasisrente1 = null)
        {
            InitializeComponent();
            // Without an application context (for example in the designer) the form stays empty
            // and no input is stored, so no other method may be called.
            if (AppContextProvider.getApplicationContext() == null) return;

            setVisualStyle();
            
            inputVorsorgeaufwendungen = input1;
            sparleistungBasisrente = sparleistungBasisrente1;
            this.showJahr = showJahr;
            lblBetrachtungsjahr.Visible = showJahr;
            cbBetrachtungsjahr.Visible = showJahr;
            // The year list must be filled before SelectedIndex is set, and index 0 is the
            // calculation year. If the death year is not after the calculation year the list is
            // empty and setting index 0 fails.
            fillcbBetrachtungsjahr();
            // Setting the index raises ValueChanged, which already calls fillGUI before isVER and
            // isSER are assigned; the explicit fillGUI call below then repeats it with the final
            // flags.
            cbBetrachtungsjahr.SelectedIndex = 0;
            this.isVER = isVER;
            if (input1.getVorsorgeaufwendungenBeitraege() == VorsorgeaufwendungenBeitraege.ZusaetzlicheSparbeitraege)
            {
                isSER = true;
            }

            fillGUI();
        }

        public void fillGUI()
        {
            // Reentry guard: setData may raise events that lead back here, and without the flag
            // the calculation would recurse.
            if (updating)
                return;
            updating = true;
            calculateVorsorgeaufwendungen();
            if (isSER || isVER)
                sonstigeVorsorgeaufwendungen.setData(inputVorsorgeaufwendungen, outputVorsorgeaufwendungen.getOutputVorsorgeaufwendungen2010());
            else
                sonstigeVorsorgeaufwendungen.setData(inputVorsorgeaufwendungen, outputVorsorgeaufwendungen.getOutputVorsorgeaufwendungen2010());

            updating = false;
        }

        private void fillcbBetrachtungsjahr()
        {
            var jahr = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();
            // The end year comes from the death date in the customer data for VIPA.Interessent.
            var endJahr = Kunde.getGrunddatenOutputs().getTodesDatum(VIPA.Interessent).getYear();
            // The upper bound is exclusive, so the death year itself is never offered: calculation
            // year 2020 and death year 2050 give 2020 to 2049.
            for (int i = jahr; i < endJahr; i++)
            {
                cbBetrachtungsjahr.Items.Add(i);
            }
        }

        private void calculateVorsorgeaufwendungen()
        {
            if (showJahr)
            {
                var jahr = getAktJahr();

                // For the chosen year only that year's savings contribution applies, as a flat
                // amount with no single premium and no increase, so it is not grown again over the
                // years.
                if (sparleistungBasisrente != null)
                {
                    var sparleistungJahr = ListHelper.getJahresItem(sparleistungBasisrente, getAktJahr());

                    inputVorsorgeaufwendungen.getSparleistungBasisrente().setEinmalbeitrag(0);
                    inputVorsorgeaufwendungen.getSparleistungBasisrente().setBetragswert(sparleistungJahr.getSparleistung());
                    inputVorsorgeaufwendungen.getSparleistungBasisrente().setSteigerung(0);  
                }
                // setYear changes the object the caller passed in, not a copy made by this form.
                inputVorsorgeaufwendungen.setYear(jahr);
            }
            // A new output is built on every call, so the shown figures always match the current
            // input and year.
            outputVorsorgeaufwendungen = new OutputVorsorgeaufwendungen(inputVorsorgeaufwendungen);
        }

        private int getAktJahr()
        {
            // Value holds one of the boxed ints added by fillcbBetrachtungsjahr, and the cast
            // relies on an item being selected.
            return (int)cbBetrachtungsjahr.Value;
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // This is the only visible way to close the form, because btnAbbrechen is hidden in
            // the layout.
            Close();
        }

        private void btnDrucken_Click(object sender, EventArgs e)
        {
            // The print text is given the calculation year from the application context, not the
            // year picked in the combo box. The input it reads still carries the picked year from
            // the last setYear call.
            var text = new TxTextGenVorsorgeaufwendungen(inputVorsorgeaufwendungen, Titel, isSER, isVER,
                AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), false, true);
            var dokAnsicht = new DokumentenAnsichtDOC(Titel, text, true, false);
            // The file name gets the suffix "Sparleistung" only in savings-contribution mode,
            // otherwise nothing is appended.
            var name = string.Format("{0}_{1}Guenstigerpruefung{2}", Kunde.getInteressent().getName(),
                Kunde.getInteressent().getVorname(), !inputVorsorgeaufwendungen.getVorsorgeaufwendungenBeitraege().Equals(VorsorgeaufwendungenBeitraege.Sparleistung) ? string.Empty : "Sparleistung");
            dokAnsicht.DocumentName = name;
            // Shown modally with this form as owner, so this form waits until the document view is
            // closed.
            dokAnsicht.ShowDialog(this);
        }

        private void cbBetrachtungsjahr_ValueChanged(object sender, EventArgs e)
        {
            // Also runs during construction when SelectedIndex is set, before the flags are
            // assigned.
            fillGUI();
        }


        #region Designercode

        protected override void Dispose(bool disposing)
        {
            // Releases designer components only on an explicit dispose. The base class then
            // disposes the controls themselves.
            if (disposing && (components != null))
                components.Dispose();
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout. Each SetChildIndex call with index 0 moves that control to the front,
        /// so the last one called, lblBetrachtungsjahr, ends frontmost. The ValueChanged handler is
        /// attached here, so any later change of the selection runs fillGUI.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            this.btnDrucken = new Common_UI.ButtonControls.PrintButton();
            this.sonstigeVorsorgeaufwendungen = new Common_UI.Vorsorgeaufwendungen.CustomControls.AbzugKVPBeitrage();
            this.lblBetrachtungsjahr = new Infragistics.Win.Misc.UltraLabel();
            this.cbBetrachtungsjahr = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBetrachtungsjahr)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(545, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(172, 14);
            this.lblTitel.Text = "Sonstige Vorsorgeaufwendungen";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(282, 285);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(188, 285);
            this.btnOk.Size = new System.Drawing.Size(109, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // btnDrucken
            // 
            appearance2.BackColor = System.Drawing.Color.Violet;
            appearance2.ForeColor = System.Drawing.Color.Violet;
            this.btnDrucken.Appearance = appearance2;
            this.btnDrucken.BackColorInternal = System.Drawing.Color.White;
            this.btnDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnDrucken.ForeColor = System.Drawing.Color.Violet;
            this.btnDrucken.Location = new System.Drawing.Point(424, 285);
            this.btnDrucken.Name = "btnDrucken";
            this.btnDrucken.Size = new System.Drawing.Size(109, 25);
            this.btnDrucken.TabIndex = 41;
            this.btnDrucken.TabStop = false;
            this.btnDrucken.Tag = "printButtonBig";
            this.btnDrucken.Text = "Drucken";
            this.btnDrucken.Click += new System.EventHandler(this.btnDrucken_Click);
            // 
            // sonstigeVorsorgeaufwendungen
            // 
            this.sonstigeVorsorgeaufwendungen.Location = new System.Drawing.Point(9, 72);
            this.sonstigeVorsorgeaufwendungen.Margin = new System.Windows.Forms.Padding(0);
            this.sonstigeVorsorgeaufwendungen.Name = "sonstigeVorsorgeaufwendungen";
            this.sonstigeVorsorgeaufwendungen.Size = new System.Drawing.Size(527, 201);
            this.sonstigeVorsorgeaufwendungen.Style = null;
            this.sonstigeVorsorgeaufwendungen.TabIndex = 42;
            this.sonstigeVorsorgeaufwendungen.Tag = "transparent";
            // 
            // lblBetrachtungsjahr
            // 
            this.lblBetrachtungsjahr.Location = new System.Drawing.Point(19, 46);
            this.lblBetrachtungsjahr.Name = "lblBetrachtungsjahr";
            this.lblBetrachtungsjahr.Size = new System.Drawing.Size(143, 23);
            this.lblBetrachtungsjahr.TabIndex = 49;
            this.lblBetrachtungsjahr.Text = "Betrachtungsjahr";
            // 
            // cbBetrachtungsjahr
            // 
            this.cbBetrachtungsjahr.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBetrachtungsjahr.Location = new System.Drawing.Point(180, 44);
            this.cbBetrachtungsjahr.Name = "cbBetrachtungsjahr";
            this.cbBetrachtungsjahr.Size = new System.Drawing.Size(77, 21);
            this.cbBetrachtungsjahr.TabIndex = 48;
            this.cbBetrachtungsjahr.ValueChanged += new System.EventHandler(this.cbBetrachtungsjahr_ValueChanged);
            // 
            // SonstigeVorsorgeaufwendungenDetails
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(545, 320);
            this.Controls.Add(this.lblBetrachtungsjahr);
            this.Controls.Add(this.cbBetrachtungsjahr);
            this.Controls.Add(this.sonstigeVorsorgeaufwendungen);
            this.Controls.Add(this.btnDrucken);
            this.Name = "SonstigeVorsorgeaufwendungenDetails";
            this.Text = "Sonstige Vorsorgeaufwendungen";
            this.Titel = "Sonstige Vorsorgeaufwendungen";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.btnDrucken, 0);
            this.Controls.SetChildIndex(this.sonstigeVorsorgeaufwendungen, 0);
            this.Controls.SetChildIndex(this.cbBetrachtungsjahr, 0);
            this.Controls.SetChildIndex(this.lblBetrachtungsjahr, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBetrachtungsjahr)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion

        public ButtonControls.PrintButton btnDrucken;
        /// <summary>
        /// Embedded control that receives the input and the 2010 output in fillGUI.
        /// </summary>
        private AbzugKVPBeitrage sonstigeVorsorgeaufwendungen;
        public UltraLabel lblBetrachtungsjahr;
        /// <summary>
        /// Uses the DropDownList style, so the user can only pick the listed years and cannot type
        /// a value.
        /// </summary>
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbBetrachtungsjahr;
    }


}
