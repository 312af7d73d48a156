/*
 * A dialog that edits one savings-plan VersorgungswegBestand in place and rolls the edits back
 * unless it closes with OK. The constructor first snapshots the object's original values, then
 * calls fillGUI to copy the object into the controls. Each Validated or CheckedChanged handler
 * writes one control's value straight into the object and then calls fillGUI to redisplay it.
 * While fillGUI runs, the mUpdating flag stops the handlers that check it from writing the values
 * it sets back into the object. On closing with any result other than OK, the snapshot is written
 * back.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using ApplicationContext = Common_Base.Application.AppContextProvider;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Base.Enums;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_UI.Components.Input;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.Misc;
using EvraRia.Util;

namespace Common_UI.ApplicationFrames.EingabeVersorgungswege
{
    /// <summary>
    /// Summary description for EingabeVersorgungswegSparplan.
    /// </summary>
    public class EingabeVersorgungswegSparplan : UIDetailmasken
    {

        /// <summary>
        /// The object being edited. Setters act on it right away, so only the rollback in
        /// FormClosing undoes changes.
        /// </summary>
        private readonly VersorgungswegBestand mVersorgungsweg;
        /// <summary>
        /// Set while fillGUI copies values into controls. The radio, year, contribution and growth
        /// handlers return early while it is set, and fillGUI itself returns at once if called
        /// again.
        /// </summary>
        private bool mUpdating = false;
        /// <summary>
        /// This and the following _Old/_old fields hold the state at construction and are only read
        /// in FormClosing to restore it.
        /// </summary>
        private readonly string mBezeichnung_Old;
        private readonly decimal mSparleistung_old;
        private readonly decimal mDynamik_old;
        private readonly VIPA? mVIPA_old;      
        private readonly string mZusatzangaben_Old;
        /// <summary>
        /// This initializer is overwritten by the constructor.
        /// </summary>
        private readonly DateTimeJN ansparStartJahr_Old = new DateTimeJN();
        

        
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private UltraTextEditor Bezeichnung;
        private UltraGroupBox groupBox1;
        internal PercentageInput neDynamik;
        protected CurrencyInput neBeitrag;
        private Infragistics.Win.Misc.UltraPanel pnlZuordnung;
        private RadioButton rbPartner;
        private UltraLabel lblZuordnung;
        private RadioButton rbInteressent;
        internal IntegerInput neSparplanBeginn;
        private UltraLabel lblDynamik;
        private UltraLabel lblBeitragProMonat;
        private UltraLabel lblSparplanbeginn;
        private UltraLabel lblBezeichnung;
        protected UltraLabel label2;
        protected UltraTextEditor Zusatzangaben;

        /// <summary>
        /// InitializeComponent must run first, because the rest of the constructor uses the
        /// controls. The snapshot is taken before fillGUI, and mKunde must be set before it, since
        /// fillGUI reads Kunde.
        /// </summary>
        public EingabeVersorgungswegSparplan(VersorgungswegBestand versorgungsweg, Kunde k)
        {
            InitializeComponent();
            this.registerKeyEventHandler(this);
            this.setVisualStyle();

            mKunde = k;
            this.mVersorgungsweg = versorgungsweg;

            this.mBezeichnung_Old = this.mVersorgungsweg.getBezeichnung();
            this.ansparStartJahr_Old = this.mVersorgungsweg.getAnsparStartDatum();
            this.mSparleistung_old = this.mVersorgungsweg.getSparleistung();  
            this.mDynamik_old = this.mVersorgungsweg.getBeitragsdynamik();   
            this.mVIPA_old = this.mVersorgungsweg.getVipa();
            this.mZusatzangaben_Old = this.mVersorgungsweg.getZusatzangaben();

            // The start year may range from 74 years before the calculation year up to that year;
            // a calculation year Y allows Y-74 through Y.
            this.neSparplanBeginn.MinValue = ApplicationContext.getApplicationContext().getBerechnungsdatum().addYears(-74).getYear();
            this.neSparplanBeginn.MaxValue = ApplicationContext.getApplicationContext().getBerechnungsdatum().getYear();
            this.fillGUI();
        } 

        public VersorgungswegBestand Versorgungsweg
        {
            get
            {
                return this.mVersorgungsweg;
            }
        }

        /// <summary>
        /// Copies the current state of mVersorgungsweg into every control. All the input handlers
        /// call it after they write, so the display always matches the object.
        /// </summary>
        private void fillGUI()
        {
            if (this.mUpdating)
                return;

            this.mUpdating = true;

            //evtl Bezeichnungen des Dialogs anhand ArtDerVersorgung anpassen:
            this.setBezeichnungenAnhandVersorgungsweg(this.mVersorgungsweg.getVersorgungswegType());

            // zugeordnet zu Person enablen
            this.pnlZuordnung.Visible = this.Kunde.isVerheiratet();

            // For an unmarried customer the assignment panel is hidden and the radio buttons are
            // left as they are.
            if (this.Kunde.isVerheiratet())
            {
                VIPA? vipa = this.mVersorgungsweg.getVipa();

                // Only an explicit KUNDE selects Interessent. A null value or any other value
                // shows Partner.
                if (vipa != null && vipa == VIPA.KUNDE)
                {
                    this.rbInteressent.Checked = true;
                    this.rbPartner.Checked = false;
                }
                else
                {
                    this.rbInteressent.Checked = false;
                    this.rbPartner.Checked = true;
                }
            }
            this.Bezeichnung.Text = this.mVersorgungsweg.getBezeichnung();
            this.neSparplanBeginn.Value = this.mVersorgungsweg.getAnsparStartDatum().getYear();
            // The object stores a yearly amount, and the field shows the monthly one: a stored
            // 1200 displays as 100.
            this.neBeitrag.Value = this.mVersorgungsweg.getSparleistung() / 12;
            this.neDynamik.Value = this.mVersorgungsweg.getBeitragsdynamik();
            this.Zusatzangaben.Text = this.mVersorgungsweg.getZusatzangaben();

            this.mUpdating = false;
        }

        private void setBezeichnungenAnhandVersorgungsweg(VersorgungswegType type)
        {
            // The dialog title comes from the text paired with the supply-path type.
            this.lblTitel.Text = EnumTextPairProvider.getEnumTextPair(type).getText();
        }

        #region Commit oder Rollback
        /// <summary>
        /// Only sets the result and closes. FormClosing sees OK and keeps the edits already written
        /// into the object.
        /// </summary>
        private void btnOk_Click(object sender, System.EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            this.Close();           
        }

        private void btnAbbrechen_Click(object sender, System.EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        #endregion


        #region AnsparArt
        /// <summary>
        /// Only rbInteressent has this handler. Checking Partner unchecks Interessent, which also
        /// fires it, so both choices reach the object through here.
        /// </summary>
        private void rbInteressent_CheckedChanged(object sender, System.EventArgs e)
        {
            if (this.mUpdating)
                return;

            if (this.rbInteressent.Checked)
            {
                this.mVersorgungsweg.setVipa(VIPA.KUNDE);
            }
            else
            {
                this.mVersorgungsweg.setVipa(VIPA.PARTNER);
            }
            

            this.fillGUI();
        }


        #endregion

        #region Input Parameter

        private void Bezeichnung_Validated(object sender, System.EventArgs e)
        {
            this.mVersorgungsweg.setBezeichnung(this.Bezeichnung.Text);
            this.fillGUI();
        }

        private void neSparplanBeginn_Validated(object sender, System.EventArgs e)
        {
            // The entered year becomes January 1 of that year.
            this.setSparplanBeginn(new DateTimeJN((int)this.neSparplanBeginn.Value, 1, 1));
        }

        private void setSparplanBeginn(DateTimeJN value)
        {
            if (this.mUpdating || this.mVersorgungsweg == null)
                return;

            this.mVersorgungsweg.setAnsparStartDatum(value);
            this.fillGUI();
        }

        /// <summary>
        /// Converts the monthly input back to a yearly amount before storing it: 100 entered
        /// becomes 1200.
        /// </summary>
        private void neBeitrag_Validated(object sender, System.EventArgs e)
        {      
            if (this.mUpdating || this.mVersorgungsweg == null)
                return;
            
            //Validierung und Ändeung setzen:        
            this.mVersorgungsweg.setSparleistung(12 * this.neBeitrag.Value);
            this.fillGUI();
        }

        private void neDynamik_Validated(object sender, System.EventArgs e)
        {
            // The editor's numeric type is Double, so its value is cast to decimal before it is
            // stored.
            this.setDynamik((decimal)this.neDynamik.Value);
        }

        private void setDynamik(decimal value)
        {
            if (this.mUpdating || this.mVersorgungsweg == null)
                return;

            this.mVersorgungsweg.setBeitragsdynamik(value);
            this.fillGUI();
        }
        
        private void Zusatzangaben_Validated(object sender, System.EventArgs e)
        {
            this.mVersorgungsweg.setZusatzangaben(this.Zusatzangaben.Text);
            this.fillGUI();
        }

        /// <summary>
        /// Wenn im Dialog auf den Schließen Button oben gerechts geklickt wird,
        /// wird dieser Event aufgerufen
        /// </summary>
        private void EingabeVersorgungswegSparplan_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Any result other than OK, including Cancel and the title-bar close, restores the
            // snapshot. Zusatzangaben is restored on its own, since setValues does not take it.
            if (this.DialogResult == DialogResult.OK)
                return;

            this.mVersorgungsweg.setZusatzangaben(this.mZusatzangaben_Old);
            this.mVersorgungsweg.setValues(this.mBezeichnung_Old, this.mVIPA_old,
                                                 this.ansparStartJahr_Old, 
                                                 this.mSparleistung_old, this.mDynamik_old);
        }
        #endregion

        #region Dispose

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Components are only disposed on an explicit Dispose call, not from the finalizer
            // path.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        #endregion

       #region Vom Windows Form-Designer generierter Code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            this.Bezeichnung = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.neDynamik = new Common_UI.Components.Input.PercentageInput();
            this.neBeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.pnlZuordnung = new Infragistics.Win.Misc.UltraPanel();
            this.rbPartner = new System.Windows.Forms.RadioButton();
            this.lblZuordnung = new Infragistics.Win.Misc.UltraLabel();
            this.rbInteressent = new System.Windows.Forms.RadioButton();
            this.neSparplanBeginn = new Common_UI.Components.Input.IntegerInput();
            this.lblDynamik = new Infragistics.Win.Misc.UltraLabel();
            this.lblBeitragProMonat = new Infragistics.Win.Misc.UltraLabel();
            this.lblSparplanbeginn = new Infragistics.Win.Misc.UltraLabel();
            this.lblBezeichnung = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.Zusatzangaben = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.pnlHeader.SuspendLayout();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neDynamik)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag)).BeginInit();
            this.pnlZuordnung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neSparplanBeginn)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(431, 32);
            this.pnlHeader.TabIndex = 0;
            // 
            // lblTitel
            // 
            this.lblTitel.TabIndex = 0;
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(231, 322);
            this.btnAbbrechen.TabIndex = 6;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(105, 322);
            this.btnOk.TabIndex = 5;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // Bezeichnung
            // 
            this.Bezeichnung.Location = new System.Drawing.Point(15, 52);
            this.Bezeichnung.MaxLength = 27;
            this.Bezeichnung.Name = "Bezeichnung";
            this.Bezeichnung.Size = new System.Drawing.Size(404, 20);
            this.Bezeichnung.TabIndex = 2;
            this.Bezeichnung.Validated += new System.EventHandler(this.Bezeichnung_Validated);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.neDynamik);
            this.groupBox1.Controls.Add(this.neBeitrag);
            this.groupBox1.Controls.Add(this.pnlZuordnung);
            this.groupBox1.Controls.Add(this.neSparplanBeginn);
            this.groupBox1.Controls.Add(this.lblDynamik);
            this.groupBox1.Controls.Add(this.lblBeitragProMonat);
            this.groupBox1.Controls.Add(this.lblSparplanbeginn);
            this.groupBox1.Location = new System.Drawing.Point(15, 168);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(404, 146);
            this.groupBox1.TabIndex = 4;
            this.groupBox1.TabStop = false;
            // 
            // neDynamik
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neDynamik.Appearance = appearance5;
            this.neDynamik.AutoSize = false;
            this.neDynamik.DataFilter = percentageDataFilter2;
            this.neDynamik.Location = new System.Drawing.Point(300, 111);
            this.neDynamik.Margin = new System.Windows.Forms.Padding(0);
            this.neDynamik.MaskInput = "nnn.nn\\%";
            this.neDynamik.MaxValue = 100;
            this.neDynamik.Name = "neDynamik";
            this.neDynamik.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neDynamik.PromptChar = ' ';
            this.neDynamik.Size = new System.Drawing.Size(95, 22);
            this.neDynamik.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
            this.neDynamik.SpinIncrement = new decimal(new int[] {
            1,
            0,
            0,
            65536});
            this.neDynamik.TabIndex = 6;
            this.neDynamik.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neDynamik.Validated += new System.EventHandler(this.neDynamik_Validated);
            // 
            // neBeitrag
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBeitrag.Appearance = appearance3;
            this.neBeitrag.AutoSize = false;
            this.neBeitrag.Location = new System.Drawing.Point(300, 81);
            this.neBeitrag.Name = "neBeitrag";
            this.neBeitrag.PromptChar = ' ';
            this.neBeitrag.Size = new System.Drawing.Size(95, 22);
            this.neBeitrag.TabIndex = 4;
            this.neBeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitrag.Validated += new System.EventHandler(this.neBeitrag_Validated);
            // 
            // pnlZuordnung
            // 
            this.pnlZuordnung.ClientArea.Controls.Add(this.rbPartner);
            this.pnlZuordnung.ClientArea.Controls.Add(this.lblZuordnung);
            this.pnlZuordnung.ClientArea.Controls.Add(this.rbInteressent);
            this.pnlZuordnung.Location = new System.Drawing.Point(6, 19);
            this.pnlZuordnung.Name = "pnlZuordnung";
            this.pnlZuordnung.Size = new System.Drawing.Size(392, 23);
            this.pnlZuordnung.TabIndex = 0;
            // 
            // rbPartner
            // 
            this.rbPartner.AutoSize = true;
            this.rbPartner.Location = new System.Drawing.Point(303, 1);
            this.rbPartner.Name = "rbPartner";
            this.rbPartner.Size = new System.Drawing.Size(59, 17);
            this.rbPartner.TabIndex = 2;
            this.rbPartner.TabStop = true;
            this.rbPartner.Text = "Partner";
            // 
            // lblZuordnung
            // 
            this.lblZuordnung.AutoSize = true;
            this.lblZuordnung.Location = new System.Drawing.Point(12, 4);
            this.lblZuordnung.Name = "lblZuordnung";
            this.lblZuordnung.Size = new System.Drawing.Size(62, 13);
            this.lblZuordnung.TabIndex = 0;
            this.lblZuordnung.Text = "Zuordnung:";
            // 
            // rbInteressent
            // 
            this.rbInteressent.AutoSize = true;
            this.rbInteressent.Location = new System.Drawing.Point(201, 1);
            this.rbInteressent.Name = "rbInteressent";
            this.rbInteressent.Size = new System.Drawing.Size(77, 17);
            this.rbInteressent.TabIndex = 1;
            this.rbInteressent.TabStop = true;
            this.rbInteressent.Text = "Interessent";
            this.rbInteressent.CheckedChanged += new System.EventHandler(this.rbInteressent_CheckedChanged);
            // 
            // neSparplanBeginn
            // 
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSparplanBeginn.Appearance = appearance12;
            this.neSparplanBeginn.AutoSize = false;
            this.neSparplanBeginn.Location = new System.Drawing.Point(300, 52);
            this.neSparplanBeginn.Name = "neSparplanBeginn";
            this.neSparplanBeginn.PromptChar = ' ';
            this.neSparplanBeginn.Size = new System.Drawing.Size(95, 22);
            this.neSparplanBeginn.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
            this.neSparplanBeginn.TabIndex = 2;
            this.neSparplanBeginn.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSparplanBeginn.Validated += new System.EventHandler(this.neSparplanBeginn_Validated);
            // 
            // lblDynamik
            // 
            this.lblDynamik.AutoSize = true;
            this.lblDynamik.Location = new System.Drawing.Point(18, 118);
            this.lblDynamik.Name = "lblDynamik";
            this.lblDynamik.Size = new System.Drawing.Size(87, 13);
            this.lblDynamik.TabIndex = 5;
            this.lblDynamik.Text = "Beitragsdynamik:";
            // 
            // lblBeitragProMonat
            // 
            this.lblBeitragProMonat.AutoSize = true;
            this.lblBeitragProMonat.Location = new System.Drawing.Point(18, 88);
            this.lblBeitragProMonat.Name = "lblBeitragProMonat";
            this.lblBeitragProMonat.Size = new System.Drawing.Size(94, 13);
            this.lblBeitragProMonat.TabIndex = 3;
            this.lblBeitragProMonat.Text = "Beitrag pro Monat:";
            // 
            // lblSparplanbeginn
            // 
            this.lblSparplanbeginn.AutoSize = true;
            this.lblSparplanbeginn.Location = new System.Drawing.Point(18, 59);
            this.lblSparplanbeginn.Name = "lblSparplanbeginn";
            this.lblSparplanbeginn.Size = new System.Drawing.Size(129, 13);
            this.lblSparplanbeginn.TabIndex = 1;
            this.lblSparplanbeginn.Text = "Jahr des Sparplanbeginns";
            // 
            // lblBezeichnung
            // 
            this.lblBezeichnung.AutoSize = true;
            this.lblBezeichnung.Location = new System.Drawing.Point(12, 35);
            this.lblBezeichnung.Name = "lblBezeichnung";
            this.lblBezeichnung.Size = new System.Drawing.Size(72, 13);
            this.lblBezeichnung.TabIndex = 1;
            this.lblBezeichnung.Text = "Bezeichnung:";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(12, 78);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(84, 13);
            this.label2.TabIndex = 13;
            this.label2.Text = "Zusatzangaben:";
            // 
            // Zusatzangaben
            // 
            this.Zusatzangaben.Location = new System.Drawing.Point(15, 96);
            this.Zusatzangaben.Multiline = true;
            this.Zusatzangaben.Name = "Zusatzangaben";
            this.Zusatzangaben.Scrollbars = System.Windows.Forms.ScrollBars.Vertical;
            this.Zusatzangaben.Size = new System.Drawing.Size(404, 63);
            this.Zusatzangaben.TabIndex = 3;
            this.Zusatzangaben.Validated += new System.EventHandler(this.Zusatzangaben_Validated);
            // 
            // EingabeVersorgungswegSparplan
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(431, 351);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.Zusatzangaben);
            this.Controls.Add(this.Bezeichnung);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.lblBezeichnung);
            this.Name = "EingabeVersorgungswegSparplan";
            this.Text = "EingabeVersorgungswegSparplan";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.EingabeVersorgungswegSparplan_FormClosing);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.lblBezeichnung, 0);
            this.Controls.SetChildIndex(this.groupBox1, 0);
            this.Controls.SetChildIndex(this.Bezeichnung, 0);
            this.Controls.SetChildIndex(this.Zusatzangaben, 0);
            this.Controls.SetChildIndex(this.label2, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neDynamik)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag)).EndInit();
            this.pnlZuordnung.ResumeLayout(false);
            this.pnlZuordnung.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neSparplanBeginn)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
    }
}
