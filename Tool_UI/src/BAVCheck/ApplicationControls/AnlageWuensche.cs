/*
 * Adds a two-button choice between a safety-oriented and an opportunity-oriented pension to the
 * shared questionnaire screen and keeps it in step with the scenario's pension gap data.
 * InitializeComponent builds the buttons inside groupBox8 and wires the CheckedChanged handler to
 * rdbVariante1. DataUpdated then reads the stored product variant and checks one of the two
 * buttons. From then on, each switch between the buttons runs the handler, which writes the
 * product variant and the investment form back to the scenario as a pair.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win;
using Common_Core.Model;
using Infragistics.Win.UltraWinGrid;
using Common_UI;
using Tool_Core.BAVCheck.Model.SzenarioDaten;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.Misc;
using Common_Base_Calc.Types.Enums;

namespace Tool_UI.BAVCheck.ApplicationControls
{
    /// <summary>
    /// Extends the shared questionnaire screen with the safety- versus opportunity-oriented choice.
    /// </summary>
    public class AnlageWuensche : Common_UI.ApplicationControls.AnlagewuenscheMaske
    {
        /// <summary>
        /// Disposed in Dispose when set. InitializeComponent here never assigns it.
        /// </summary>
        private System.ComponentModel.IContainer components;
        protected Infragistics.Win.Misc.UltraGroupBox groupBox8;
        protected Infragistics.Win.Misc.UltraLabel label19;
        protected System.Windows.Forms.RadioButton rdbVariante1;
        protected System.Windows.Forms.RadioButton rdbVariante2;
        /// <summary>
        /// Set to false only at the end of the first DataUpdated call made outside reset mode.
        /// Nothing in this class sets it back to true.
        /// </summary>
        private bool firstStart = true;
        
        public AnlageWuensche()
            : base()
        {
            InitializeComponent();
            this.setVisualStyle();
            this.registerKeyEventHandler(this);
        }

        public override void DataUpdated()
        {
            // The inherited update runs first, and only then does this control's own choice get
            // its value.
            base.DataUpdated();
            // Setting Checked below raises rdbVariante1_CheckedChanged, which writes the same
            // values back to the scenario.
            updating = true;
            // In reset mode the radio buttons are left untouched, and firstStart stays true, so
            // the next normal update still loads them.
            if (!resetMode)
            {
                // The cast assumes the case holds a BAVCheckSzenario. Any other scenario type
                // throws here.
                BAVCheckSzenario akt = (BAVCheckSzenario)Kunde.getSzenario();
                // The buttons are set from the model only on the first update; later updates keep
                // the on-screen choice instead of overwriting it.
                if (firstStart)
                {
                    // Only UNGEFOERDERTE_RETOUREFORDERUNG selects the safety-oriented button;
                    // every other stored variant shows as opportunity-oriented.
                    if (akt.getVersorgungsluecke().getProduktVariante() == ProduktVariante.UNGEFOERDERTE_RETOUREFORDERUNG ) {rdbVariante1.Checked = true;}
                    else {rdbVariante2.Checked = true;}
                    this.firstStart = false;
                }
            }
            updating = false;
        }

        /// <summary>
        /// Fires for both buttons of the pair: unchecking rdbVariante1 means rdbVariante2 was
        /// chosen, so the unchecked state maps to the subsidised variant. Only rdbVariante1 has
        /// this handler wired; rdbVariante2 relies on the pair toggling.
        /// </summary>
        private void rdbVariante1_CheckedChanged(object sender, EventArgs e)
        {
            // The handler reads rdbVariante1.Checked directly and ignores sender, so the result
            // depends only on that button's current state. Example: clicking "chancenorientiert"
            // unchecks rdbVariante1, and the GEFOERDERTE branch runs.
            BAVCheckSzenario akt = (BAVCheckSzenario)Kunde.getSzenario();
            ProduktVariante produktVariante;
            Anlageform anlageform;
            if (!rdbVariante1.Checked) {
                produktVariante = ProduktVariante.GEFOERDERTE_RETOUREFORDERUNG;
                anlageform = Anlageform.GEFOERDERT;
            }
            else{
                produktVariante = ProduktVariante.UNGEFOERDERTE_RETOUREFORDERUNG;
                anlageform = Anlageform.UNGEFOERDERT;            
            }
            // Product variant and investment form are always written together, so they stay
            // paired: ungefördert with UNGEFOERDERT, gefördert with GEFOERDERT.
            akt.getVersorgungsluecke().setProduktVariante(produktVariante);
            akt.getVersorgungsluecke().setAnlageform(anlageform);
        }

        #region Designer generated code
        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            // Owned components are released only on an explicit Dispose. base.Dispose runs in both
            // cases to release the inherited controls.
            if( disposing )
            {
                if (components != null) 
                {
                    components.Dispose();
                }
            }
            base.Dispose( disposing );
        }
	
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.groupBox8 = new Infragistics.Win.Misc.UltraGroupBox();
            this.label19 = new Infragistics.Win.Misc.UltraLabel();
            this.rdbVariante1 = new System.Windows.Forms.RadioButton();
            this.rdbVariante2 = new System.Windows.Forms.RadioButton();
            this.pnlTop.SuspendLayout();
            this.panel1.SuspendLayout();
            this.grpAnlagestrategie.SuspendLayout();
            this.GroupBox7.SuspendLayout();
            this.GroupBox1.SuspendLayout();
            this.GroupBox5.SuspendLayout();
            this.GroupBox6.SuspendLayout();
            this.GroupBox3.SuspendLayout();
            this.GroupBox4.SuspendLayout();
            this.GroupBox2.SuspendLayout();
            this.groupBox8.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlTop.ClientArea
            // 

            this.pnlTop.ClientArea.Controls.Add(this.groupBox8);
            this.pnlTop.Size = new System.Drawing.Size(814, 573);
            this.pnlTop.ClientArea.Controls.SetChildIndex(this.groupBox8, 0);
            this.pnlTop.ClientArea.Controls.SetChildIndex(this.GroupBox2, 0);
            this.pnlTop.ClientArea.Controls.SetChildIndex(this.GroupBox4, 0);
            this.pnlTop.ClientArea.Controls.SetChildIndex(this.GroupBox3, 0);
            this.pnlTop.ClientArea.Controls.SetChildIndex(this.GroupBox6, 0);
            this.pnlTop.ClientArea.Controls.SetChildIndex(this.GroupBox5, 0);
            this.pnlTop.ClientArea.Controls.SetChildIndex(this.GroupBox1, 0);
            this.pnlTop.ClientArea.Controls.SetChildIndex(this.GroupBox7, 0);
            this.pnlTop.ClientArea.Controls.SetChildIndex(this.panel1, 0);
            this.pnlTop.ClientArea.Controls.SetChildIndex(this.grpAnlagestrategie, 0);
            this.Reset.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // panel1
            // 
            this.panel1.Location = new System.Drawing.Point(16, 294);
            this.panel1.Size = new System.Drawing.Size(786, 271);
            // 
            // btnProduktAuswahl
            // 
            this.btnProduktAuswahl.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));     
            this.btnProduktAuswahl.Visible = false;
            // 
            // btnDetailauswertung
            //
            this.btnDetailauswertung.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.grpAnlagestrategie.Size = new System.Drawing.Size(797, 37);
            // 
            // GroupBox7
            // 
            this.GroupBox7.Location = new System.Drawing.Point(9, 211);
            // 
            // btnArbeitgeberInfo
            // 
            this.btnArbeitgeberInfo.PressedAppearance.BackColor = System.Drawing.Color.Transparent;
            this.btnArbeitgeberInfo.HotTrackAppearance.BackColor = System.Drawing.Color.Transparent;
            // 
            // rdbFrage7_1
            // 
            this.rdbFrage7_1.Size = new System.Drawing.Size(90, 18);
            // 
            // GroupBox1
            // 
            this.GroupBox1.Location = new System.Drawing.Point(9, 8);
            // 
            // rdbFrage1_1
            // 
            this.rdbFrage1_1.Size = new System.Drawing.Size(90, 18);
            // 
            // btnLeistungenRuhestandInfo
            // 
            this.btnLeistungenRuhestandInfo.PressedAppearance.BackColor = System.Drawing.Color.Transparent;
            this.btnLeistungenRuhestandInfo.HotTrackAppearance.BackColor = System.Drawing.Color.Transparent;
            // 
            // GroupBox5
            // 
            this.GroupBox5.Location = new System.Drawing.Point(9, 144);
            // 
            // btnHartzVIInfo
            // 
            this.btnHartzVIInfo.PressedAppearance.BackColor = System.Drawing.Color.Transparent;
            this.btnHartzVIInfo.HotTrackAppearance.BackColor = System.Drawing.Color.Transparent;
            // 
            // rdbFrage5_1
            // 
            this.rdbFrage5_1.Size = new System.Drawing.Size(90, 18);
            // 
            // GroupBox6
            // 
            this.GroupBox6.Location = new System.Drawing.Point(9, 178);
            // 
            // btnFoerderungenInfo
            // 
            this.btnFoerderungenInfo.PressedAppearance.BackColor = System.Drawing.Color.Transparent;
            this.btnFoerderungenInfo.HotTrackAppearance.BackColor = System.Drawing.Color.Transparent;
            // 
            // rdbFrage6_1
            // 
            this.rdbFrage6_1.Size = new System.Drawing.Size(90, 18);
            // 
            // GroupBox3
            // 
            this.GroupBox3.Location = new System.Drawing.Point(9, 76);
            // 
            // btnVererbbarkeitInfo
            // 
            this.btnVererbbarkeitInfo.PressedAppearance.BackColor = System.Drawing.Color.Transparent;
            this.btnVererbbarkeitInfo.HotTrackAppearance.BackColor = System.Drawing.Color.Transparent;
            // 
            // rdbFrage3_1
            // 
            this.rdbFrage3_1.Size = new System.Drawing.Size(90, 18);
            // 
            // GroupBox4
            // 
            this.GroupBox4.Location = new System.Drawing.Point(9, 110);
            // 
            // btnVerfuegbarkeitInfo
            // 
            this.btnVerfuegbarkeitInfo.PressedAppearance.BackColor = System.Drawing.Color.Transparent;
            this.btnVerfuegbarkeitInfo.HotTrackAppearance.BackColor = System.Drawing.Color.Transparent;
            // 
            // rdbFrage4_1
            // 
            this.rdbFrage4_1.Size = new System.Drawing.Size(90, 18);
            // 
            // GroupBox2
            // 
            this.GroupBox2.Location = new System.Drawing.Point(9, 42);
            // 
            // btnTodesfallInfo
            // 
            this.btnTodesfallInfo.PressedAppearance.BackColor = System.Drawing.Color.Transparent;
            this.btnTodesfallInfo.HotTrackAppearance.BackColor = System.Drawing.Color.Transparent;
            // 
            // rdbFrage2_1
            // 
            this.rdbFrage2_1.Size = new System.Drawing.Size(90, 18);
            // 
            // groupBox8
            // 
            this.groupBox8.Controls.Add(this.label19);
            this.groupBox8.Controls.Add(this.rdbVariante1);
            this.groupBox8.Controls.Add(this.rdbVariante2);
            this.groupBox8.Location = new System.Drawing.Point(9, 244);
            this.groupBox8.Name = "groupBox8";
            this.groupBox8.Size = new System.Drawing.Size(792, 32);
            this.groupBox8.TabIndex = 23;
            this.groupBox8.TabStop = false;
            this.groupBox8.Tag = "ignore";
            //
            //label19
            // 
            
            this.label19.Location = new System.Drawing.Point(8, 12);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(509, 16);
            this.label19.TabIndex = 14;
            this.label19.Tag = "small";
            this.label19.Text = "Möchten Sie Ihre Altersvorsorge sicherheitsorientiert oder chancenorientiert durchführen?";
            // 
            // rdbVariante1
            // 
            this.rdbVariante1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.rdbVariante1.Location = new System.Drawing.Point(536, 10);
            this.rdbVariante1.Name = "rdbVariante1";
            this.rdbVariante1.Size = new System.Drawing.Size(126, 18);
            this.rdbVariante1.TabIndex = 20;
            this.rdbVariante1.TabStop = true;
            this.rdbVariante1.Tag = "small";
            this.rdbVariante1.Text = "sicherheitsorientiert";
            this.rdbVariante1.CheckedChanged += new EventHandler(rdbVariante1_CheckedChanged);
            // 
            // rdbVariante2
            // 
            this.rdbVariante2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.rdbVariante2.Location = new System.Drawing.Point(665, 10);
            this.rdbVariante2.Name = "rdbVariante2";
            this.rdbVariante2.Size = new System.Drawing.Size(121, 18);
            this.rdbVariante2.TabIndex = 21;
            this.rdbVariante2.Tag = "small";
            this.rdbVariante2.Text = "chancenorientiert";
            //              
            // AnlageWuensche
            //
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Name = "AnlageWuensche";
            this.ShowAnlagestrategie = false;
            this.Size = new System.Drawing.Size(814, 611);
            this.pnlTop.ResumeLayout(false);
            this.pnlTop.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.grpAnlagestrategie.ResumeLayout(false);
            this.GroupBox7.ResumeLayout(false);
            this.GroupBox7.PerformLayout();
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox1.PerformLayout();
            this.GroupBox5.ResumeLayout(false);
            this.GroupBox5.PerformLayout();
            this.GroupBox6.ResumeLayout(false);
            this.GroupBox6.PerformLayout();
            this.GroupBox3.ResumeLayout(false);
            this.GroupBox3.PerformLayout();
            this.GroupBox4.ResumeLayout(false);
            this.GroupBox4.PerformLayout();
            this.GroupBox2.ResumeLayout(false);
            this.GroupBox2.PerformLayout();
            this.groupBox8.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();
        }        
        #endregion
    }
}
