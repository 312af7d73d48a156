/*
 * Shows a WinForms panel explaining the unitised-with-profits investment principle, with a
 * heading, explanatory text, a picture and an Info button that opens an external document. The
 * constructor builds the layout through InitializeComponent and then applies key handling and the
 * visual style. After that, setData must be called with a product code. It stores the code for the
 * button handler and switches texts and picture between the GRP variant and the general one. The
 * click handler reads that stored code, so it depends on setData having run first.
 */
using System;
using System.Text;
using Common_UI.ApplicationImplementation.Base;
using System.Windows.Forms;
using System.Drawing;
using Common_UI.Util;

namespace DrateMex.CustomControls.INVEST
{
    public class ctrlFENTATIAFondauswahl : UIBasisControl
    {
        /// <summary>
        /// Product code set by setData and read by the click handler to pick which document link to
        /// open.
        /// </summary>
        private string produkt;

        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox gbInvestmentloesung;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label1;
        public Infragistics.Win.Misc.UltraButton btnDatenerfassungPdf;
        private Infragistics.Win.Misc.UltraGroupBox gbZusatzinformationen;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbInfo;

        public ctrlFENTATIAFondauswahl()
        {
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();

            // When the inherited Kunde is null the constructor returns early, so the button gets
            // no image but still shows its "Info" text.
            if(Kunde == null)
                return;
            btnDatenerfassungPdf.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("Info.png");
        }

        private void btnDatenerfassungPdf_Click(object sender, EventArgs e)
        {
            // Throws NullReferenceException if the button is clicked before setData has assigned
            // produkt; any value other than "GRP" opens the general FENTATIA document.
            if (produkt.Equals("GRP"))
            {
                Common_UI.Util.ExternProzessStarter.openLink("http://www.insurer.example/getdownloadlatestversion/10675");
            }
            else
            {
                Common_UI.Util.ExternProzessStarter.openLink("http://www.insurer.example/getdownloadlatestversion/730");
            }
        }

        /// <summary>
        /// Only "GRP" selects the guaranteed pension plan texts and picture; every other product
        /// code, including an unknown one, falls back to the general FENTATIA content. Null makes the
        /// comparison throw.
        /// </summary>
        internal void setData(string produkt1)
        {
            // Assigned before the comparison, so the click handler later branches on exactly the
            // same code as the texts shown here.
            produkt = produkt1;

            if (produkt.Equals("GRP"))
            {
                label1.Text = "Ihr gewähltes Produkt basiert auf dem Unitised-With-Profits-Prinzip.";
                label2.Text = "Informationen zur Kapitalanlage";
                label4.Text = "Die Kapitalanlage des Garantierten Rentenplans verbindet Renditechancen mit Garantien. Dabei werden vereinfacht gesagt zwei unterschiedliche Konten geführt: Das Garantiekonto beinhaltet die garantierte Wertentwicklung. Zusätzlich enthält ein Renditekonto den tatsächlichen Wert. Dieser stellt die reale Wertentwicklung der Fondsanteile dar. Der tatsächliche Wert profitiert von den Renditechancen des Marktes. Zum Ende der Laufzeit des Vertrages werden diese beiden Konten verglichen und bei Erfüllung der Garantievoraussetzung wird der höhere Wert beider Konten ausbezahlt.";
                pcbInfo.Image = Common_Core.Util.ResourceHelper.getResourceImage("FENTATIA_GRP.jpg");
            }
            else
            {
                label1.Text = "Für Ihr gewähltes Produkt gilt das Unitised-With-Profits-Prinzip (FENTATIA)";
                label2.Text = "Informationen zum FENTATIA-Prinzip";
                label4.Text = "Der FENTATIA-Fonds bietet Ihrer fondsgebundenen Versicherung eine endfällige Garantie unter Berücksichtigung einer verstärkten Kapitalanlage in Sachwerte. Bei dem Unitised-With-Profits-Prinzip werden buchhalterisch zwei getrennte Konten geführt: Ein Garantiekonto mit geglätteten Anteilen (geglätteter Wert) und ein Konto mit Renditechance mit den tatsächlichen Anteilen (tatsächlicher Wert).";
                pcbInfo.Image = Common_Core.Util.ResourceHelper.getResourceImage("FENTATIA.jpg");
            }
        }

