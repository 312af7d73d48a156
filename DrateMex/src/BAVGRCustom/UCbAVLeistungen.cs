/*
 * Shows one person's occupational-pension plan settings in one or two settings columns, and the
 * contributions and benefits of up to three offers in columns beside them. setData stores the
 * person and the scenario taken from Kunde, then calls fillGUI. fillGUI calculates each offer the
 * scenario allows, passes the results to the offer columns and decides which disability and
 * contribution-waiver labels are visible. Either settings column raising updateGUI runs fillGUI
 * again, so every offer is recalculated from the current settings.
 */
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Basic;
using Common_UI.ApplicationImplementation.Base;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinTabControl;
using Tool_UI.Properties;

namespace DrateMex.BAVGRCustom
{
    /// <summary>
    /// Shows the plan settings of one person and up to three offer columns; call setData before
    /// fillGUI, which reads vipa and szenario.
    /// </summary>
    public class UCbAVLeistungen : UIBasisControl
    {
        /// <summary>
        /// Set only by setData; fillGUI reads both fields.
        /// </summary>
        Common_Base_Calc.Types.Enums.VIPA vipa;
        /// <summary>
        /// Stays null until setData runs, and fillGUI dereferences it first, so calling fillGUI
        /// earlier throws a NullReferenceException.
        /// </summary>
        EvnoTo.Model.SzenarioDaten.BAVGR.BAVGRSzenarioCL szenario;
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        protected Infragistics.Win.Misc.UltraGroupBox gbAllgemeineVorgaben;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.Misc.UltraLabel label11;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraLabel label10;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label13;
        private Infragistics.Win.Misc.UltraLabel label16;
        private Infragistics.Win.Misc.UltraLabel label15;
        private Infragistics.Win.Misc.UltraLabel label14;
        private UCbAVLeistungenVorschlag uCbAVLeistungenVorschlag3;
        private UCbAVLeistungenVorschlag uCbAVLeistungenVorschlag2;
        private UCbAVLeistungenVorschlag uCbAVLeistungenVorschlag1;
        private UltraLabel lblBAVWeg;
        private UltraLabel lblBeitragsbefreiung;
        private UCbAVLeistungenVorgaben uCbAVLeistungenVorgaben2;
        private UCbAVLeistungenVorgaben uCbAVLeistungenVorgaben1;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private Infragistics.Win.Misc.UltraLabel lblBUBetrag;
        private UltraLabel ultraLabel4;
        private UltraLabel lblBU;

        public UCbAVLeistungen()
        {
            // Builds the child controls before the context check, so the designer still gets a
            // complete layout when no application context exists.
            InitializeComponent();


            // Dies ist erforderlich für die Designerunterstützung und es darf nicht 
            // der nachfolgende Code verwendet werden.     
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
                return;

            // Any change in either settings control recalculates every offer column.
            uCbAVLeistungenVorgaben1.updateGUI += fillGUI;
            uCbAVLeistungenVorgaben2.updateGUI += fillGUI;
        }

        public void setData(VIPA vipa1)
        {
            vipa = vipa1;
            // The cast throws InvalidCastException if Kunde holds a scenario of another type.
            szenario = (EvnoTo.Model.SzenarioDaten.BAVGR.BAVGRSzenarioCL)Kunde.getSzenario();

            // The label for the bAV route is shown only for the split fund policy, which alone
            // shows the second settings column.
            lblBAVWeg.Visible = szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.SplitFondspolice;

            fillGUI();
        }

