/*
 * A user control that stacks a caption, a pyramid in mode AMPELMODUSMEHRSCHICHTIG, a colour legend
 * and a grey box with its label. The constructor builds this layout, and setData then fills the
 * pyramid from the customer's scenario through Absicherungspyramide.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using DrateMex.BIO.Components.BioPyramide;
using EvnoTo.BIO.Model.SzenarioDaten;
using Common_Base.Application;
using Common_Core.Util;

namespace DrateMex.BIO.CustomControls.AbsicherungslueckeControls
{
    public class PyramideAbsicherung : UIBasisControl
    {
        private IContainer components;
        private UltraLabel lblText;
        private DrateMex.BIO.Components.BioPyramide.BioPyramide bioPyramide1;
        private LegendeFarben legendeFarben1;
        private UltraLabel label13;
        protected UltraPictureBox pbGrau;

        public PyramideAbsicherung()
        {
            InitializeComponent();
            // Without an application context no image is loaded, and pbGrau stays empty.
            if (AppContextProvider.getApplicationContext() != null)
            {
                pbGrau.Image = ResourceHelper.getResourceImage("KastenGrau.png");
            }
        }

        public void setData()
        {
            // The hard cast throws InvalidCastException if Kunde.getSzenario() returns something
            // other than a BIOSzenario.
            Absicherungspyramide.setPyramideAbsicherungsLuecke(bioPyramide1, (BIOSzenario)Kunde.getSzenario());

        }

        public String CaptionText
        {
            get { return lblText.Text; }
            set { lblText.Text = value; }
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
        /// bioPyramide1 is added last, so it sits at the back of the z-order, behind the legend and
        /// labels that overlap it.
        /// </summary>
        private void InitializeComponent()
        {
            this.lblText = new UltraLabel();
            this.bioPyramide1 = new DrateMex.BIO.Components.BioPyramide.BioPyramide();
            this.legendeFarben1 = new LegendeFarben();
            this.label13 = new UltraLabel();
            this.pbGrau = new UltraPictureBox();
            this.SuspendLayout();
            // 
            // lblText
            // 
            this.lblText.Location = new Point(0, 0);
            this.lblText.Name = "lblText";
            this.lblText.Size = new Size(348, 37);
            this.lblText.TabIndex = 34;
            this.lblText.Text = "Absicherungsbedarf unter Berücksichtigung Ihrer Absicherungswünsche und bestehender Absicherung:";
            // 
            // bioPyramide1
            // 
            this.bioPyramide1.BackColor = Color.Transparent;
            this.bioPyramide1.ColorGelb = Color.FromArgb(255, 221, 17);
            this.bioPyramide1.ColorGrau = Color.FromArgb(221, 213, 193);
            this.bioPyramide1.ColorGruen = Color.FromArgb(61, 175, 51);
            this.bioPyramide1.ColorMarkiert = Color.FromArgb(228, 31, 31);
            this.bioPyramide1.ColorRot = Color.FromArgb(228, 31, 31);
            this.bioPyramide1.ColorTexte = Color.White;
            this.bioPyramide1.FontSchichten = new Font("Arial", 16F);
            this.bioPyramide1.Location = new Point(0, 32);
            this.bioPyramide1.Modus = DrateMex.BIO.Components.BioPyramide.Modus.AMPELMODUSMEHRSCHICHTIG;
            this.bioPyramide1.Name = "bioPyramide1";
            this.bioPyramide1.Size = new Size(781, 444);
            this.bioPyramide1.TabIndex = 39;
            this.bioPyramide1.TabStop = false;
            this.bioPyramide1.Tag = "ignore";
            // 
            // legendeFarben1
            // 
            this.legendeFarben1.BackColor = Color.Transparent;
            this.legendeFarben1.Location = new Point(0, 37);
            this.legendeFarben1.Name = "legendeFarben1";
            this.legendeFarben1.Size = new Size(250, 118);
            this.legendeFarben1.TabIndex = 40;
            // 
            // label13
            // 
            this.label13.BackColor = Color.Transparent;
            this.label13.Location = new Point(29, 158);
            this.label13.Name = "label13";
            this.label13.Size = new Size(158, 44);
            this.label13.TabIndex = 195;
            this.label13.Text = "Absicherung nicht sinnvoll/\r\nnicht möglich";
            // 
            // pbGrau
            // 
            this.pbGrau.Location = new Point(3, 168);
            this.pbGrau.Name = "pbGrau";
            this.pbGrau.Size = new Size(24, 24);
            this.pbGrau.TabIndex = 194;
            this.pbGrau.TabStop = false;
            // 
            // PyramideAbsicherung
            // 
            this.AutoScaleMode = AutoScaleMode.None;
            this.Controls.Add(this.label13);
            this.Controls.Add(this.pbGrau);
            this.Controls.Add(this.legendeFarben1);
            this.Controls.Add(this.lblText);
            this.Controls.Add(this.bioPyramide1);
            this.Name = "PyramideAbsicherung";
            this.Size = new Size(784, 487);
            this.ResumeLayout(false);
        }
    }
}
