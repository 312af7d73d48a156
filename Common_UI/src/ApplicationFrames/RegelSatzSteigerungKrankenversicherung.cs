/*
 * Edits the health and care insurance settings of one person of a Kunde, picked by a VIPA value.
 * The constructor copies twelve values from that person's Sozialversicherungsdaten into fields
 * before fillGUI runs. fillGUI then shows one of three stacked panels and hands it the VIPA
 * through setData. When the form closes with any result other than OK, the FormClosing handler
 * writes the copied values back, so those twelve values return to what they were at construction.
 */
namespace Common_UI.ApplicationFrames
{
    using Common_UI.ApplicationImplementation.Base;
    using Common_UI.CustomControls.Sozialversicherung;
    using Common_Base_Calc.Types.Enums;
    using Common_Core.Model.Adapter.Sozialversicherung.Input;
    using Common_Core.Model.Kundendaten;
    using Common_Core.Util;
    using System;
    using System.Windows.Forms;

    public class RegelSatzSteigerungKrankenversicherung : UIDetailmasken
    {
        /// <summary>
        /// Each field from here to zusatzBeitrag, plus the two non-readonly bools, is a snapshot
        /// taken once in the constructor and read only when FormClosing restores it.
        /// </summary>
        private readonly decimal absetzbarerBeitrag;
        private bool anspruecheGesetzlicheAltersrente;
        private readonly bool anspruchKrankentagegeld;
        private readonly decimal beitragProJahr;
        private System.ComponentModel.IContainer components;
        private bool erfuellungVorversicherungszeit;
        private readonly decimal krankentagegeld;
        private readonly decimal kinderpraemie;
        private readonly decimal pauschalerAbschlag;
        private readonly decimal satzOderSteigerung;
        private readonly bool steigerungLeistungsphase;
        private readonly VIPA vipa;
        private readonly VorgabeKomfortleistung vorgabeKomfortleistung;
        private readonly decimal zusatzBeitrag;
        /// <summary>
        /// Set while fillGUI runs; a nested call during that time returns at once without touching
        /// any panel.
        /// </summary>
        private bool updating;
        private Privat privat1;
        private GesetzlichFreiwillig gesetzlichFreiwillig1;
        private GesetzlichPflicht gesetzlichPflicht1;

        public RegelSatzSteigerungKrankenversicherung(VIPA vipa1, Kunde k)
        {
            // The panels that fillGUI switches between are created in InitializeComponent, so it
            // has to run before fillGUI.
            this.InitializeComponent();
            base.mKunde = k;
            this.vipa = vipa1;
            this.satzOderSteigerung = base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().getSteigerungPrivateKrankenPflegeVersicherung();
            // The value from getBeitragKPV is multiplied by 12, so 400 is stored as 4800, and that
            // product is what FormClosing passes to setBeitragKPVEingegeben on cancel.
            this.beitragProJahr = SozialversicherungsUtil.getBeitragKPV(base.Kunde, this.vipa) * 12M;
            this.kinderpraemie = base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().getBeitragPrivateKrankenPflegeVersicherungKinderPraemie();
            this.krankentagegeld = base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().getBeitragPrivateKrankenPflegeVersicherungKrankentagegeld();
            this.steigerungLeistungsphase = base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().isBeruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter();
            this.anspruchKrankentagegeld = base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().isAnpruchKrankentagegeld();
            this.vorgabeKomfortleistung = base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().getVorgabeKomfortleistung();
            this.absetzbarerBeitrag = base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().getBeitragPrivateKrankenPflegeVersicherungAbsetzbar();
            this.pauschalerAbschlag = base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().getSatzAbsetzbarerKVPVBeitrag();
            this.zusatzBeitrag = base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().getZusatzBeitragGKV();
            this.anspruecheGesetzlicheAltersrente = base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente();
            this.erfuellungVorversicherungszeit = base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();
            // Every snapshot is taken before any panel gets setData, so the restored values are
            // the ones from before the form opened.
            this.fillGUI();
            this.setVisualStyle();
            this.registerKeyEventHandler(this);
        }

        private void fillGUI()
        {
            if (this.updating)
            {
                return;
            }
            this.updating = true;
            // Built only to ask whether a GKV contribution preset exists; a preset selects the
            // voluntary panel instead of the compulsory one.
            IInputSozialversicherung c = new InputSozialversicherung(base.Kunde, this.vipa);

            // A status other than Gesetzlich or Privat changes neither the visibility of any panel
            // nor the form height.
            if (base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.Gesetzlich)
            {
                if (c.getInputGKV().isIstBeitragsvorgabe())
                {
                    this.gesetzlichPflicht1.Visible = false;
                    this.gesetzlichFreiwillig1.Visible = true;
                    this.gesetzlichFreiwillig1.setData(this.vipa);
                    // Heights differ per panel: 0x1b8 (440) here and 0x19f (415) for the
                    // compulsory panel, while the private branch keeps the height set in
                    // InitializeComponent.
                    this.Height = 0x1b8;
                }
                else
                {
                    this.gesetzlichPflicht1.Visible = true;
                    this.gesetzlichPflicht1.setData(this.vipa);
                    this.gesetzlichFreiwillig1.Visible = false;
                    this.Height = 0x19f;
                }
                this.privat1.Visible = false;
            }
            else if (base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.Privat)
            {
                this.gesetzlichPflicht1.Visible = false;
                this.gesetzlichFreiwillig1.Visible = false;
                this.privat1.Visible = true;
                this.privat1.setData(this.vipa);
            }
            this.updating = false;
        }

        private void btnAbbrechen_Click_1(object sender, EventArgs e)
        {
            base.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            base.Close();
        }