        /// <summary>
        /// Recalculates offer 1 every time; offers 2 and 3 are calculated and shown only as far as
        /// getAnzahlVorschlaege allows, with their columns hidden otherwise.
        /// </summary>
        public override void fillGUI()
        {

            // Offer 1 is calculated on every call and its result is used twice: for the first
            // column and, for the split fund policy, as one part of the third column's sum.
            EvnoTo.Service.Output.IOutputBAVLeistung outputLeistung1 = szenario.calculateLeistungen(Kunde, vipa, 1);
            // Placeholder for offer 2; it is replaced only when more than one offer exists and is
            // otherwise passed on unchanged.
            EvnoTo.Service.Output.IOutputBAVLeistung outputLeistung2 = new EvnoTo.Service.Output.OutputBAVLeistung();

            EvnoTo.Model.SzenarioDaten.BAVGR.PersonBAVGRCL personBAVGR;

            // Offer tariffs are read from this object, while the variant and the offer count come
            // from getPersonBAVGR.
            personBAVGR = szenario.getPersonBAVGRCL(vipa);

            // The first settings column is always refreshed, for slot 1.
            uCbAVLeistungenVorgaben1.setData(Kunde, vipa, 1);
            bool hatBU = false;
            bool hatBUBetrag = false;
            // Starts true, and only the age check at insurance start can clear it.
            bool hatBeitragsbefreiung = true;


            // hatBU and hatBUBetrag are set if any shown offer has disability cover or is Premium;
            // offer 3's tariff is never checked.
            if (personBAVGR.getTarifObjectVALBEREL(1).getHatBU())
            {
                hatBU = true;
            }
            if ((personBAVGR.getTarifObjectVALBEREL(1).getProduktVariante() != null) && (personBAVGR.getTarifObjectVALBEREL(1).getProduktVariante() == ProduktVariante.Premium))
            {
                hatBUBetrag = true;
            }

            // When this test fails, the second settings column is only hidden; its setData is not
            // called.
            if (szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.SplitFondspolice)
            {
                uCbAVLeistungenVorgaben2.Visible = true;
                uCbAVLeistungenVorgaben2.setData(Kunde, vipa, 2);
            }
            else
            {
                uCbAVLeistungenVorgaben2.Visible = false;
            }

            uCbAVLeistungenVorschlag1.setData(Kunde, vipa, 1, outputLeistung1, false);

            // The offer count picks the columns. For example, 1 shows only column 1, 2 adds column
            // 2, and 3 or more shows all three.
            if (szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() > 1)
            {
                uCbAVLeistungenVorschlag2.Visible = true;
                // Calculated only in this branch, so the placeholder created above remains
                // whenever there is just one offer.
                outputLeistung2 = szenario.calculateLeistungen(Kunde, vipa, 2);
                uCbAVLeistungenVorschlag2.setData(Kunde, vipa, 2, outputLeistung2, false);

                if (personBAVGR.getTarifObjectVALBEREL(2).getHatBU())
                {
                    hatBU = true;
                }
                if ((personBAVGR.getTarifObjectVALBEREL(2).getProduktVariante() != null) && (personBAVGR.getTarifObjectVALBEREL(2).getProduktVariante() == ProduktVariante.Premium))
                {
                    hatBUBetrag = true;
                }
                
            }
            else
            {
                uCbAVLeistungenVorschlag2.Visible = false;
            }
            // Checked separately from the offer-2 test, but any count above 2 also passes that
            // test, so column 2 is always filled when column 3 is.
            if (szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() > 2)
            {
                uCbAVLeistungenVorschlag3.Visible = true;
                EvnoTo.Service.Output.IOutputBAVLeistung outputLeistung3;
                if (szenario.getPersonBAVGR(vipa).getBAVGR2Variante() != BAVGR2Variante.SplitFondspolice)
                {
                    // Outside the split fund policy, offer 3 is calculated on its own, like offers
                    // 1 and 2.
                    outputLeistung3 = szenario.calculateLeistungen(Kunde, vipa, 3);
                }
                else
                {
                    // For the split fund policy the third column is not calculated on its own but
                    // is the sum of offers 1 and 2. outputLeistung2 is only calculated when there
                    // are more than two offers, which holds whenever this branch runs.
                    outputLeistung3 = szenario.berechneSummeAus2Wegen(outputLeistung1, outputLeistung2);
                }
                // The third column is the only one given hatBU, so it must run after offers 1 and
                // 2 have set it; the age checks below do not reach this value.
                uCbAVLeistungenVorschlag3.setData(Kunde, vipa, 3, outputLeistung3, hatBU);
            }
            else
            {
                uCbAVLeistungenVorschlag3.Visible = false;
            }

            // A retirement age above 67 hides both disability lines, but only when some shown
            // offer is Premium; for other variants the plain disability line stays visible at that
            // age.
            if (Kunde.getGrunddatenOutputs().getRentenbeginnAlter(vipa) > 67)
            {
                // Example: with a retirement age of 68 and offer 1 Premium with disability cover,
                // both flags become false. With the same age and a non-Premium offer with cover,
                // hatBU stays true and the disability line is still shown. A retirement age of
                // exactly 67 changes nothing.
                if (hatBUBetrag == true)
                {
                    hatBUBetrag = false;
                    hatBU = false;
                }
            }

            // Applies after the retirement-age check and overrides it: above 50 at insurance start
            // of offer 1, all three lines are hidden, including the contribution waiver, which
            // otherwise always shows. Only offer 1's start date is used, even when offers 2 and 3
            // are shown.
            if (Kunde.getPerson(vipa).getAlterExakt(personBAVGR.getTarifObjectVALBEREL(1).getVersicherungsbeginn()) > 50)
            {
                // Example: someone aged 51 at offer 1's insurance start sees none of the three
                // lines, whatever the retirement age. At exactly 50 the earlier results stand.
                hatBUBetrag = false;
                hatBU = false;
                hatBeitragsbefreiung = false;
            }


            // Visibility is applied only here, after both age checks, so each label shows the
            // final value of its flag.
            lblBeitragsbefreiung.Visible = hatBeitragsbefreiung;
            lblBU.Visible = hatBU;
            lblBUBetrag.Visible = hatBUBetrag;

          
        }

