/*
 * A read-only panel that shows two monthly statutory contribution figures from an output service,
 * with a recalculation button and an info button. setData stores the data, the person, the output
 * service and the situation index together, then calls fillGUI. The getters make that state
 * available to fillGUI, to the click handler and to subclasses. The recalculation handler passes
 * the stored data to an entry dialog, waits until it closes, then refills the panel from the same
 * stored service.
 */
using System.ComponentModel;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Infragistics.Win.Misc;
using System;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.KVNR.Service.Output;
using Tool_UI.KVNR.ApplicationFrames.Einkommen;

namespace Tool_UI.KVNR.CustomControls.Einkommen.KVSituationen
{
    /// <summary>
    /// Panel for a statutory-insured situation. Callers must supply data through setData before
    /// fillGUI runs, because fillGUI reads the output service without a null check.
    /// </summary>
    public class SituationGKV : UIBasisControl
    {
        /// <summary>
        /// The data, the person and the index are only passed on to the entry dialog. fillGUI reads
        /// only outputKvnrService.
        /// </summary>
        private KVNRDaten kvnrDaten = null;
        private VIPA vipa = 0;
        private IOutputKVNRService outputKvnrService = null;
        private int indexSituation = 0;
        private IContainer components = null;

        public SituationGKV()
        {
            InitializeComponent();
            Common_Base.Application.Interfaces.IAppContext context = AppContextProvider.getApplicationContext();

        }

        /// <summary>
        /// Setting a single value here does not refresh the display. Only setData and the click
        /// handler call fillGUI.
        /// </summary>
        public void setOutputKvnrService(IOutputKVNRService value)
        {
            this.outputKvnrService = value;
        }

        public IOutputKVNRService getOutputKvnrService()
        {
            return this.outputKvnrService;
        }

        public void setVIPA(VIPA value)
        {
            this.vipa = value;
        }

        public VIPA getVIPA()
        {
            return this.vipa;
        }

        public void setKVNRDaten(KVNRDaten value)
        {
            this.kvnrDaten = value;
        }

        public KVNRDaten getKVNRDaten()
        {
            return this.kvnrDaten;
        }

        public void setIndexSituation(int value)
        {
            this.indexSituation = value;
        }

        public int getIndexSituation()
        {
            return this.indexSituation;
        }

        /// <summary>
        /// The data is stored before fillGUI so that it reads the new values; calling fillGUI first
        /// would dereference a null service.
        /// </summary>
        public void setData(KVNRDaten kvnrDaten, VIPA vipa, IOutputKVNRService outputKvnrService, int indexSituation)
        {
            setKVNRDaten(kvnrDaten);
            setVIPA(vipa);
            setOutputKvnrService(outputKvnrService);
            setIndexSituation(indexSituation);
            fillGUI();
        }

        public override void fillGUI()
        {
            // The recalculation button is hidden only for the bzw_15 status. Subclasses that
            // always allow entry override this after calling the base method.
            calcGesamtbeitrag.Visible = this.getOutputKvnrService().getStatusGesetzlicheKrankenversicherung() != VersicherungsstatusGKVPV.bzw_15;

            // Both values come from annual figures divided by 12 for monthly display, so an annual
            // 4,800 shows as 400.
            naBeitragKVPV.Value = (this.getOutputKvnrService().getGKV().getBeitrag()) / 12;
            naGesamtbeitrag.Value = (this.getOutputKvnrService().getGKV().getGesamtbeitrag_MitPrivaterZusatz()) / 12;
        }

        /// <summary>
        /// The panel is refilled after the modal dialog closes, so any values recalculated in the
        /// dialog become visible at once.
        /// </summary>
        protected virtual void calcGesamtbeitrag_Click(object sender, EventArgs e)
        {
            // The dialog gets the data, the person and the index but not the output service. The
            // fillGUI call afterwards reads the service reference this panel already holds.
            ErfassungGKV erfassungGkv = new ErfassungGKV(this.getKVNRDaten(), this.getVIPA(),  this.getIndexSituation());
            // ShowDialog blocks until the dialog closes, so the refill below sees the results of
            // the dialog.
            erfassungGkv.ShowDialog();
            fillGUI();
        }

        private void infoGesamtbeitrag_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoEinkommenKVPVBeitrag", "Beitrag pro Monat", "Info");
        }