        private void btnOk_Click_1(object sender, EventArgs e)
        {
            base.DialogResult = System.Windows.Forms.DialogResult.OK;
            base.Close();
        }

        /// <summary>
        /// Cancel, or any close that leaves DialogResult other than OK, writes back all twelve
        /// snapshot values; on OK the person's current data is left as it is.
        /// </summary>
        private void RegelSatzSteigerungKrankenversicherung_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (base.DialogResult != System.Windows.Forms.DialogResult.OK)
            {
                // The yearly product is written through setBeitragKPVEingegeben, not read back
                // through the same path that produced it, which was
                // SozialversicherungsUtil.getBeitragKPV.
                base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().setBeitragKPVEingegeben(this.beitragProJahr);
                base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().setBeitragPrivateKrankenPflegeVersicherungKinderPraemie(this.kinderpraemie);
                base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().setBeitragPrivateKrankenPflegeVersicherungKrankentagegeld(this.krankentagegeld);
                base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().setBeruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter(this.steigerungLeistungsphase);
                base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().setSteigerungPrivateKrankenPflegeVersicherung(this.satzOderSteigerung);
                base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().setVorgabeKomfortleistung(this.vorgabeKomfortleistung);
                base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().setAnpruchKrankentagegeld(this.anspruchKrankentagegeld);
                base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().setBeitragPrivateKrankenPflegeVersicherungAbsetzbar(this.absetzbarerBeitrag);
                base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().setSatzAbsetzbarerKVPVBeitrag(this.pauschalerAbschlag);
                base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().setZusatzBeitragGKV(this.zusatzBeitrag);
                base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().setAnspruecheGesetzlicheAltersrente(this.anspruecheGesetzlicheAltersrente);
                base.Kunde.getPerson(new VIPA?(this.vipa)).getSozialversicherungsdaten().setErfuellungVorversicherungszeit(this.erfuellungVorversicherungszeit);
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The three panels share location (11, 0x29) and width and differ only in height, so the
        /// Visible flags set in fillGUI decide which one is seen.
        /// </summary>
        private void InitializeComponent()
        {
            this.privat1 = new Privat();
            this.gesetzlichFreiwillig1 = new GesetzlichFreiwillig();
            this.gesetzlichPflicht1 = new GesetzlichPflicht();
            this.pnlHeader.SuspendLayout();
            base.SuspendLayout();
            this.pnlHeader.Size = new System.Drawing.Size(0x1d7, 0x20);
            this.lblTitel.Size = new System.Drawing.Size(0x92, 13);
            this.lblTitel.Text = "Kranken-/Pflegeversicherung";
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(0x7f, 0x9d, 0xb9);
            this.btnAbbrechen.Location = new System.Drawing.Point(0xf9, 0x1c2);
            this.btnAbbrechen.Click += new EventHandler(this.btnAbbrechen_Click_1);
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(0x7f, 0x9d, 0xb9);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 0xd6, 0xe1);
            this.btnOk.Location = new System.Drawing.Point(0x7a, 0x1c2);
            this.btnOk.TabIndex = 3;
            this.btnOk.Click += new EventHandler(this.btnOk_Click_1);
            this.privat1.Location = new System.Drawing.Point(11, 0x29);
            this.privat1.Margin = new System.Windows.Forms.Padding(0);
            this.privat1.Name = "privat1";
            this.privat1.Size = new System.Drawing.Size(0x1c7, 0x198);
            this.privat1.TabIndex = 0x20;
            this.privat1.Tag = "transparent";
            this.gesetzlichFreiwillig1.Location = new System.Drawing.Point(11, 0x29);
            this.gesetzlichFreiwillig1.Margin = new System.Windows.Forms.Padding(0);
            this.gesetzlichFreiwillig1.Name = "gesetzlichFreiwillig1";
            this.gesetzlichFreiwillig1.Size = new System.Drawing.Size(0x1c7, 0x149);
            this.gesetzlichFreiwillig1.TabIndex = 0x21;
            this.gesetzlichFreiwillig1.Tag = "transparent";
            this.gesetzlichPflicht1.Location = new System.Drawing.Point(11, 0x29);
            this.gesetzlichPflicht1.Margin = new System.Windows.Forms.Padding(0);
            this.gesetzlichPflicht1.Name = "gesetzlichPflicht1";
            this.gesetzlichPflicht1.Size = new System.Drawing.Size(0x1c7, 0x131);
            this.gesetzlichPflicht1.TabIndex = 0x22;
            this.gesetzlichPflicht1.Tag = "transparent";
            base.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            base.ClientSize = new System.Drawing.Size(0x1d7, 480);
            base.Controls.Add(this.gesetzlichPflicht1);
            base.Controls.Add(this.gesetzlichFreiwillig1);
            base.Controls.Add(this.privat1);
            base.Name = "RegelSatzSteigerungKrankenversicherung";
            this.Text = "Erfassung Einkommen";
            this.Titel = "Kranken-/Pflegeversicherung";
            base.FormClosing += new FormClosingEventHandler(this.RegelSatzSteigerungKrankenversicherung_FormClosing);
            base.Controls.SetChildIndex(this.privat1, 0);
            base.Controls.SetChildIndex(this.pnlHeader, 0);
            base.Controls.SetChildIndex(this.btnAbbrechen, 0);
            base.Controls.SetChildIndex(this.btnOk, 0);
            base.Controls.SetChildIndex(this.gesetzlichFreiwillig1, 0);
            base.Controls.SetChildIndex(this.gesetzlichPflicht1, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            base.ResumeLayout(false);
        }
    }
}
