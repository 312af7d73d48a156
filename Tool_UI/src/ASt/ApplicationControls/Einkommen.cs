/*
 * Extends the common income screen with a block of calculation settings: a pension start age
 * picker and three read-only tax rates, each next to a calculator button that opens a modal entry
 * dialog and an info button. DataUpdated refills the age list and the rates from the client model.
 * The mUpdating flag stops those refills from being treated as user input by the age picker's
 * handler. When the user picks an age, it is written to the client and to a spouse who has no own
 * start age set, and the scenario's recommendation is updated.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Common_UI.ApplicationFrames;
using Common_Core.Util;
using Common_UI.ButtonControls;
using Common_Base_Calc.Types.Enums;
using Tool_Core.ASt.Model.SzenarioDaten;
using Common_Base.Config;
using Common_Base.Application;

namespace Tool_UI.ASt.ApplicationControls
{
    /// <summary>
    /// Income screen for the retirement calculator, adding a block of calculation settings below
    /// the inherited income groups: retirement age plus the three marginal tax rates, each with
    /// calculator and info buttons.
    /// </summary>
    public class Einkommen : Common_UI.ApplicationControls.Einkommen
    {
        private IContainer components;
        private UltraGroupBox grpBerechnungsvorgaben;
        private UltraLabel lblJahre;
        private UltraLabel lblBeginn;
        /// <summary>
        /// DropDownList style allows only ages from the list. Its ValueChanged event, not
        /// SelectedIndexChanged, is wired to cbRentenbeginn_SelectedIndexChanged.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentenbeginn;
        /// <summary>
        /// The three rate fields are read-only and skipped by tab; in this class only DataUpdated
        /// assigns their values.
        /// </summary>
        private Common_UI.Components.Input.PercentageInput neGrenzsteuersatzLeistungsphase;
        private Common_UI.Components.Input.PercentageInput neGrenzsteuersatzAnsparphase;
        private UltraLabel label6;
        private UltraLabel label4;
        private Common_UI.Components.Input.PercentageInput neGrenzsteuersatzKapitalauszahlung;
        private UltraLabel label3;
        private InfoButton btnInfoGrenzsteuersatzKapital;
        private InfoButton btnInfoGrenzsteuersatzLeistungsphase;
        private InfoButton btnInfoGrenzsteuerssatzAnsparphase;
        private CalcButton btnSteuersatzKapitalauszahlung;
        private CalcButton btnRechnerSteuersatzLeistungsphase;
        private CalcButton btnSteuersatzAnsparphase;
        /// <summary>
        /// Opens the life expectancy entry dialog.
        /// </summary>
        private CalcButton btnRentenbeginn;

        public Einkommen()
        {
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);

            // "Steuersatz in Ansparphase" - Rechner muss einblendbar sein
            if (ConfigManager.getInstance().getApplicationSettings().getUiSettings().isSteuersatzAnsparphaseAenderbar())
            {
                // The calculator for the saving-phase rate is shown only when the UI settings
                // allow that rate to be changed.
                btnSteuersatzAnsparphase.Visible = true;
            }
            else
            {
                // This is the only place in this class that sets the visibility, so it is fixed
                // for the life of the screen.
                btnSteuersatzAnsparphase.Visible = false;
            }
        }

        /// <summary>
        /// Refills the settings block from the client model each time the data is updated.
        /// </summary>
        public override void DataUpdated()
        {
            // The inherited income groups are refreshed first.
            base.DataUpdated();

            // Rentenbeginn ComboBox befüllen
            int mindest = Math.Max(Kunde.getAktuellesProgramm().getMindestRentenbeginnalter(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - Kunde.getInteressent().getGeburtsdatum().getYear() + 1);     
            // The earliest age is the larger of the program minimum and the client's age this year
            // plus one. Example: calculation year minus birth year is 64, so the floor is 65; with
            // a program minimum of 62 the list starts at 65. If the earliest age is above the
            // maximum, the loop adds nothing and the list stays empty.
            int maximal = Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();

            // Cleared first because this runs on every update, and appending again would duplicate
            // the ages.
            bool warUpdating = mUpdating;
            // The previous flag is saved and restored rather than reset to false, so a refill
            // inside an outer update keeps the outer guard.
            mUpdating = true;
            cbRentenbeginn.Items.Clear();
            for (int i = mindest; i <= maximal; i++)
            {
                // Items are boxed ints, which the change handler casts back.
                cbRentenbeginn.Items.Add(i);
            }

            // If this assignment raises ValueChanged, the handler below ignores it while updating.
            cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Vorsorgeinteressent);
            mUpdating = warUpdating;

            //Grenzsteuersätze
            neGrenzsteuersatzAnsparphase.Value = SteuerUtil.getGrenzsteuersatzGesamtHeute(Kunde);
            // The saving-phase field must already be filled here, because the lump-sum rate below
            // reads its displayed value.
            neGrenzsteuersatzLeistungsphase.Value = SteuerUtil.getGrenzsteuersatzGesamtImAlter(Kunde, null);
            // Tagesgültiger EStSatz bei Kapitalauszahlung beachtet den eingegebenen EStSatz in Ansparphase
            neGrenzsteuersatzKapitalauszahlung.Value = SteuerUtil.getGrenzsteuersatzKapitalauszahlung(Kunde, (decimal)neGrenzsteuersatzAnsparphase.Value);
        }
        /// <summary>
        /// Runs on each value change of the age picker, including programmatic ones, which the
        /// guard below filters out. It stores the chosen age, copies it to an unmarried-off spouse
        /// as described below, and finally calls setUmsetzung on the scenario's recommendation.
        /// </summary>
        private void cbRentenbeginn_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Value is null while nothing is selected, for example after the list has been cleared
            // and before a value is set.
            if (mUpdating || Kunde == null || cbRentenbeginn.Value == null)
            {
                return;
            }
            // The selected item is always an int age from the list built in DataUpdated.
            Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter((int)cbRentenbeginn.Value);
            // Rentenbeginn auch für Partner setzen, wenn dort kein eigener gesetzt wurde
            if (Kunde.isVerheiratet() && !Kunde.getEhegatte().getGrunddaten().isRentenbeginnGeaendert())
            {
                // Reads the resolved output age rather than the raw combo value, so both spouses
                // get the same computed age.
                Kunde.getEhegatte().getGrunddaten().setRentenbeginnAlter(
                    Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Vorsorgeinteressent));
            }
            ((AStRechnerSzenario)Kunde.getSzenario()).getEmpfehlungRentenProdukteEinmalBeitrag().setUmsetzung();
        }

        private void btnRechnerSteuersatzLeistungsphase_Click(object sender, EventArgs e)
        {
            // No dialog is opened while the screen is being refilled or before a client is loaded.
            if (mUpdating || Kunde == null)
            {
                return;
            }
            ErfassungGrenzsteuersatzImAlter erfassung = new ErfassungGrenzsteuersatzImAlter();
            // ShowDialog blocks until the dialog closes; this handler does not read a result, so
            // the displayed rate changes only when DataUpdated runs again.
            erfassung.ShowDialog();
        }

        /// <summary>
        /// The info handlers have no mUpdating or Kunde check, unlike the calculator handlers.
        /// </summary>
        private void btnInfoGrenzsteuersatzLeistungsphase_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoGrenzsteuersatzRentenphaseAlter", "Steuersatz Rentenphase", "Info");
        }

        private void btnSteuersatzAnsparphase_Click(object sender, EventArgs e)
        {
            if (mUpdating || Kunde == null)
            {
                return;
            }
            // Opened only when the button is visible, which depends on the UI setting checked in
            // the constructor.
            ErfassungGrenzsteuersatzHeute erfassung = new ErfassungGrenzsteuersatzHeute();
            erfassung.ShowDialog();
        }

        private void btnSteuersatzKapitalauszahlung_Click(object sender, EventArgs e)
        {
            if (mUpdating || Kunde == null)
            {
                return;
            }
            ErfassungGrenzsteuersatzBeiKapital erfassung = new ErfassungGrenzsteuersatzBeiKapital();
            erfassung.ShowDialog();
        }

        private void btnInfoGrenzsteuersatzKapital_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoGrenzsteuersatzKapitalleistung", "Steuersatz Kapitalauszahlung", "Info");
        }

        private void btnInfoGrenzsteuerssatzAnsparphase_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoGrenzsteuersatzAnsparphase", "Steuersatz Ansparphase", "Info");
        }

        private void btnRentenbeginn_Click(object sender, EventArgs e)
        {
            // This handler runs without the mUpdating and Kunde checks used by the tax rate
            // calculators.
            ErfassungLebenserwartung erfassungLebenserwartung = new ErfassungLebenserwartung(false);
            erfassungLebenserwartung.ShowDialog();
        }
 
        #region Windows-Formular-Designer generierter Code

        /// <summary>
        /// Die verwendeten Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            // Only the designer container is disposed here; the base class disposes the inherited
            // controls.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            // The base class disposes the inherited controls and the rest of the form.
            base.Dispose(disposing);
        }

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.grpBerechnungsvorgaben = new Infragistics.Win.Misc.UltraGroupBox();
            this.neGrenzsteuersatzKapitalauszahlung = new Common_UI.Components.Input.PercentageInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.neGrenzsteuersatzLeistungsphase = new Common_UI.Components.Input.PercentageInput();
            this.neGrenzsteuersatzAnsparphase = new Common_UI.Components.Input.PercentageInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.cbRentenbeginn = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblJahre = new Infragistics.Win.Misc.UltraLabel();
            this.lblBeginn = new Infragistics.Win.Misc.UltraLabel();
            this.btnRentenbeginn = new Common_UI.ButtonControls.CalcButton();
            this.btnInfoGrenzsteuerssatzAnsparphase = new Common_UI.ButtonControls.InfoButton();
            this.btnSteuersatzAnsparphase = new Common_UI.ButtonControls.CalcButton();
            this.btnRechnerSteuersatzLeistungsphase = new Common_UI.ButtonControls.CalcButton();
            this.btnSteuersatzKapitalauszahlung = new Common_UI.ButtonControls.CalcButton();
            this.btnInfoGrenzsteuersatzLeistungsphase = new Common_UI.ButtonControls.InfoButton();
            this.btnInfoGrenzsteuersatzKapital = new Common_UI.ButtonControls.InfoButton();
            this.grpEinkommenVI.SuspendLayout();
            this.grpSozialversicherungVI.SuspendLayout();
            this.pnlPartner.SuspendLayout();
            this.grpSozialversicherungPartner.SuspendLayout();
            this.grpEinkommenPartner.SuspendLayout();
            this.grpNettoeinkommen.SuspendLayout();
            this.grpBerechnungsvorgaben.SuspendLayout();
            this.SuspendLayout();
            // 
            // detailmaskeSozialversicherung1
            // 
            this.detailmaskeSozialversicherung1.Location = new System.Drawing.Point(2, 18);
            this.detailmaskeSozialversicherung1.Size = new System.Drawing.Size(384, 89);
            // 
            // detailmaskeNettoEinkommen1
            // 
            this.detailmaskeNettoEinkommen1.Location = new System.Drawing.Point(3, 19);
            this.detailmaskeNettoEinkommen1.Size = new System.Drawing.Size(383, 155);
            // 
            // btnEinkommenDetailVI
            // 
            this.btnEinkommenDetailVI.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // btnEinkommenDetailPA
            // 
            this.btnEinkommenDetailPA.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // grpBerechnungsvorgaben
            // 
            this.grpBerechnungsvorgaben.Controls.Add(this.btnInfoGrenzsteuersatzKapital);
            this.grpBerechnungsvorgaben.Controls.Add(this.btnInfoGrenzsteuersatzLeistungsphase);
            this.grpBerechnungsvorgaben.Controls.Add(this.btnInfoGrenzsteuerssatzAnsparphase);
            this.grpBerechnungsvorgaben.Controls.Add(this.btnSteuersatzKapitalauszahlung);
            this.grpBerechnungsvorgaben.Controls.Add(this.btnRechnerSteuersatzLeistungsphase);
            this.grpBerechnungsvorgaben.Controls.Add(this.btnSteuersatzAnsparphase);
            this.grpBerechnungsvorgaben.Controls.Add(this.btnRentenbeginn);
            this.grpBerechnungsvorgaben.Controls.Add(this.neGrenzsteuersatzKapitalauszahlung);
            this.grpBerechnungsvorgaben.Controls.Add(this.label3);
            this.grpBerechnungsvorgaben.Controls.Add(this.neGrenzsteuersatzLeistungsphase);
            this.grpBerechnungsvorgaben.Controls.Add(this.neGrenzsteuersatzAnsparphase);
            this.grpBerechnungsvorgaben.Controls.Add(this.label6);
            this.grpBerechnungsvorgaben.Controls.Add(this.label4);
            this.grpBerechnungsvorgaben.Controls.Add(this.cbRentenbeginn);
            this.grpBerechnungsvorgaben.Controls.Add(this.lblJahre);
            this.grpBerechnungsvorgaben.Controls.Add(this.lblBeginn);
            this.grpBerechnungsvorgaben.Location = new System.Drawing.Point(9, 428);
            this.grpBerechnungsvorgaben.Name = "grpBerechnungsvorgaben";
            this.grpBerechnungsvorgaben.Size = new System.Drawing.Size(397, 135);
            this.grpBerechnungsvorgaben.TabIndex = 7;
            this.grpBerechnungsvorgaben.TabStop = false;
            this.grpBerechnungsvorgaben.Text = "Berechnungsvorgaben";
            // 
            // neGrenzsteuersatzKapitalauszahlung
            // 
            this.neGrenzsteuersatzKapitalauszahlung.Location = new System.Drawing.Point(290, 99);
            this.neGrenzsteuersatzKapitalauszahlung.Name = "neGrenzsteuersatzKapitalauszahlung";
            this.neGrenzsteuersatzKapitalauszahlung.ReadOnly = true;
            this.neGrenzsteuersatzKapitalauszahlung.Size = new System.Drawing.Size(79, 22);
            this.neGrenzsteuersatzKapitalauszahlung.TabIndex = 298;
            this.neGrenzsteuersatzKapitalauszahlung.TabStop = false;
            this.neGrenzsteuersatzKapitalauszahlung.Tag = null;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(6, 99);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(215, 25);
            this.label3.TabIndex = 297;
            this.label3.Text = "Steuersatz bei Kapitalauszahlung";
            // 
            // neGrenzsteuersatzLeistungsphase
            // 
            this.neGrenzsteuersatzLeistungsphase.Location = new System.Drawing.Point(290, 73);
            this.neGrenzsteuersatzLeistungsphase.Name = "neGrenzsteuersatzLeistungsphase";
            this.neGrenzsteuersatzLeistungsphase.ReadOnly = true;
            this.neGrenzsteuersatzLeistungsphase.Size = new System.Drawing.Size(79, 22);
            this.neGrenzsteuersatzLeistungsphase.TabIndex = 293;
            this.neGrenzsteuersatzLeistungsphase.TabStop = false;
            this.neGrenzsteuersatzLeistungsphase.Tag = null;
            // 
            // neGrenzsteuersatzAnsparphase
            // 
            this.neGrenzsteuersatzAnsparphase.Location = new System.Drawing.Point(290, 47);
            this.neGrenzsteuersatzAnsparphase.Name = "neGrenzsteuersatzAnsparphase";
            this.neGrenzsteuersatzAnsparphase.ReadOnly = true;
            this.neGrenzsteuersatzAnsparphase.Size = new System.Drawing.Size(79, 22);
            this.neGrenzsteuersatzAnsparphase.TabIndex = 292;
            this.neGrenzsteuersatzAnsparphase.TabStop = false;
            this.neGrenzsteuersatzAnsparphase.Tag = null;
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(6, 47);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(176, 25);
            this.label6.TabIndex = 291;
            this.label6.Text = "Steuersatz in Ansparphase";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(6, 73);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(188, 22);
            this.label4.TabIndex = 290;
            this.label4.Text = "Steuersatz in Rentenphase";
            // 
            // cbRentenbeginn
            // 
            this.cbRentenbeginn.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbRentenbeginn.Location = new System.Drawing.Point(290, 21);
            this.cbRentenbeginn.Name = "cbRentenbeginn";
            this.cbRentenbeginn.Size = new System.Drawing.Size(51, 21);
            this.cbRentenbeginn.TabIndex = 8;
            this.cbRentenbeginn.ValueChanged += new System.EventHandler(this.cbRentenbeginn_SelectedIndexChanged);
            // 
            // lblJahre
            // 
            this.lblJahre.Location = new System.Drawing.Point(339, 21);
            this.lblJahre.Name = "lblJahre";
            this.lblJahre.Size = new System.Drawing.Size(49, 23);
            this.lblJahre.TabIndex = 2;
            this.lblJahre.Text = "Jahren";
            // 
            // lblBeginn
            // 
            this.lblBeginn.Location = new System.Drawing.Point(6, 21);
            this.lblBeginn.Name = "lblBeginn";
            this.lblBeginn.Size = new System.Drawing.Size(188, 23);
            this.lblBeginn.TabIndex = 1;
            this.lblBeginn.Text = "Rentenbeginn/Auszahlung mit";
            // 
            // btnRentenbeginn
            // 
            this.btnRentenbeginn.BackColor = System.Drawing.Color.Blue;
            this.btnRentenbeginn.ForeColor = System.Drawing.Color.Blue;
            this.btnRentenbeginn.Location = new System.Drawing.Point(265, 21);
            this.btnRentenbeginn.Name = "btnRentenbeginn";
            this.btnRentenbeginn.Size = new System.Drawing.Size(22, 22);
            this.btnRentenbeginn.TabIndex = 8;
            this.btnRentenbeginn.TabStop = false;
            this.btnRentenbeginn.Tag = "calcButton";
            this.btnRentenbeginn.Click += new System.EventHandler(this.btnRentenbeginn_Click);
            // 
            // btnInfoGrenzsteuerssatzAnsparphase
            // 
            this.btnInfoGrenzsteuerssatzAnsparphase.BackColor = System.Drawing.Color.Red;
            this.btnInfoGrenzsteuerssatzAnsparphase.ForeColor = System.Drawing.Color.Red;
            this.btnInfoGrenzsteuerssatzAnsparphase.Location = new System.Drawing.Point(265, 47);
            this.btnInfoGrenzsteuerssatzAnsparphase.Name = "btnInfoGrenzsteuerssatzAnsparphase";
            this.btnInfoGrenzsteuerssatzAnsparphase.Size = new System.Drawing.Size(22, 22);
            this.btnInfoGrenzsteuerssatzAnsparphase.TabIndex = 9;
            this.btnInfoGrenzsteuerssatzAnsparphase.TabStop = false;
            this.btnInfoGrenzsteuerssatzAnsparphase.Tag = "infoButton";
            this.btnInfoGrenzsteuerssatzAnsparphase.Click += new System.EventHandler(this.btnInfoGrenzsteuerssatzAnsparphase_Click);
            // 
            // btnSteuersatzAnsparphase
            // 
            this.btnSteuersatzAnsparphase.BackColor = System.Drawing.Color.Blue;
            this.btnSteuersatzAnsparphase.ForeColor = System.Drawing.Color.Blue;
            this.btnSteuersatzAnsparphase.Location = new System.Drawing.Point(240, 47);
            this.btnSteuersatzAnsparphase.Name = "btnSteuersatzAnsparphase";
            this.btnSteuersatzAnsparphase.Size = new System.Drawing.Size(22, 22);
            this.btnSteuersatzAnsparphase.TabIndex = 302;
            this.btnSteuersatzAnsparphase.TabStop = false;
            this.btnSteuersatzAnsparphase.Tag = "calcButton";
            this.btnSteuersatzAnsparphase.Click += new System.EventHandler(this.btnSteuersatzAnsparphase_Click);
            // 
            // btnRechnerSteuersatzLeistungsphase
            // 
            this.btnRechnerSteuersatzLeistungsphase.BackColor = System.Drawing.Color.Blue;
            this.btnRechnerSteuersatzLeistungsphase.ForeColor = System.Drawing.Color.Blue;
            this.btnRechnerSteuersatzLeistungsphase.Location = new System.Drawing.Point(240, 73);
            this.btnRechnerSteuersatzLeistungsphase.Name = "btnRechnerSteuersatzLeistungsphase";
            this.btnRechnerSteuersatzLeistungsphase.Size = new System.Drawing.Size(22, 22);
            this.btnRechnerSteuersatzLeistungsphase.TabIndex = 303;
            this.btnRechnerSteuersatzLeistungsphase.TabStop = false;
            this.btnRechnerSteuersatzLeistungsphase.Tag = "calcButton";
            this.btnRechnerSteuersatzLeistungsphase.Click += new System.EventHandler(this.btnRechnerSteuersatzLeistungsphase_Click);
            // 
            // btnSteuersatzKapitalauszahlung
            // 
            this.btnSteuersatzKapitalauszahlung.BackColor = System.Drawing.Color.Blue;
            this.btnSteuersatzKapitalauszahlung.ForeColor = System.Drawing.Color.Blue;
            this.btnSteuersatzKapitalauszahlung.Location = new System.Drawing.Point(240, 99);
            this.btnSteuersatzKapitalauszahlung.Name = "btnSteuersatzKapitalauszahlung";
            this.btnSteuersatzKapitalauszahlung.Size = new System.Drawing.Size(22, 22);
            this.btnSteuersatzKapitalauszahlung.TabIndex = 304;
            this.btnSteuersatzKapitalauszahlung.TabStop = false;
            this.btnSteuersatzKapitalauszahlung.Tag = "calcButton";
            this.btnSteuersatzKapitalauszahlung.Click += new System.EventHandler(this.btnSteuersatzKapitalauszahlung_Click);
            // 
            // btnInfoGrenzsteuersatzLeistungsphase
            // 
            this.btnInfoGrenzsteuersatzLeistungsphase.BackColor = System.Drawing.Color.Red;
            this.btnInfoGrenzsteuersatzLeistungsphase.ForeColor = System.Drawing.Color.Red;
            this.btnInfoGrenzsteuersatzLeistungsphase.Location = new System.Drawing.Point(265, 73);
            this.btnInfoGrenzsteuersatzLeistungsphase.Name = "btnInfoGrenzsteuersatzLeistungsphase";
            this.btnInfoGrenzsteuersatzLeistungsphase.Size = new System.Drawing.Size(22, 22);
            this.btnInfoGrenzsteuersatzLeistungsphase.TabIndex = 305;
            this.btnInfoGrenzsteuersatzLeistungsphase.TabStop = false;
            this.btnInfoGrenzsteuersatzLeistungsphase.Tag = "infoButton";
            this.btnInfoGrenzsteuersatzLeistungsphase.Click += new System.EventHandler(this.btnInfoGrenzsteuersatzLeistungsphase_Click);
            // 
            // btnInfoGrenzsteuersatzKapital
            // 
            this.btnInfoGrenzsteuersatzKapital.BackColor = System.Drawing.Color.Red;
            this.btnInfoGrenzsteuersatzKapital.ForeColor = System.Drawing.Color.Red;
            this.btnInfoGrenzsteuersatzKapital.Location = new System.Drawing.Point(265, 99);
            this.btnInfoGrenzsteuersatzKapital.Name = "btnInfoGrenzsteuersatzKapital";
            this.btnInfoGrenzsteuersatzKapital.Size = new System.Drawing.Size(22, 22);
            this.btnInfoGrenzsteuersatzKapital.TabIndex = 306;
            this.btnInfoGrenzsteuersatzKapital.TabStop = false;
            this.btnInfoGrenzsteuersatzKapital.Tag = "infoButton";
            this.btnInfoGrenzsteuersatzKapital.Click += new System.EventHandler(this.btnInfoGrenzsteuersatzKapital_Click);
            // 
            // Einkommen
            // 
            this.Controls.Add(this.grpBerechnungsvorgaben);
            this.Name = "Einkommen";
            this.Controls.SetChildIndex(this.pnlPartner, 0);
            this.Controls.SetChildIndex(this.grpNettoeinkommen, 0);
            this.Controls.SetChildIndex(this.grpSozialversicherungVI, 0);
            this.Controls.SetChildIndex(this.grpEinkommenVI, 0);
            this.Controls.SetChildIndex(this.grpBerechnungsvorgaben, 0);
            this.grpEinkommenVI.ResumeLayout(false);
            this.grpSozialversicherungVI.ResumeLayout(false);
            this.pnlPartner.ResumeLayout(false);
            this.grpSozialversicherungPartner.ResumeLayout(false);
            this.grpEinkommenPartner.ResumeLayout(false);
            this.grpNettoeinkommen.ResumeLayout(false);
            this.grpBerechnungsvorgaben.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion
    }
}