        /// <summary>
        /// The components container is disposed only when disposing from code. The base class is
        /// always called, so it can release its child controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds two rows: the total at y=0, followed by the recalculation and info buttons, and
        /// the KV/PV contribution at y=33. Both currency inputs are read-only, so fillGUI is their
        /// only source of values.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            this.infoGesamtbeitrag = new Common_UI.ButtonControls.InfoButton();
            this.calcGesamtbeitrag = new Common_UI.ButtonControls.CalcButton();
            this.lblGesamtbeitrag = new Infragistics.Win.Misc.UltraLabel();
            this.naGesamtbeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.lblBeitragKVPV = new Infragistics.Win.Misc.UltraLabel();
            this.naBeitragKVPV = new Common_UI.Components.Input.CurrencyInput();
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbeitrag)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragKVPV)).BeginInit();
            this.SuspendLayout();
            // 
            // infoGesamtbeitrag
            // 
            this.infoGesamtbeitrag.BackColor = System.Drawing.Color.Red;
            this.infoGesamtbeitrag.ForeColor = System.Drawing.Color.Red;
            this.infoGesamtbeitrag.Location = new System.Drawing.Point(245, 0);
            this.infoGesamtbeitrag.Margin = new System.Windows.Forms.Padding(0);
            this.infoGesamtbeitrag.Name = "infoGesamtbeitrag";
            this.infoGesamtbeitrag.Size = new System.Drawing.Size(22, 22);
            this.infoGesamtbeitrag.TabIndex = 37;
            this.infoGesamtbeitrag.TabStop = false;
            this.infoGesamtbeitrag.Tag = "infoButton";
            this.infoGesamtbeitrag.Click += new System.EventHandler(this.infoGesamtbeitrag_Click);
            // 
            // calcGesamtbeitrag
            // 
            this.calcGesamtbeitrag.BackColor = System.Drawing.Color.Blue;
            this.calcGesamtbeitrag.ForeColor = System.Drawing.Color.Blue;
            this.calcGesamtbeitrag.Location = new System.Drawing.Point(223, 0);
            this.calcGesamtbeitrag.Margin = new System.Windows.Forms.Padding(0);
            this.calcGesamtbeitrag.Name = "calcGesamtbeitrag";
            this.calcGesamtbeitrag.Size = new System.Drawing.Size(22, 22);
            this.calcGesamtbeitrag.TabIndex = 36;
            this.calcGesamtbeitrag.TabStop = false;
            this.calcGesamtbeitrag.Tag = "calcButton";
            this.calcGesamtbeitrag.Click += new System.EventHandler(this.calcGesamtbeitrag_Click);
            // 
            // lblGesamtbeitrag
            // 
            this.lblGesamtbeitrag.Location = new System.Drawing.Point(0, 0);
            this.lblGesamtbeitrag.Name = "lblGesamtbeitrag";
            this.lblGesamtbeitrag.Size = new System.Drawing.Size(188, 23);
            this.lblGesamtbeitrag.TabIndex = 35;
            this.lblGesamtbeitrag.Text = "Gesamtbeitrag pro Monat";
            // 
            // naGesamtbeitrag
            // 
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naGesamtbeitrag.Appearance = appearance13;
            this.naGesamtbeitrag.AutoSize = false;
            this.naGesamtbeitrag.Location = new System.Drawing.Point(273, 0);
            this.naGesamtbeitrag.Name = "naGesamtbeitrag";
            this.naGesamtbeitrag.PromptChar = ' ';
            this.naGesamtbeitrag.ReadOnly = true;
            this.naGesamtbeitrag.Size = new System.Drawing.Size(109, 22);
            this.naGesamtbeitrag.TabIndex = 34;
            this.naGesamtbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // lblBeitragKVPV
            // 
            this.lblBeitragKVPV.Location = new System.Drawing.Point(0, 26);
            this.lblBeitragKVPV.Name = "lblBeitragKVPV";
            this.lblBeitragKVPV.Size = new System.Drawing.Size(267, 32);
            this.lblBeitragKVPV.TabIndex = 39;
            this.lblBeitragKVPV.Text = "Beitrag gesetzl. Kranken-/Pflegeversicherung pro Monat";
            // 
            // naBeitragKVPV
            // 
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBeitragKVPV.Appearance = appearance14;
            this.naBeitragKVPV.AutoSize = false;
            this.naBeitragKVPV.Location = new System.Drawing.Point(273, 33);
            this.naBeitragKVPV.Name = "naBeitragKVPV";
            this.naBeitragKVPV.PromptChar = ' ';
            this.naBeitragKVPV.ReadOnly = true;
            this.naBeitragKVPV.Size = new System.Drawing.Size(109, 22);
            this.naBeitragKVPV.TabIndex = 38;
            this.naBeitragKVPV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // SituationGKV
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.lblBeitragKVPV);
            this.Controls.Add(this.naBeitragKVPV);
            this.Controls.Add(this.infoGesamtbeitrag);
            this.Controls.Add(this.calcGesamtbeitrag);
            this.Controls.Add(this.lblGesamtbeitrag);
            this.Controls.Add(this.naGesamtbeitrag);
            this.Name = "SituationGKV";
            this.Size = new System.Drawing.Size(385, 65);
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbeitrag)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragKVPV)).EndInit();
            this.ResumeLayout(false);

        }

        /// <summary>
        /// The buttons and labels are protected so a subclass can change their visibility and
        /// z-order. The currency inputs are private, so subclasses cannot set their values.
        /// </summary>
        protected InfoButton infoGesamtbeitrag;
        protected CalcButton calcGesamtbeitrag;
        protected UltraLabel lblGesamtbeitrag;
        private CurrencyInput naGesamtbeitrag;
        protected UltraLabel lblBeitragKVPV;
        private CurrencyInput naBeitragKVPV;
    }
}