        protected override void Dispose(bool disposing)
        {
            // base.Dispose runs whether or not components was ever created.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Labels and the button are added to this control directly, not to the group boxes, and
        /// sit over the boxes by position alone. Only pcbInfo is a child of gbZusatzinformationen,
        /// so its (6,137) is relative and places it at (9,218), just below label4, which spans 106
        /// to 215. Controls added earlier lie higher in z-order, which keeps the labels and button
        /// drawn above both group boxes.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearanceButton = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearancePicture = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlFENTATIAFondauswahl));
            this.gbInvestmentloesung = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnDatenerfassungPdf = new Infragistics.Win.Misc.UltraButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.gbZusatzinformationen = new Infragistics.Win.Misc.UltraGroupBox();
            this.pcbInfo = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.gbInvestmentloesung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbZusatzinformationen)).BeginInit();
            this.gbZusatzinformationen.SuspendLayout();
            this.SuspendLayout();
            // 
            // gbInvestmentloesung
            // 
            this.gbInvestmentloesung.Location = new System.Drawing.Point(3, 3);
            this.gbInvestmentloesung.Name = "gbInvestmentloesung";
            this.gbInvestmentloesung.Size = new System.Drawing.Size(792, 72);
            this.gbInvestmentloesung.TabIndex = 0;
            this.gbInvestmentloesung.Text = "Investmentlösung";
            // 
            // btnDatenerfassungPdf
            // 
            appearanceButton.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            appearanceButton.ImageHAlign = Infragistics.Win.HAlign.Right;
            appearanceButton.ImageVAlign = Infragistics.Win.VAlign.Middle;
            appearanceButton.TextHAlignAsString = "Left";
            appearanceButton.TextVAlignAsString = "Middle";
            this.btnDatenerfassungPdf.Appearance = appearanceButton;
            this.btnDatenerfassungPdf.BackColorInternal = System.Drawing.Color.White;
            this.btnDatenerfassungPdf.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
            this.btnDatenerfassungPdf.ForeColor = System.Drawing.Color.Black;
            this.btnDatenerfassungPdf.Location = new System.Drawing.Point(200, 44);
            this.btnDatenerfassungPdf.Margin = new System.Windows.Forms.Padding(0, 0, 10, 0);
            this.btnDatenerfassungPdf.Name = "btnDatenerfassungPdf";
            this.btnDatenerfassungPdf.Size = new System.Drawing.Size(80, 25);
            this.btnDatenerfassungPdf.TabIndex = 0;
            this.btnDatenerfassungPdf.Tag = "buttonDefault";
            this.btnDatenerfassungPdf.Text = "Info";
            this.btnDatenerfassungPdf.Click += new System.EventHandler(this.btnDatenerfassungPdf_Click);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(11, 44);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(269, 25);
            this.label2.TabIndex = 44;
            this.label2.Tag = "";
            this.label2.Text = "Informationen zur Kapitalanlage";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(11, 19);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(620, 25);
            this.label1.TabIndex = 43;
            this.label1.Tag = "";
            this.label1.Text = "Ihr gewähltes Produkt basiert auf dem Unitised-With-Profits-Prinzip.";
            // 
            // gbZusatzinformationen
            // 
            this.gbZusatzinformationen.Controls.Add(this.pcbInfo);
            this.gbZusatzinformationen.Location = new System.Drawing.Point(3, 81);
            this.gbZusatzinformationen.Name = "gbZusatzinformationen";
            this.gbZusatzinformationen.Size = new System.Drawing.Size(792, 444);
            this.gbZusatzinformationen.TabIndex = 57;
            this.gbZusatzinformationen.Text = "Zusatzinformationen";
            // 
            // pcbInfo
            // 
            appearancePicture.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearancePicture.ImageVAlign = Infragistics.Win.VAlign.Top;
            this.pcbInfo.Appearance = appearancePicture;
            this.pcbInfo.BackColor = System.Drawing.Color.Transparent;
            this.pcbInfo.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbInfo.Location = new System.Drawing.Point(6, 137);
            this.pcbInfo.Name = "pcbInfo";
            this.pcbInfo.Size = new System.Drawing.Size(780, 302);
            this.pcbInfo.TabIndex = 58;
            this.pcbInfo.Tag = "ignore";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(10, 106);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(780, 109);
            this.label4.TabIndex = 43;
            this.label4.Tag = "labelTop";
            this.label4.Text = resources.GetString("label4.Text");
            // 
            // ctrlFENTATIAFondauswahl
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.btnDatenerfassungPdf);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.gbZusatzinformationen);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.gbInvestmentloesung);
            this.Name = "ctrlFENTATIAFondauswahl";
            this.Size = new System.Drawing.Size(798, 528);
            ((System.ComponentModel.ISupportInitialize)(this.gbInvestmentloesung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbZusatzinformationen)).EndInit();
            this.gbZusatzinformationen.ResumeLayout(false);
            this.ResumeLayout(false);
        }

    }
}
