/*
 * Shows the results of the current EBT scenario on two tabs. The overview tab has a layer chart
 * and a colour legend. The detail tab has one row of score images per product wish and a
 * suitability icon per product. The constructor builds the designer layout and loads the legend
 * images. DataUpdated then reads the suitability map and the score dictionary from the scenario,
 * rebuilds the rows inside flowLayoutPanel1, which ultraFlowLayoutManager1 stacks vertically, and
 * sets the product icons. The detail tab is visible only while the scenario reports all questions
 * as answered.
 */
using System.Collections.Generic;
using DrateMex.EBT.Controls;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using EvnoTo.EBT.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using Common_Core.Util;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win;

namespace DrateMex.EBT.ApplicationControls
{
    public class Ergebnis : UIBasis
    {
        /// <summary>
        /// This container owns ebtSchichten1 and ultraFlowLayoutManager1, which are created with it
        /// in InitializeComponent and released through it in Dispose.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private CustomControls.SchichtControl.EBTSchichten ebtSchichten1;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox3;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox2;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pictureBox1;
        /// <summary>
        /// Despite its name this is an UltraPanel. The flow layout comes from
        /// ultraFlowLayoutManager1, which arranges its ClientArea top to bottom with a 4-pixel gap
        /// and no wrapping.
        /// </summary>
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabDetailauswertung;
        private Infragistics.Win.Misc.UltraPanel trennlinie1;
        /// <summary>
        /// The product result icons sit at x 448, 546 and 645, under the header labels at 408, 505
        /// and 603. That puts each icon below its product's score column. pbErgebnisGRP at 743
        /// belongs with the hidden label9.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pbErgebnisGIR;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pbErgebnisGNP;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pbErgebnisFKP;
        private Infragistics.Win.Misc.UltraLabel label13;
        private Infragistics.Win.Misc.UltraLabel label14;
        private Infragistics.Win.Misc.UltraLabel label15;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbGeeignet;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbBedingtgeeignet;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbUngeeignet;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pbErgebnisGRP;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;

        /// <summary>
        /// Key handling is registered after InitializeComponent so that the child controls it may
        /// reach already exist.
        /// </summary>
        public Ergebnis()
        {
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);

            // Images are loaded only when an application context exists; without one, the legend
            // pictures stay empty.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() != null)
            {
                // The red, yellow and green boxes sit beside label1, label2 and label3 at y 428,
                // 458 and 488. Their order runs from not recommended to recommended.
                pictureBox1.Image = ResourceHelper.getResourceImage("KastenRot.png");
                pictureBox2.Image = ResourceHelper.getResourceImage("KastenGelb.png");
                pictureBox3.Image = ResourceHelper.getResourceImage("KastenGruen.png");

                // These are the same three resource names that GetImageErgebnis returns, so the
                // detail legend always matches the product icons.
                pcbUngeeignet.Image = ResourceHelper.getResourceImage("KREUZROT.png");
                pcbBedingtgeeignet.Image = ResourceHelper.getResourceImage("HAKENGELB.png");
                pcbGeeignet.Image = ResourceHelper.getResourceImage("HAKENGRUEN.png");
            }
        }

