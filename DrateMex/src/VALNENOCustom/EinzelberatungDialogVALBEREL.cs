/*
 * Shows a Windows Forms advice dialog for one employee. The constructor builds a customer from the
 * employee, the pension type and the employee group. fillGUI then pushes that customer into the
 * personal-data, recommendation, payroll, employer-recommendation and benefits controls. The
 * personal-data and benefits controls raise updateGUI back into fillGUI, so a flag blocks re-entry
 * while the controls are being filled. On closing with OK, the tariff chosen in the scenario's
 * person and the benefits control's offer default are copied back onto the employee.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;


using Tool_Core.VALNENO.Model;

using Common_Core.Model.Basic;

using Common_UI.Application;
using Common_UI.Application.Interfaces;
using Tool_Core.VALNENO.Model.Szenariodaten;

using Common_Base;
using Common_Base.Enums;
using Common_Base.Application;


using Tool_UI.VALNENO.ApplicationFrames;


using EvnoTo.Model.SzenarioDaten.BAVGR;
using EvnoTo.Service.Input;
using Common_UI.ApplicationImplementation.Base;
using Common_Base_Calc.Types.Enums;
using EvnoTo.Model.Basic;
using EvnoTo.VALNENO.Model.Szenariodaten;
using EvnoTo.Model.SzenarioDaten;

namespace DrateMex.VALNENOCustom
{
    public class EinzelberatungDialogVALBEREL : EinzelberatungDialog
    {

        /// <summary>
        /// Both are assigned only by the parameterised constructor and read by fillGUI and
        /// OnFormClosing.
        /// </summary>
        private readonly MitarbeiterVALBEREL mitArbeiter;
        private readonly MitarbeitergruppeVALBEREL mitarbeitergruppeValberel;

        /// <summary>
        /// True while fillGUI runs. Filling a control can raise updateGUI, which is wired to
        /// fillGUI, so a nested call returns at once instead of recursing.
        /// </summary>
        private bool updating;

        public EinzelberatungDialogVALBEREL()
        {
            var ctx = AppContextProvider.getApplicationContext();
            
        }

        public EinzelberatungDialogVALBEREL(MitarbeiterVALBEREL mitarbeiter, Common_Base_Calc.Types.Enums.Rententyp rententyp, MitarbeitergruppeVALBEREL mitarbeitergruppeValberel1)
        {
            InitializeComponent();

            ucLeistungen1.updateGUI += fillGUI;

            {
                // The inherited personal-data control is unhooked before its reference is
                // replaced, so it no longer triggers refills.
                ucPersonendaten1.updateGUI -= fillGUI;
            }
            
            // From here on, base-class code that uses ucPersonendaten1 works on the CL control;
            // the designer hides the inherited one.
            ucPersonendaten1 = ucPersonendatenCL1;

            ucPersonendatenCL1.updateGUI += fillGUI;

            var ctx = AppContextProvider.getApplicationContext();
            // Without an application context the constructor stops after wiring the controls, so
            // no employee, customer or title is set and fillGUI is not run.
            if (ctx == null)
            {
                return;
            }

            // The pension type must be set before createKundeVALBEREL, because getRententyp() is passed
            // to it.
            this.setRententyp(rententyp);
            this.setMitarbeiter(mitarbeiter);

            // On the first fillGUI call this employee value is kept; later calls read the date
            // back from the personal-data control.
            this.setDienstbeginn(mitarbeiter.getDienstbeginn());

            mitArbeiter = mitarbeiter;
            mitarbeitergruppeValberel = mitarbeitergruppeValberel1;

            // The title is the salutation's display text, first name and last name, joined by
            // single spaces.
            this.Titel = Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(mitarbeiter.getAnrede()).getText() + " " +
                        mitarbeiter.getVorname() + " " +
                        mitarbeiter.getName();


            this.registerKeyEventHandler(this);
            
            this.setVisualStyle();

            //setzt den Kunden auf mitarbeiterCL
            setKundeValneno(VALNENOSzenarioVALBEREL.createKundeVALBEREL(mitArbeiter, getRententyp(), false, mitarbeitergruppeValberel1));

            this.fillGUI();

        }

        protected override void OnLoad(EventArgs e)
        {
            var ctx = AppContextProvider.getApplicationContext();

            // Without an application context base.OnLoad is skipped.
            if (ctx == null)
            {
                return;
            }

            base.OnLoad(e);

        }

        // Kunden-> Mitarbeiter
        public override void fillGUI()
        {

            if (updating)
            {
                return;
            }
            

            this.updating = true;

            // The title is rebuilt from the customer's prospect rather than from the employee, so
            // edits made in the personal-data control show up.
            this.Titel = Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(this.getKundeValneno().getInteressent().getAnrede()).getText() + " " +
             this.getKundeValneno().getInteressent().getVorname() + " " +
             this.getKundeValneno().getInteressent().getName();

            // Reading the date back on later calls keeps user edits when setData refills the
            // control below.
            if (!this.isFirststart())
            {
                this.setDienstbeginn(this.ucPersonendatenCL1.getDienstbeginn());
            }

            ucPersonendatenCL1.setData(getKundeValneno(), getDienstbeginn());

            ucEmpfehlung1.setData(getVipaBetExternal(), null, getKundeValneno(), true, false, false);

            ucGehaltsabrechnung1.setData(getVipaBetExternal(), getKundeValneno());

            ucEmpfehlungArbeitgeber1.setData(getVipaBetExternal(), getKundeValneno());

            // The benefits control gets the group's calculation system and value development, plus
            // the employee's stored offer default.
            ucLeistungen1.setData(getKundeValneno(),
                                mitarbeitergruppeValberel.getBerechnungssystemGNB(),
                                mitarbeitergruppeValberel.getWertentwicklungGNB(),
                                mitArbeiter.getVorgabeAngebot());



            this.updating = false;

            this.setFirststart(false);
        }

        /// <summary>The employee of the single advice is the customer's main person.</summary>
        private VIPA getVipaBetExternal()
        {
            // Always returns VIPA_0, so every control is filled for the customer's main person.
            return VIPA.VIPA_0;
        }

        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            // Only an OK result writes back to the employee; any other result leaves it unchanged.
            if (this.DialogResult == DialogResult.OK )
            {
                
                // The cast throws if the customer's scenario is not a BAVGRSzenarioCL.
                PersonBAVGRCL personK = ((BAVGRSzenarioCL)this.getKundeValneno().getSzenario()).getPersonBAVGRCLVI();

                TarifObjectVALBEREL tarifObjectVALBEREL_Selected = personK.getTarifObjectVALBEREL1();


                mitArbeiter.setRentengarantiezeit(tarifObjectVALBEREL_Selected.getRentengarantiezeit());
                mitArbeiter.setBeitragsBefreiungBU(tarifObjectVALBEREL_Selected.isBeitragsBefreiungBU());
                // The stored start date is passed through getValidVersicherungsbeginn before being
                // saved.
                mitArbeiter.setVersicherungsbeginn(tarifObjectVALBEREL_Selected.getValidVersicherungsbeginn(tarifObjectVALBEREL_Selected.getVersicherungsbeginn()));
                mitArbeiter.setBeitragsDynamik(tarifObjectVALBEREL_Selected.getBeitragsDynamik());
                mitArbeiter.setProduktVariante(tarifObjectVALBEREL_Selected.getProduktVariante());
                // The offer default comes from the benefits control, not from the tariff object.
                mitArbeiter.setVorgabeAngebot(ucLeistungen1.getVorgabeAngebot());

                //alle BU Variablen im Mitarbeiter
                ParametersBU_Mapper.MapParameter(tarifObjectVALBEREL_Selected, mitArbeiter);

            }

            // The base handler runs after the write-back.
            base.OnFormClosing(e);
        }

#region Windows Form Designer generated code

        /// <summary>
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Container components are disposed only on an explicit dispose, not from a finalizer.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung. Der Inhalt der Methode darf nicht 
        /// mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.UltraWinTabControl.UltraTab Leistungen = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl5 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucLeistungen1 = new DrateMex.VALNENOCustom.UCLeistungen();
            this.ultraTabPageControl3 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ucPersonendatenCL1 = new DrateMex.VALNENOCustom.UCPersonendatenCL();
            ((System.ComponentModel.ISupportInitialize)this.ultraTabControl1).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.ultraTabPageControl5.SuspendLayout();
            this.SuspendLayout();
            // 
            // ucPersonendaten1
            // 
            this.ucPersonendaten1.Visible = false;
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl5);
            this.ultraTabControl1.TabPageMargins.ForceSerialization = true;
            Leistungen.Key = "Leistungen";
            Leistungen.TabPage = this.ultraTabPageControl5;
            Leistungen.Text = "bAV-Leistungen";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            Leistungen});
            this.ultraTabControl1.Controls.SetChildIndex(this.ultraTabPageControl5, 0);
            this.ultraTabControl1.Controls.SetChildIndex(this.ultraTabPageControl1, 0);
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.ucPersonendatenCL1);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(2, 24);
            this.ultraTabPageControl1.Controls.SetChildIndex(this.ucPersonendaten1, 0);
            this.ultraTabPageControl1.Controls.SetChildIndex(this.ucPersonendatenCL1, 0);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            // 
            // ultraTabPageControl5
            // 
            this.ultraTabPageControl5.Controls.Add(this.ucLeistungen1);
            this.ultraTabPageControl5.Location = new System.Drawing.Point(2, 24);
            this.ultraTabPageControl5.Name = "ultraTabPageControl5";
            this.ultraTabPageControl5.Size = new System.Drawing.Size(998, 538);
            // 
            // ucLeistungen1
            // 
            this.ucLeistungen1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucLeistungen1.Location = new System.Drawing.Point(0, 0);
            this.ucLeistungen1.Margin = new System.Windows.Forms.Padding(0);
            this.ucLeistungen1.Name = "ucLeistungen1";
            this.ucLeistungen1.Size = new System.Drawing.Size(998, 538);
            this.ucLeistungen1.TabIndex = 0;
            this.ucLeistungen1.Tag = "transparent";
            // 
            // ultraTabPageControl3
            // 
            this.ultraTabPageControl3.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl3.Name = "ultraTabPageControl3";
            this.ultraTabPageControl3.Size = new System.Drawing.Size(998, 536);
            // 
            // ucPersonendatenCL1
            // 
            this.ucPersonendatenCL1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucPersonendatenCL1.Location = new System.Drawing.Point(0, 0);
            this.ucPersonendatenCL1.Margin = new System.Windows.Forms.Padding(0);
            this.ucPersonendatenCL1.Name = "ucPersonendatenCL1";
            this.ucPersonendatenCL1.Size = new System.Drawing.Size(998, 538);
            this.ucPersonendatenCL1.TabIndex = 1;
            this.ucPersonendatenCL1.Tag = "transparent";
            // 
            // EinzelberatungDialogVALBEREL
            // 
            this.ClientSize = new System.Drawing.Size(1011, 646);
            this.Name = "EinzelberatungDialogVALBEREL";
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ultraTabPageControl5.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion

        /// <summary>
        /// ucPersonendatenCL1 sits on the inherited first tab page, and ucLeistungen1 fills the
        /// added bAV-Leistungen tab.
        /// </summary>
        private UCPersonendatenCL ucPersonendatenCL1;
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl3;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl5;
        private UCLeistungen ucLeistungen1;
        #endregion


    }
}
