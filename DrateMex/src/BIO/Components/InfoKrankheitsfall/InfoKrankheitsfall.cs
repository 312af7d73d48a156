/*
 * A WinForms control that charts a customer's monthly net income against the money that replaces
 * it during illness: an employer continued-pay column, then two later phases, each a payment bar
 * stacked under a gap bar. SetValues derives the monthly net, runs FL_Werteermittlung.Calculate,
 * writes each result divided by 12 into its label, and sizes each gap/payment pair in proportion
 * to pnlNetto's height. panel1's Paint handler draws a row of chained arrows whose lengths follow
 * the column widths below. If the monthly net is not positive, every direct child control is
 * hidden instead.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using EvnoTo.BIO;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Module;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win;
using Infragistics.Win.Misc;

namespace DrateMex.BIO.Components.InfoKrankheitsfall
{
    /// <summary>
    /// Darstellung der Versorgungslücke im Krankheitsfall
    /// </summary>
    public class InfoKrankheitsfall : UIBasisControl
    {
        private System.ComponentModel.IContainer components;
        private UltraPanel pnlLuecke12Wo;
        private UltraLabel lblLuecke12Wo;
        private UltraPanel pnlZahlung12Wo;
        private UltraLabel lblZahlung12Wo;
        private UltraLabel label4;
        private UltraPanel pnlLuecke72Wo;
        private UltraLabel lblLuecke72Wo;
        private UltraPanel pnlZahlung78Wo;
        private UltraLabel lblZahlung72Wo;
        private UltraLabel label3;
        private UltraPanel pnllblLohnfortzahlungArbG;
        private UltraLabel lblLohnfortzahlungArbG;
        private UltraLabel label2;
        private UltraPanel pnlNetto;
        private UltraLabel lblNetto;
        private UltraLabel label1;
        private UltraLabel label5;
        private UltraLabel label6;
        private UltraLabel label7;
        private UltraPanel panel1;
        private UltraLabel label10;
        private UltraLabel label9;
        private UltraLabel lblZR2;
        private UltraLabel lblZR15;

        /// <summary>
        /// Holds the calculation results; its getters are read only after Calculate has run in
        /// SetValues, and the same instance is reused on each call.
        /// </summary>
        private readonly FL_Werteermittlung werteermittlung = new FL_Werteermittlung();

        public InfoKrankheitsfall()
        {
            InitializeComponent();
            // The style colours are applied only when an application context exists; otherwise the
            // gap bars keep the Red set in InitializeComponent.
            if (AppContextProvider.getApplicationContext() != null)
            {
                pnlLuecke12Wo.BackColor = ConfigManager.getInstance().getVisualStyle().getChartColorSTEUERERSPARNIS();
                pnlLuecke72Wo.BackColor = ConfigManager.getInstance().getVisualStyle().getChartColorSTEUERERSPARNIS();
            }
        }

        /// <summary>
        /// Berechnet die Werte für den Kunden und zeigt sie an
        /// </summary>
        public void SetValues(Kunde kunde)
        {
            decimal nettoJahr = ModulEinkommen.getNettoLohnNachLohnsteuer(kunde, default(VIPA), AppContextProvider.getApplicationContext().getBerechnungsdatum()) * 12;
            decimal nettoMonat = ModulEinkommen.getNettolohnAktuellesJahr(kunde.getInteressent(), nettoJahr) / 12;

            if (nettoMonat > 0)
            {
                werteermittlung.Calculate(kunde);

                lblNetto.Text = nettoMonat.ToString("C0");
                // The getters' values are divided by 12 for monthly display; "C0" formats them as
                // currency with no decimals, e.g. 30,000 becomes 2,500.
                lblLohnfortzahlungArbG.Text = (werteermittlung.getSkvLohnfortzahlungArbG() / 12).ToString("C0");
                lblZahlung72Wo.Text = (werteermittlung.getSkvNettoversorgung72Wochen() / 12).ToString("C0");
                lblLuecke72Wo.Text = (werteermittlung.getSkvLueckemonatlich72Wochen() / 12).ToString("C0");
                lblZahlung12Wo.Text = (werteermittlung.getSkvRentenzahlung() / 12).ToString("C0");
                lblLuecke12Wo.Text = (werteermittlung.getSkvLueckemonatlich() / 12).ToString("C0");

                // Höhe der Balken für 72 Wochen
                decimal summe72Wo = werteermittlung.getSkvNettoversorgung72Wochen() + werteermittlung.getSkvLueckemonatlich72Wochen();
                // If the payment and the gap sum to zero, this decimal division throws
                // DivideByZeroException.
                decimal anteilLuecke72Wo = werteermittlung.getSkvLueckemonatlich72Wochen() / summe72Wo;
                // Example: a gap of 6,000 and a payment of 18,000 give 0.25, so with pnlNetto at
                // 300 px the gap bar is 75 px high.
                pnlLuecke72Wo.Height = (int)Math.Ceiling(pnlNetto.Height * anteilLuecke72Wo);
                // The 6 px spacing keeps the stacked pair exactly as tall as pnlNetto: 75 + 6 +
                // 219 = 300. The payment bar's Top is 141 + 75 + 6 = 222.
                pnlZahlung78Wo.Height = pnlNetto.Height - pnlLuecke72Wo.Height - 6;
                pnlZahlung78Wo.Top = pnlLuecke72Wo.Top + pnlLuecke72Wo.Height + 6;

                // Höhe der Balken für 12 Wochen
                decimal summe12Wo = werteermittlung.getSkvRentenzahlung() + werteermittlung.getSkvLueckemonatlich();
                // Same proportional split as the 72-week pair, using the 12-week payment and gap.
                decimal anteilLuecke12Wo = werteermittlung.getSkvLueckemonatlich() / summe12Wo;
                pnlLuecke12Wo.Height = (int)Math.Ceiling(pnlNetto.Height * anteilLuecke12Wo);
                pnlZahlung12Wo.Height = pnlNetto.Height - pnlLuecke12Wo.Height - 6;
                pnlZahlung12Wo.Top = pnlLuecke12Wo.Top + pnlLuecke12Wo.Height + 6;

                lblZR2.Text = (werteermittlung.getSkvKapitalbedarf2Jahre() / 12).ToString("C0");
                lblZR15.Text = (werteermittlung.getSkvKapitalbedarf15Jahre() / 12).ToString("C0");
                return;
            }

            // Only direct children are hidden; the labels keep their placeholder texts.
            foreach (Control control in Controls)
            {
                control.Visible = false;
            }
        }

        private void panel1_Paint(object sender, PaintEventArgs e)
        {
            UltraPanel panel = (UltraPanel)sender;
            // With panel1's height of 51 this gives 23, which serves both as the vertical centre
            // line and as the arrow size parameters.
            int mitte = panel.Height / 2 - 2;
            Graphics graphics = e.Graphics;
            graphics.SmoothingMode = SmoothingMode.AntiAlias;

            // Each arrow starts one pixel after the previous one ends, is as long as its column
            // panel is wide, and is filled with that panel's colour. This keeps the arrows aligned
            // over the columns, which sit left to right as Netto, employer pay, 72 weeks, 12
            // weeks.
            Arrow pfeilNetto = new Arrow(new Point(1, mitte), new Point(pnlNetto.Width, mitte), mitte / 2, mitte, mitte, mitte, 0);
            pfeilNetto.Paint(graphics, Pens.Black, new SolidBrush(pnlNetto.BackColor));

            Arrow pfeilArbG = new Arrow(new Point(pfeilNetto.EndPoint.X + 1, mitte), new Point(pfeilNetto.EndPoint.X + pnllblLohnfortzahlungArbG.Width, mitte), mitte / 2, mitte, mitte, mitte, 0);
            pfeilArbG.Paint(graphics, Pens.Black, new SolidBrush(pnllblLohnfortzahlungArbG.BackColor));

            Arrow pfeil72Wo = new Arrow(new Point(pfeilArbG.EndPoint.X + 1, mitte), new Point(pfeilArbG.EndPoint.X + pnlZahlung78Wo.Width, mitte), mitte / 2, mitte, mitte, mitte, 0);
            pfeil72Wo.Paint(graphics, Pens.Black, new SolidBrush(pnlZahlung78Wo.BackColor));

            Arrow pfeil12Wo = new Arrow(new Point(pfeil72Wo.EndPoint.X + 1, mitte), new Point(pfeil72Wo.EndPoint.X + pnlZahlung12Wo.Width, mitte), mitte / 2, mitte, mitte, mitte, 0);
            pfeil12Wo.Paint(graphics, Pens.Black, new SolidBrush(pnlZahlung12Wo.BackColor));
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// SetValues depends on the heights and Top positions fixed here, above all pnlNetto's
        /// height of 300 and the gap panels' Top of 141.
        /// </summary>
        private void InitializeComponent()
        {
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
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            this.pnlLuecke12Wo = new UltraPanel();
            this.lblLuecke12Wo = new UltraLabel();
            this.pnlZahlung12Wo = new UltraPanel();
            this.lblZahlung12Wo = new UltraLabel();
            this.label4 = new UltraLabel();
            this.pnlLuecke72Wo = new UltraPanel();
            this.lblLuecke72Wo = new UltraLabel();
            this.pnlZahlung78Wo = new UltraPanel();
            this.lblZahlung72Wo = new UltraLabel();
            this.label3 = new UltraLabel();
            this.pnllblLohnfortzahlungArbG = new UltraPanel();
            this.lblLohnfortzahlungArbG = new UltraLabel();
            this.label2 = new UltraLabel();
            this.pnlNetto = new UltraPanel();
            this.lblNetto = new UltraLabel();
            this.label1 = new UltraLabel();
            this.label5 = new UltraLabel();
            this.label6 = new UltraLabel();
            this.label7 = new UltraLabel();
            this.panel1 = new UltraPanel();
            this.label10 = new UltraLabel();
            this.label9 = new UltraLabel();
            this.lblZR2 = new UltraLabel();
            this.lblZR15 = new UltraLabel();
            this.pnlLuecke12Wo.ClientArea.SuspendLayout();
            this.pnlLuecke12Wo.SuspendLayout();
            this.pnlZahlung12Wo.ClientArea.SuspendLayout();
            this.pnlZahlung12Wo.SuspendLayout();
            this.pnlLuecke72Wo.ClientArea.SuspendLayout();
            this.pnlLuecke72Wo.SuspendLayout();
            this.pnlZahlung78Wo.ClientArea.SuspendLayout();
            this.pnlZahlung78Wo.SuspendLayout();
            this.pnllblLohnfortzahlungArbG.ClientArea.SuspendLayout();
            this.pnllblLohnfortzahlungArbG.SuspendLayout();
            this.pnlNetto.ClientArea.SuspendLayout();
            this.pnlNetto.SuspendLayout();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlLuecke12Wo
            // 
            this.pnlLuecke12Wo.BackColorInternal = System.Drawing.Color.Red;
            this.pnlLuecke12Wo.ClientArea.Controls.Add(this.lblLuecke12Wo);
            this.pnlLuecke12Wo.Location = new System.Drawing.Point(514, 141);
            this.pnlLuecke12Wo.Name = "pnlLuecke12Wo";
            this.pnlLuecke12Wo.Size = new System.Drawing.Size(177, 189);
            this.pnlLuecke12Wo.TabIndex = 8;
            this.pnlLuecke12Wo.Tag = "ignore";
            // 
            // lblLuecke12Wo
            // 
            appearance1.TextHAlignAsString = "Center";
            appearance1.TextVAlignAsString = "Middle";
            this.lblLuecke12Wo.Appearance = appearance1;
            this.lblLuecke12Wo.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblLuecke12Wo.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblLuecke12Wo.Location = new System.Drawing.Point(0, 0);
            this.lblLuecke12Wo.Name = "lblLuecke12Wo";
            this.lblLuecke12Wo.Size = new System.Drawing.Size(177, 189);
            this.lblLuecke12Wo.TabIndex = 9;
            this.lblLuecke12Wo.Tag = "ignore";
            this.lblLuecke12Wo.Text = "lblLuecke12Wo";
            // 
            // pnlZahlung12Wo
            // 
            this.pnlZahlung12Wo.BackColorInternal = System.Drawing.Color.DimGray;
            this.pnlZahlung12Wo.ClientArea.Controls.Add(this.lblZahlung12Wo);
            this.pnlZahlung12Wo.ClientArea.Controls.Add(this.label4);
            this.pnlZahlung12Wo.Location = new System.Drawing.Point(508, 336);
            this.pnlZahlung12Wo.Name = "pnlZahlung12Wo";
            this.pnlZahlung12Wo.Size = new System.Drawing.Size(183, 105);
            this.pnlZahlung12Wo.TabIndex = 11;
            this.pnlZahlung12Wo.Tag = "ignore";
            // 
            // lblZahlung12Wo
            // 
            appearance2.TextHAlignAsString = "Center";
            appearance2.TextVAlignAsString = "Middle";
            this.lblZahlung12Wo.Appearance = appearance2;
            this.lblZahlung12Wo.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblZahlung12Wo.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblZahlung12Wo.Location = new System.Drawing.Point(0, 49);
            this.lblZahlung12Wo.Name = "lblZahlung12Wo";
            this.lblZahlung12Wo.Size = new System.Drawing.Size(183, 56);
            this.lblZahlung12Wo.TabIndex = 10;
            this.lblZahlung12Wo.Tag = "ignore";
            this.lblZahlung12Wo.Text = "lblZahlung12Wo";
            // 
            // label4
            // 
            appearance3.TextHAlignAsString = "Center";
            appearance3.TextVAlignAsString = "Middle";
            this.label4.Appearance = appearance3;
            this.label4.Dock = System.Windows.Forms.DockStyle.Top;
            this.label4.Location = new System.Drawing.Point(0, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(183, 49);
            this.label4.TabIndex = 11;
            this.label4.Text = "gesetzl. Erwerbsminderungsrente \r\n+ bestehende private Vorsorge";
            // 
            // pnlLuecke72Wo
            // 
            this.pnlLuecke72Wo.BackColorInternal = System.Drawing.Color.Red;
            this.pnlLuecke72Wo.ClientArea.Controls.Add(this.lblLuecke72Wo);
            this.pnlLuecke72Wo.Location = new System.Drawing.Point(231, 141);
            this.pnlLuecke72Wo.Name = "pnlLuecke72Wo";
            this.pnlLuecke72Wo.Size = new System.Drawing.Size(290, 73);
            this.pnlLuecke72Wo.TabIndex = 9;
            this.pnlLuecke72Wo.Tag = "ignore";
            // 
            // lblLuecke72Wo
            // 
            appearance4.TextHAlignAsString = "Center";
            appearance4.TextVAlignAsString = "Middle";
            this.lblLuecke72Wo.Appearance = appearance4;
            this.lblLuecke72Wo.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblLuecke72Wo.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblLuecke72Wo.Location = new System.Drawing.Point(0, 0);
            this.lblLuecke72Wo.Name = "lblLuecke72Wo";
            this.lblLuecke72Wo.Size = new System.Drawing.Size(290, 73);
            this.lblLuecke72Wo.TabIndex = 7;
            this.lblLuecke72Wo.Tag = "ignore";
            this.lblLuecke72Wo.Text = "lblLuecke78Wo";
            // 
            // pnlZahlung78Wo
            // 
            this.pnlZahlung78Wo.BackColorInternal = System.Drawing.Color.DarkGray;
            this.pnlZahlung78Wo.ClientArea.Controls.Add(this.lblZahlung72Wo);
            this.pnlZahlung78Wo.ClientArea.Controls.Add(this.label3);
            this.pnlZahlung78Wo.Location = new System.Drawing.Point(231, 220);
            this.pnlZahlung78Wo.Name = "pnlZahlung78Wo";
            this.pnlZahlung78Wo.Size = new System.Drawing.Size(277, 221);
            this.pnlZahlung78Wo.TabIndex = 10;
            this.pnlZahlung78Wo.Tag = "ignore";
            // 
            // lblZahlung72Wo
            // 
            appearance5.TextHAlignAsString = "Center";
            appearance5.TextVAlignAsString = "Middle";
            this.lblZahlung72Wo.Appearance = appearance5;
            this.lblZahlung72Wo.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblZahlung72Wo.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblZahlung72Wo.Location = new System.Drawing.Point(0, 57);
            this.lblZahlung72Wo.Name = "lblZahlung72Wo";
            this.lblZahlung72Wo.Size = new System.Drawing.Size(277, 164);
            this.lblZahlung72Wo.TabIndex = 9;
            this.lblZahlung72Wo.Tag = "ignore";
            this.lblZahlung72Wo.Text = "lblZahlung78Wo";
            // 
            // label3
            // 
            appearance6.TextHAlignAsString = "Center";
            appearance6.TextVAlignAsString = "Middle";
            this.label3.Appearance = appearance6;
            this.label3.Dock = System.Windows.Forms.DockStyle.Top;
            this.label3.Location = new System.Drawing.Point(0, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(277, 57);
            this.label3.TabIndex = 10;
            this.label3.Text = "max. 90% (vom Netto) Lohnfortzahlung \r\nKrankenkasse + bestehende private Vorsorge";
            // 
            // pnllblLohnfortzahlungArbG
            // 
            this.pnllblLohnfortzahlungArbG.BackColorInternal = System.Drawing.Color.Gainsboro;
            this.pnllblLohnfortzahlungArbG.ClientArea.Controls.Add(this.lblLohnfortzahlungArbG);
            this.pnllblLohnfortzahlungArbG.ClientArea.Controls.Add(this.label2);
            this.pnllblLohnfortzahlungArbG.Location = new System.Drawing.Point(160, 141);
            this.pnllblLohnfortzahlungArbG.Name = "pnllblLohnfortzahlungArbG";
            this.pnllblLohnfortzahlungArbG.Size = new System.Drawing.Size(71, 300);
            this.pnllblLohnfortzahlungArbG.TabIndex = 7;
            this.pnllblLohnfortzahlungArbG.Tag = "ignore";
            // 
            // lblLohnfortzahlungArbG
            // 
            appearance7.TextHAlignAsString = "Center";
            appearance7.TextVAlignAsString = "Middle";
            this.lblLohnfortzahlungArbG.Appearance = appearance7;
            this.lblLohnfortzahlungArbG.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblLohnfortzahlungArbG.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblLohnfortzahlungArbG.Location = new System.Drawing.Point(0, 79);
            this.lblLohnfortzahlungArbG.Name = "lblLohnfortzahlungArbG";
            this.lblLohnfortzahlungArbG.Size = new System.Drawing.Size(71, 221);
            this.lblLohnfortzahlungArbG.TabIndex = 6;
            this.lblLohnfortzahlungArbG.Tag = "ignore";
            this.lblLohnfortzahlungArbG.Text = "Lohnfortzahlung ArbG";
            // 
            // label2
            // 
            appearance8.TextHAlignAsString = "Center";
            appearance8.TextVAlignAsString = "Middle";
            this.label2.Appearance = appearance8;
            this.label2.Dock = System.Windows.Forms.DockStyle.Top;
            this.label2.Location = new System.Drawing.Point(0, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(71, 79);
            this.label2.TabIndex = 7;
            this.label2.Text = "100% \r\n(vom Netto)\r\nLohnfort-\r\nzahlung \r\nArbeitgeber";
            // 
            // pnlNetto
            // 
            this.pnlNetto.BackColorInternal = System.Drawing.Color.FromArgb(((int)(((byte)(50)))), ((int)(((byte)(85)))), ((int)(((byte)(126)))));
            this.pnlNetto.ClientArea.Controls.Add(this.lblNetto);
            this.pnlNetto.ClientArea.Controls.Add(this.label1);
            this.pnlNetto.Location = new System.Drawing.Point(3, 141);
            this.pnlNetto.Name = "pnlNetto";
            this.pnlNetto.Size = new System.Drawing.Size(157, 300);
            this.pnlNetto.TabIndex = 6;
            this.pnlNetto.Tag = "ignore";
            // 
            // lblNetto
            // 
            appearance9.TextHAlignAsString = "Center";
            appearance9.TextVAlignAsString = "Middle";
            this.lblNetto.Appearance = appearance9;
            this.lblNetto.BackColorInternal = System.Drawing.Color.FromArgb(((int)(((byte)(50)))), ((int)(((byte)(85)))), ((int)(((byte)(126)))));
            this.lblNetto.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblNetto.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblNetto.Location = new System.Drawing.Point(0, 73);
            this.lblNetto.Name = "lblNetto";
            this.lblNetto.Size = new System.Drawing.Size(157, 227);
            this.lblNetto.TabIndex = 5;
            this.lblNetto.Tag = "ignore";
            this.lblNetto.Text = "Netto";
            // 
            // label1
            // 
            appearance10.TextHAlignAsString = "Center";
            appearance10.TextVAlignAsString = "Middle";
            this.label1.Appearance = appearance10;
            this.label1.BackColorInternal = System.Drawing.Color.FromArgb(((int)(((byte)(50)))), ((int)(((byte)(85)))), ((int)(((byte)(126)))));
            this.label1.Dock = System.Windows.Forms.DockStyle.Top;
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(157, 73);
            this.label1.TabIndex = 6;
            this.label1.Text = "Aktuelles \r\nNettogehalt";
            // 
            // label5
            // 
            appearance11.TextHAlignAsString = "Center";
            appearance11.TextVAlignAsString = "Middle";
            this.label5.Appearance = appearance11;
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.Location = new System.Drawing.Point(133, 76);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(116, 58);
            this.label5.TabIndex = 12;
            this.label5.Tag = "ignore";
            this.label5.Text = "Max. \r\n6 Wochen /\r\n1,5 Monate";
            // 
            // label6
            // 
            appearance12.TextHAlignAsString = "Center";
            appearance12.TextVAlignAsString = "Middle";
            this.label6.Appearance = appearance12;
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.Location = new System.Drawing.Point(228, 76);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(277, 58);
            this.label6.TabIndex = 13;
            this.label6.Tag = "ignore";
            this.label6.Text = "Max. \r\n72 Wochen / 16,5 Monate";
            // 
            // label7
            // 
            appearance13.TextHAlignAsString = "Center";
            appearance13.TextVAlignAsString = "Middle";
            this.label7.Appearance = appearance13;
            this.label7.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label7.Location = new System.Drawing.Point(511, 78);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(180, 55);
            this.label7.TabIndex = 14;
            this.label7.Tag = "ignore";
            this.label7.Text = "12 Wochen / 3 Monate";
            // 
            // panel1
            // 
            this.panel1.Location = new System.Drawing.Point(3, 32);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(688, 51);
            this.panel1.TabIndex = 15;
            this.panel1.Paint += new System.Windows.Forms.PaintEventHandler(this.panel1_Paint);
            // 
            // label10
            // 
            appearance14.TextHAlignAsString = "Left";
            appearance14.TextVAlignAsString = "Middle";
            this.label10.Appearance = appearance14;
            this.label10.Location = new System.Drawing.Point(4, 496);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(366, 24);
            this.label10.TabIndex = 18;
            this.label10.Text = "Haben Sie noch 15 Jahre bis zur Rente sogar von mehr als";
            // 
            // label9
            // 
            appearance15.TextHAlignAsString = "Left";
            appearance15.TextVAlignAsString = "Middle";
            this.label9.Appearance = appearance15;
            this.label9.Location = new System.Drawing.Point(4, 460);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(465, 24);
            this.label9.TabIndex = 19;
            this.label9.Text = "In einem Zeitraum von nur 2 Jahren ergibt sich ein Kapitalbedarf von:";
            // 
            // lblZR2
            // 
            appearance16.TextHAlignAsString = "Right";
            appearance16.TextVAlignAsString = "Middle";
            this.lblZR2.Appearance = appearance16;
            this.lblZR2.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblZR2.Location = new System.Drawing.Point(392, 460);
            this.lblZR2.Name = "lblZR2";
            this.lblZR2.Size = new System.Drawing.Size(98, 24);
            this.lblZR2.TabIndex = 20;
            this.lblZR2.Tag = "ignore";
            this.lblZR2.Text = "500 €";
            // 
            // lblZR15
            // 
            appearance17.TextHAlignAsString = "Right";
            appearance17.TextVAlignAsString = "Middle";
            this.lblZR15.Appearance = appearance17;
            this.lblZR15.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblZR15.Location = new System.Drawing.Point(395, 496);
            this.lblZR15.Name = "lblZR15";
            this.lblZR15.Size = new System.Drawing.Size(95, 24);
            this.lblZR15.TabIndex = 21;
            this.lblZR15.Tag = "ignore";
            this.lblZR15.Text = "500 €";
            // 
            // InfoKrankheitsfall
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.lblZR15);
            this.Controls.Add(this.lblZR2);
            this.Controls.Add(this.label9);
            this.Controls.Add(this.label10);
            this.Controls.Add(this.label5);
            this.Controls.Add(this.label7);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.label6);
            this.Controls.Add(this.pnlLuecke12Wo);
            this.Controls.Add(this.pnlZahlung12Wo);
            this.Controls.Add(this.pnlLuecke72Wo);
            this.Controls.Add(this.pnlZahlung78Wo);
            this.Controls.Add(this.pnllblLohnfortzahlungArbG);
            this.Controls.Add(this.pnlNetto);
            this.Name = "InfoKrankheitsfall";
            this.Size = new System.Drawing.Size(705, 542);
            this.Tag = "ignore";
            this.pnlLuecke12Wo.ClientArea.ResumeLayout(false);
            this.pnlLuecke12Wo.ResumeLayout(false);
            this.pnlZahlung12Wo.ClientArea.ResumeLayout(false);
            this.pnlZahlung12Wo.ResumeLayout(false);
            this.pnlLuecke72Wo.ClientArea.ResumeLayout(false);
            this.pnlLuecke72Wo.ResumeLayout(false);
            this.pnlZahlung78Wo.ClientArea.ResumeLayout(false);
            this.pnlZahlung78Wo.ResumeLayout(false);
            this.pnllblLohnfortzahlungArbG.ClientArea.ResumeLayout(false);
            this.pnllblLohnfortzahlungArbG.ResumeLayout(false);
            this.pnlNetto.ClientArea.ResumeLayout(false);
            this.pnlNetto.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