        /// <summary>
        /// Rebuilds the whole results view from the current scenario.
        /// </summary>
        public override void DataUpdated()
        {
            checkValidation();
            // The same suitability map drives both the layer chart and the per-product result
            // icons further down.
            IDictionary<EBTProdukt, Eignung> eignung = ((EBTSzenario)Kunde.getSzenario()).getEignungNachProduktwuensche();

            ebtSchichten1.SetType(EBTSchichtenDraw.Type.Ergebnis);
            ebtSchichten1.SetEignung(eignung);

            // Each key is a row caption and each value holds one score per product column. When
            // the dictionary is null, the old rows and icons stay as they were.
            Dictionary<string, int[]> punkte= ((EBTSzenario) Kunde.getSzenario()).getPunkteAlleProduktwuensche();

            if (null != punkte)
            {
                // A score picks its image by position: 0 gives down.png, 1 ldown.png, 2 lup.png
                // and 3 up.png.
                Image[] borderImages = new[]
                                           {
                                               ResourceHelper.getResourceImage("down.png"),
                                               ResourceHelper.getResourceImage("ldown.png"),
                                               ResourceHelper.getResourceImage("lup.png"),
                                               ResourceHelper.getResourceImage("up.png")
                                           };
                // Rows are built again on every update, so the old rows are removed first; without
                // this the rows would repeat on every refresh.
                flowLayoutPanel1.ClientArea.Controls.Clear();
                // Rows appear in the order in which the dictionary enumerates its entries, so the
                // caption order on screen depends on how the scenario filled it.
                foreach (KeyValuePair<string, int[]> keyValuePair in punkte)
                {
                    // Layout is suspended while the score cells and label are added, so the
                    // docking is worked out once when the row is complete.
                    var panel = new Infragistics.Win.Misc.UltraPanel();
                    panel.SuspendLayout();
                    // The width fits the row contents: 400 for the label plus 3 × 98 for the score
                    // cells gives 694, inside 768.
                    panel.Size = new Size(768, 30);
                    // Docking to the left stacks controls right to left: the one added first ends
                    // up rightmost. Adding the score cells for index 2 down to 0 and the label
                    // last gives the order label, product 0, product 1, product 2 from left to
                    // right, which matches the header columns. The label needs no explicit X
                    // position because of this.
                    for (int i = 2; i >= 0; i--)
                    {
                        var picture = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
                        picture.Dock = DockStyle.Left;
                        picture.Width = 98;
                        // Each score is used directly as an index into borderImages, so it must
                        // lie in the range 0 to 3; any other value throws. Every score array needs
                        // at least three entries.
                        picture.Appearance.ImageBackground = borderImages[keyValuePair.Value[i]];
                        picture.Appearance.ImageBackgroundStyle = ImageBackgroundStyle.Stretched;
                        panel.ClientArea.Controls.Add(picture);
                    }
                    var slabel = new Infragistics.Win.Misc.UltraLabel();
                    slabel.AutoSize = false;
                    slabel.Dock = DockStyle.Left;
                    slabel.Width = 400;
                    slabel.Text = keyValuePair.Key;
                    slabel.Appearance.TextHAlign = HAlign.Left;
                    slabel.Appearance.TextVAlign = VAlign.Middle;
                    panel.ClientArea.Controls.Add(slabel);
                    panel.ResumeLayout(false);
                    // Each 30-pixel row plus the 4-pixel gap takes 34 pixels. The 331-pixel panel
                    // therefore shows nine full rows (9 × 34 = 306) before the tenth would reach
                    // past its height.
                    flowLayoutPanel1.ClientArea.Controls.Add(panel);
                }
                // Indexing the dictionary throws if the suitability map has no entry for GIR, FKP
                // or GNP. These icons are only set when punkte is non-null, so with null scores
                // they keep their earlier images.
                pbErgebnisGIR.Image = GetImageErgebnis(eignung[EBTProdukt.GIR]);
                pbErgebnisFKP.Image = GetImageErgebnis(eignung[EBTProdukt.FKP]);
                pbErgebnisGNP.Image = GetImageErgebnis(eignung[EBTProdukt.GNP]);
                // This screen shows a result for only three products, so the fourth result icon
                // stays hidden.
                pbErgebnisGRP.Visible = false;
            }
            // The detail tab is shown or hidden on every update, independently of the score table,
            // so it follows the current answer state.
            ultraTabControl1.Tabs["utabDetailauswertung"].Visible=((EBTSzenario) Kunde.getSzenario()).isAlleFragenBeantwortet();
        }

        /// <summary>
        /// Maps a suitability value to its icon. Any value that is neither geeignet nor
        /// bedingtgeeignet gets the red cross.
        /// </summary>
        private Image GetImageErgebnis(Eignung eignung)
        {
            // Each call loads the image afresh through ResourceHelper, so no image is shared
            // between the controls that use them.
            if (eignung == Eignung.geeignet) return ResourceHelper.getResourceImage("HAKENGRUEN.png");
            if (eignung == Eignung.bedingtgeeignet) return ResourceHelper.getResourceImage("HAKENGELB.png");
            return ResourceHelper.getResourceImage("KREUZROT.png");
        }