        /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            // Disposes the designer container when one exists. base.Dispose then releases the
            // control itself and, as for any WinForms control, its child controls.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.gbAllgemeineVorgaben = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblBUBetrag = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.uCbAVLeistungenVorgaben2 = new DrateMex.BAVGRCustom.UCbAVLeistungenVorgaben();
            this.uCbAVLeistungenVorgaben1 = new DrateMex.BAVGRCustom.UCbAVLeistungenVorgaben();
            this.lblBeitragsbefreiung = new Infragistics.Win.Misc.UltraLabel();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.ultraLabel4 = new Infragistics.Win.Misc.UltraLabel();
            this.lblBU = new Infragistics.Win.Misc.UltraLabel();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.lblBAVWeg = new Infragistics.Win.Misc.UltraLabel();
            this.uCbAVLeistungenVorschlag3 = new DrateMex.BAVGRCustom.UCbAVLeistungenVorschlag();
            this.uCbAVLeistungenVorschlag2 = new DrateMex.BAVGRCustom.UCbAVLeistungenVorschlag();
            this.uCbAVLeistungenVorschlag1 = new DrateMex.BAVGRCustom.UCbAVLeistungenVorschlag();
            this.label16 = new Infragistics.Win.Misc.UltraLabel();
            this.label15 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.gbAllgemeineVorgaben)).BeginInit();
            this.gbAllgemeineVorgaben.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // gbAllgemeineVorgaben
            // 
            this.gbAllgemeineVorgaben.Controls.Add(this.lblBUBetrag);
            this.gbAllgemeineVorgaben.Controls.Add(this.ultraLabel1);
            this.gbAllgemeineVorgaben.Controls.Add(this.uCbAVLeistungenVorgaben2);
            this.gbAllgemeineVorgaben.Controls.Add(this.uCbAVLeistungenVorgaben1);
            this.gbAllgemeineVorgaben.Controls.Add(this.lblBeitragsbefreiung);
            this.gbAllgemeineVorgaben.Controls.Add(this.label13);
            this.gbAllgemeineVorgaben.Controls.Add(this.label5);
            this.gbAllgemeineVorgaben.Controls.Add(this.label7);
            this.gbAllgemeineVorgaben.Controls.Add(this.label6);
            this.gbAllgemeineVorgaben.Controls.Add(this.label11);
            this.gbAllgemeineVorgaben.Controls.Add(this.label8);
            this.gbAllgemeineVorgaben.Controls.Add(this.label10);
            this.gbAllgemeineVorgaben.Location = new System.Drawing.Point(3, 3);
            this.gbAllgemeineVorgaben.Name = "gbAllgemeineVorgaben";
            this.gbAllgemeineVorgaben.Size = new System.Drawing.Size(789, 267);
            this.gbAllgemeineVorgaben.TabIndex = 33;
            this.gbAllgemeineVorgaben.Text = "Vorgaben zum bAV-Tarif";
            // 
            // lblBUBetrag
            // 
            this.lblBUBetrag.Location = new System.Drawing.Point(10, 223);
            this.lblBUBetrag.Margin = new System.Windows.Forms.Padding(0);
            this.lblBUBetrag.Name = "lblBUBetrag";
            this.lblBUBetrag.Size = new System.Drawing.Size(223, 23);
            this.lblBUBetrag.TabIndex = 366;
            this.lblBUBetrag.Text = "Berufsunfähigkeitsrente";
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(10, 69);
            this.ultraLabel1.Margin = new System.Windows.Forms.Padding(0);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(231, 23);
            this.ultraLabel1.TabIndex = 365;
            this.ultraLabel1.Text = "Berechnungssystem";
            // 
            // uCbAVLeistungenVorgaben2
            // 
            this.uCbAVLeistungenVorgaben2.Location = new System.Drawing.Point(467, 16);
            this.uCbAVLeistungenVorgaben2.Margin = new System.Windows.Forms.Padding(0);
            this.uCbAVLeistungenVorgaben2.Name = "uCbAVLeistungenVorgaben2";
            this.uCbAVLeistungenVorgaben2.Size = new System.Drawing.Size(238, 248);
            this.uCbAVLeistungenVorgaben2.Style = null;
            this.uCbAVLeistungenVorgaben2.TabIndex = 364;
            this.uCbAVLeistungenVorgaben2.Tag = "transparent";
            // 
            // uCbAVLeistungenVorgaben1
            // 
            this.uCbAVLeistungenVorgaben1.Location = new System.Drawing.Point(223, 16);
            this.uCbAVLeistungenVorgaben1.Margin = new System.Windows.Forms.Padding(0);
            this.uCbAVLeistungenVorgaben1.Name = "uCbAVLeistungenVorgaben1";
            this.uCbAVLeistungenVorgaben1.Size = new System.Drawing.Size(238, 248);
            this.uCbAVLeistungenVorgaben1.Style = null;
            this.uCbAVLeistungenVorgaben1.TabIndex = 363;
            this.uCbAVLeistungenVorgaben1.Tag = "transparent";
            // 
            // lblBeitragsbefreiung
            // 
            this.lblBeitragsbefreiung.Location = new System.Drawing.Point(10, 247);
            this.lblBeitragsbefreiung.Margin = new System.Windows.Forms.Padding(0);
            this.lblBeitragsbefreiung.Name = "lblBeitragsbefreiung";
            this.lblBeitragsbefreiung.Size = new System.Drawing.Size(223, 17);
            this.lblBeitragsbefreiung.TabIndex = 362;
            this.lblBeitragsbefreiung.Text = "Beitragsbefreiung bei BU";
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(10, 16);
            this.label13.Margin = new System.Windows.Forms.Padding(0);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(231, 23);
            this.label13.TabIndex = 361;
            this.label13.Text = "bAV-Weg";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(10, 147);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(200, 23);
            this.label5.TabIndex = 72;
            this.label5.Text = "angenommene Wertentwicklung";
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(10, 200);
            this.label7.Margin = new System.Windows.Forms.Padding(0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(223, 23);
            this.label7.TabIndex = 37;
            this.label7.Text = "Beitragsdynamik";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(10, 42);
            this.label6.Margin = new System.Windows.Forms.Padding(0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(231, 23);
            this.label6.TabIndex = 60;
            this.label6.Text = "Tarif-Variante";
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(10, 173);
            this.label11.Margin = new System.Windows.Forms.Padding(0);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(223, 23);
            this.label11.TabIndex = 67;
            this.label11.Text = "Rentengarantiezeit";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(10, 95);
            this.label8.Margin = new System.Windows.Forms.Padding(0);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(223, 23);
            this.label8.TabIndex = 62;
            this.label8.Text = "Versicherungsbeginn";
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(10, 121);
            this.label10.Margin = new System.Windows.Forms.Padding(0);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(223, 23);
            this.label10.TabIndex = 66;
            this.label10.Text = "Rentenbeginnalter";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.ultraLabel4);
            this.groupBox1.Controls.Add(this.lblBU);
            this.groupBox1.Controls.Add(this.label14);
            this.groupBox1.Controls.Add(this.lblBAVWeg);
            this.groupBox1.Controls.Add(this.uCbAVLeistungenVorschlag3);
            this.groupBox1.Controls.Add(this.uCbAVLeistungenVorschlag2);
            this.groupBox1.Controls.Add(this.uCbAVLeistungenVorschlag1);
            this.groupBox1.Controls.Add(this.label16);
            this.groupBox1.Controls.Add(this.label15);
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.label9);
            this.groupBox1.Location = new System.Drawing.Point(3, 276);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(789, 258);
            this.groupBox1.TabIndex = 34;
            this.groupBox1.Text = "Beitrag und Leistungen aus bAV-Tarif";
            // 
            // ultraLabel4
            // 
            this.ultraLabel4.Location = new System.Drawing.Point(10, 214);
            this.ultraLabel4.Margin = new System.Windows.Forms.Padding(0);
            this.ultraLabel4.Name = "ultraLabel4";
            this.ultraLabel4.Size = new System.Drawing.Size(253, 22);
            this.ultraLabel4.TabIndex = 67;
            this.ultraLabel4.Text = "Beitragsbefreiung bei BU";
            // 
            // lblBU
            // 
            this.lblBU.Location = new System.Drawing.Point(10, 188);
            this.lblBU.Margin = new System.Windows.Forms.Padding(0);
            this.lblBU.Name = "lblBU";
            this.lblBU.Size = new System.Drawing.Size(253, 22);
            this.lblBU.TabIndex = 66;
            this.lblBU.Text = "monatliche BU-Rente";
            // 
            // label14
            // 
            this.label14.Location = new System.Drawing.Point(10, 236);
            this.label14.Margin = new System.Windows.Forms.Padding(0);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(776, 19);
            this.label14.TabIndex = 64;
            this.label14.Text = "Bei der garantierten und möglichen Rente ist eine Rentensteigerung von 1,00% jähr" +
    "lich berücksichtigt.";
            // 
            // lblBAVWeg
            // 
            this.lblBAVWeg.Location = new System.Drawing.Point(10, 16);
            this.lblBAVWeg.Margin = new System.Windows.Forms.Padding(0);
            this.lblBAVWeg.Name = "lblBAVWeg";
            this.lblBAVWeg.Size = new System.Drawing.Size(253, 22);
            this.lblBAVWeg.TabIndex = 65;
            this.lblBAVWeg.Text = "bAV-Weg";
            // 
            // uCbAVLeistungenVorschlag3
            // 
            this.uCbAVLeistungenVorschlag3.Location = new System.Drawing.Point(630, 11);
            this.uCbAVLeistungenVorschlag3.Margin = new System.Windows.Forms.Padding(0);
            this.uCbAVLeistungenVorschlag3.Name = "uCbAVLeistungenVorschlag3";
            this.uCbAVLeistungenVorschlag3.Size = new System.Drawing.Size(150, 239);
            this.uCbAVLeistungenVorschlag3.Style = null;
            this.uCbAVLeistungenVorschlag3.TabIndex = 63;
            this.uCbAVLeistungenVorschlag3.Tag = "transparent";
            // 
            // uCbAVLeistungenVorschlag2
            // 
            this.uCbAVLeistungenVorschlag2.Location = new System.Drawing.Point(454, 11);
            this.uCbAVLeistungenVorschlag2.Margin = new System.Windows.Forms.Padding(0);
            this.uCbAVLeistungenVorschlag2.Name = "uCbAVLeistungenVorschlag2";
            this.uCbAVLeistungenVorschlag2.Size = new System.Drawing.Size(150, 239);
            this.uCbAVLeistungenVorschlag2.Style = null;
            this.uCbAVLeistungenVorschlag2.TabIndex = 62;
            this.uCbAVLeistungenVorschlag2.Tag = "transparent";
            // 
            // uCbAVLeistungenVorschlag1
            // 
            this.uCbAVLeistungenVorschlag1.Location = new System.Drawing.Point(277, 11);
            this.uCbAVLeistungenVorschlag1.Margin = new System.Windows.Forms.Padding(0);
            this.uCbAVLeistungenVorschlag1.Name = "uCbAVLeistungenVorschlag1";
            this.uCbAVLeistungenVorschlag1.Size = new System.Drawing.Size(150, 239);
            this.uCbAVLeistungenVorschlag1.Style = null;
            this.uCbAVLeistungenVorschlag1.TabIndex = 61;
            this.uCbAVLeistungenVorschlag1.Tag = "transparent";
            // 
            // label16
            // 
            this.label16.Location = new System.Drawing.Point(10, 58);
            this.label16.Margin = new System.Windows.Forms.Padding(0);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(253, 22);
            this.label16.TabIndex = 60;
            this.label16.Text = "monatlicher bAV-Beitrag";
            // 
            // label15
            // 
            this.label15.Location = new System.Drawing.Point(10, 32);
            this.label15.Margin = new System.Windows.Forms.Padding(0);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(253, 22);
            this.label15.TabIndex = 59;
            this.label15.Text = "monatlicher bAV-Nettoaufwand";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(10, 162);
            this.label4.Margin = new System.Windows.Forms.Padding(0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(253, 22);
            this.label4.TabIndex = 56;
            this.label4.Text = "mögliche monatliche Rente";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(10, 136);
            this.label3.Margin = new System.Windows.Forms.Padding(0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(260, 22);
            this.label3.TabIndex = 54;
            this.label3.Text = "mögliche einmalige Kapitalauszahlung";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(10, 110);
            this.label2.Margin = new System.Windows.Forms.Padding(0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(253, 22);
            this.label2.TabIndex = 52;
            this.label2.Text = "garantierte monatliche Rente";
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(10, 84);
            this.label9.Margin = new System.Windows.Forms.Padding(0);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(253, 22);
            this.label9.TabIndex = 50;
            this.label9.Text = "garantierte einmalige Kapitalauszahlung";
            // 
            // UCbAVLeistungen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.gbAllgemeineVorgaben);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "UCbAVLeistungen";
            this.Size = new System.Drawing.Size(795, 541);
            this.Tag = "transparent";
            ((System.ComponentModel.ISupportInitialize)(this.gbAllgemeineVorgaben)).EndInit();
            this.gbAllgemeineVorgaben.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion


    }
}