        /// <summary>
        /// Only the designer container is released here. The tab control and its pages are children
        /// of this control and go with the base Dispose.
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
        /// Only the detail tab gets a Key, "utabDetailauswertung", and DataUpdated looks it up by
        /// that key to toggle its visibility. Renaming the key breaks that lookup. Pages placed at
        /// -10000 are hidden until the tab control shows them.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.ebtSchichten1 = new DrateMex.EBT.CustomControls.SchichtControl.EBTSchichten(this.components);
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.pictureBox1 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pictureBox3 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pictureBox2 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.utabDetailauswertung = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.pbErgebnisGRP = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.label15 = new Infragistics.Win.Misc.UltraLabel();
            this.pcbGeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbBedingtgeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pcbUngeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbErgebnisGNP = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbErgebnisFKP = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.pbErgebnisGIR = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.trennlinie1 = new Infragistics.Win.Misc.UltraPanel();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraTabPageControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ebtSchichten1)).BeginInit();
            this.utabDetailauswertung.SuspendLayout();
            this.trennlinie1.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.label4);
            this.ultraTabPageControl1.Controls.Add(this.ebtSchichten1);
            this.ultraTabPageControl1.Controls.Add(this.label2);
            this.ultraTabPageControl1.Controls.Add(this.pictureBox1);
            this.ultraTabPageControl1.Controls.Add(this.pictureBox3);
            this.ultraTabPageControl1.Controls.Add(this.pictureBox2);
            this.ultraTabPageControl1.Controls.Add(this.label3);
            this.ultraTabPageControl1.Controls.Add(this.label1);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(790, 524);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(82, 428);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(158, 24);
            this.label4.TabIndex = 324;
            this.label4.Text = "Produktempfehlung:";
            // 
            // ebtSchichten1
            // 
            this.ebtSchichten1.Location = new System.Drawing.Point(36, 3);
            this.ebtSchichten1.Name = "ebtSchichten1";
            this.ebtSchichten1.Size = new System.Drawing.Size(740, 421);
            this.ebtSchichten1.TabIndex = 0;
            this.ebtSchichten1.TabStop = false;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(287, 458);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(468, 24);
            this.label2.TabIndex = 323;
            this.label2.Text = "eingeschränkt empfehlenswert";
            // 
            // pictureBox1
            // 
            this.pictureBox1.BorderShadowColor = System.Drawing.Color.Empty;
            this.pictureBox1.Location = new System.Drawing.Point(246, 428);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(24, 24);
            this.pictureBox1.TabIndex = 318;
            // 
            // pictureBox3
            // 
            this.pictureBox3.BorderShadowColor = System.Drawing.Color.Empty;
            this.pictureBox3.Location = new System.Drawing.Point(246, 488);
            this.pictureBox3.Name = "pictureBox3";
            this.pictureBox3.Size = new System.Drawing.Size(24, 24);
            this.pictureBox3.TabIndex = 322;
            // 
            // pictureBox2
            // 
            this.pictureBox2.BorderShadowColor = System.Drawing.Color.Empty;
            this.pictureBox2.Location = new System.Drawing.Point(246, 458);
            this.pictureBox2.Name = "pictureBox2";
            this.pictureBox2.Size = new System.Drawing.Size(24, 24);
            this.pictureBox2.TabIndex = 319;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(287, 488);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(468, 24);
            this.label3.TabIndex = 321;
            this.label3.Text = "empfehlenswert";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(287, 428);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(468, 24);
            this.label1.TabIndex = 320;
            this.label1.Text = "nicht empfehlenswert";
            // 
            // utabDetailauswertung
            // 
            this.utabDetailauswertung.Controls.Add(this.pbErgebnisGRP);
            this.utabDetailauswertung.Controls.Add(this.label9);
            this.utabDetailauswertung.Controls.Add(this.label13);
            this.utabDetailauswertung.Controls.Add(this.label14);
            this.utabDetailauswertung.Controls.Add(this.label15);
            this.utabDetailauswertung.Controls.Add(this.pcbGeeignet);
            this.utabDetailauswertung.Controls.Add(this.pcbBedingtgeeignet);
            this.utabDetailauswertung.Controls.Add(this.pcbUngeeignet);
            this.utabDetailauswertung.Controls.Add(this.pbErgebnisGNP);
            this.utabDetailauswertung.Controls.Add(this.pbErgebnisFKP);
            this.utabDetailauswertung.Controls.Add(this.pbErgebnisGIR);
            this.utabDetailauswertung.Controls.Add(this.label8);
            this.utabDetailauswertung.Controls.Add(this.trennlinie1);
            this.utabDetailauswertung.Controls.Add(this.flowLayoutPanel1);
            this.utabDetailauswertung.Controls.Add(this.label7);
            this.utabDetailauswertung.Controls.Add(this.label5);
            this.utabDetailauswertung.Controls.Add(this.label6);
            this.utabDetailauswertung.Location = new System.Drawing.Point(1, 23);
            this.utabDetailauswertung.Name = "utabDetailauswertung";
            this.utabDetailauswertung.Size = new System.Drawing.Size(790, 524);
            // 
            // pbErgebnisGRP
            // 
            this.pbErgebnisGRP.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbErgebnisGRP.Location = new System.Drawing.Point(743, 401);
            this.pbErgebnisGRP.Name = "pbErgebnisGRP";
            this.pbErgebnisGRP.Size = new System.Drawing.Size(24, 24);
            this.pbErgebnisGRP.TabIndex = 313;
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(696, 8);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(106, 53);
            this.label9.TabIndex = 312;
            this.label9.Tag = "labelMiddle";
            this.label9.Text = "Garantierter\r\nRentenplan\r\nprivat";
            this.label9.Visible = false;
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(54, 496);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(206, 24);
            this.label13.TabIndex = 311;
            this.label13.Text = "empfehlenswert";
            // 
            // label14
            // 
            this.label14.Location = new System.Drawing.Point(54, 467);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(206, 24);
            this.label14.TabIndex = 310;
            this.label14.Text = "eingeschränkt empfehlenswert";
            // 
            // label15
            // 
            this.label15.Location = new System.Drawing.Point(54, 438);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(206, 24);
            this.label15.TabIndex = 309;
            this.label15.Text = "nicht empfehlenswert";
            // 
            // pcbGeeignet
            // 
            this.pcbGeeignet.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbGeeignet.Location = new System.Drawing.Point(10, 496);
            this.pcbGeeignet.Name = "pcbGeeignet";
            this.pcbGeeignet.Size = new System.Drawing.Size(24, 24);
            this.pcbGeeignet.TabIndex = 308;
            // 
            // pcbBedingtgeeignet
            // 
            this.pcbBedingtgeeignet.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbBedingtgeeignet.Location = new System.Drawing.Point(10, 467);
            this.pcbBedingtgeeignet.Name = "pcbBedingtgeeignet";
            this.pcbBedingtgeeignet.Size = new System.Drawing.Size(24, 24);
            this.pcbBedingtgeeignet.TabIndex = 307;
            // 
            // pcbUngeeignet
            // 
            this.pcbUngeeignet.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbUngeeignet.Location = new System.Drawing.Point(10, 439);
            this.pcbUngeeignet.Name = "pcbUngeeignet";
            this.pcbUngeeignet.Size = new System.Drawing.Size(24, 24);
            this.pcbUngeeignet.TabIndex = 306;
            // 
            // pbErgebnisGNP
            // 
            this.pbErgebnisGNP.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbErgebnisGNP.Location = new System.Drawing.Point(645, 401);
            this.pbErgebnisGNP.Name = "pbErgebnisGNP";
            this.pbErgebnisGNP.Size = new System.Drawing.Size(24, 24);
            this.pbErgebnisGNP.TabIndex = 305;
            // 
            // pbErgebnisFKP
            // 
            this.pbErgebnisFKP.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbErgebnisFKP.Location = new System.Drawing.Point(546, 401);
            this.pbErgebnisFKP.Name = "pbErgebnisFKP";
            this.pbErgebnisFKP.Size = new System.Drawing.Size(24, 24);
            this.pbErgebnisFKP.TabIndex = 304;
            // 
            // pbErgebnisGIR
            // 
            this.pbErgebnisGIR.BorderShadowColor = System.Drawing.Color.Empty;
            this.pbErgebnisGIR.Location = new System.Drawing.Point(448, 401);
            this.pbErgebnisGIR.Name = "pbErgebnisGIR";
            this.pbErgebnisGIR.Size = new System.Drawing.Size(24, 24);
            this.pbErgebnisGIR.TabIndex = 303;
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(7, 403);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(268, 22);
            this.label8.TabIndex = 302;
            this.label8.Text = "Produktempfehlung";
            // 
            // trennlinie1
            // 
            this.trennlinie1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.trennlinie1.Location = new System.Drawing.Point(6, 397);
            this.trennlinie1.Name = "trennlinie1";
            this.trennlinie1.Size = new System.Drawing.Size(774, 1);
            this.trennlinie1.TabIndex = 299;
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.Location = new System.Drawing.Point(4, 64);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(774, 331);
            this.flowLayoutPanel1.TabIndex = 3;
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(603, 8);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(106, 53);
            this.label7.TabIndex = 2;
            this.label7.Tag = "labelMiddle";
            this.label7.Text = "GENERATION private plus";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(408, 8);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(106, 53);
            this.label5.TabIndex = 0;
            this.label5.Tag = "labelMiddle";
            this.label5.Text = "GARANTIE\r\nINVESTMENT\r\nRENTE";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(505, 8);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(106, 53);
            this.label6.TabIndex = 1;
            this.label6.Tag = "labelMiddle";
            this.label6.Text = "Flexibler\r\nKapitalplan";
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.utabDetailauswertung);
            this.ultraTabControl1.Location = new System.Drawing.Point(19, 14);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(794, 550);
            this.ultraTabControl1.TabIndex = 319;
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Überblick";
            ultraTab2.Key = "utabDetailauswertung";
            ultraTab2.TabPage = this.utabDetailauswertung;
            ultraTab2.Text = "Detailauswertung";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(790, 524);
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.HorizontalGap = 0;
            this.ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            this.ultraFlowLayoutManager1.WrapItems = false;
            // 
            // Ergebnis
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.ultraTabControl1);
            this.Name = "Ergebnis";
            this.Size = new System.Drawing.Size(838, 574);
            this.ultraTabPageControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ebtSchichten1)).EndInit();
            this.utabDetailauswertung.ResumeLayout(false);
            this.trennlinie1.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
