/*
 * A small picture box that shows one icon per Ampel value: a green, yellow, red or dark red arrow,
 * or a grey circle for any other value. setLegendenFarbe remembers the last value passed in
 * oldAmpel and changes the image only when a different value arrives. A repeated call with the
 * same value therefore does no resource lookup.
 */
using EvnoTo.BIO.Types.Enum;
using Common_Base.Application;
using Common_Core.Util;
using Infragistics.Win.UltraWinEditors;
using System.Windows.Forms;

namespace DrateMex.BIO.CustomControls
{
    /// <summary>Ansicht für die generelle Vorsorge</summary>
    public class VorsorgeFarbe : UltraPictureBox
    {
        /// <summary>Alter Wert der verwendeten Farbe</summary>
        Ampel oldAmpel;

        /// <summary>Container der Komponenten</summary>
        private System.ComponentModel.IContainer components;

        /// <summary>Konstruktor der verschiedenen Vorsorgemöglichkeiten</summary>
        public VorsorgeFarbe()
        {
            InitializeComponent();

            // With no application context, the constructor stops here, and neither the green arrow
            // nor the 16×16 size is applied.
            if (AppContextProvider.getApplicationContext() == null) return;

            Image = ResourceHelper.getResourceImage("PfeilGruen.png");
            Size = new System.Drawing.Size(16, 16);
        }

        /// <summary>Setzt die Ampelfarbe für die Vorsorge</summary>
        public void setLegendenFarbe(Ampel ampel)
        {
            // oldAmpel starts at the default Ampel value. A first call with that value returns
            // here and keeps the green arrow from the constructor.
            if (oldAmpel == ampel) return;

            oldAmpel = ampel;

            switch (ampel)
            {
                case Ampel.Gruen: Image = Image = ResourceHelper.getResourceImage("PfeilGruen.png"); break;
                case Ampel.Gelb: Image = Image = ResourceHelper.getResourceImage("PfeilGelb.png"); break;
                case Ampel.Rot: Image = Image = ResourceHelper.getResourceImage("PfeilRot.png"); break;
                case Ampel.DunkelRot: Image = Image = ResourceHelper.getResourceImage("PfeilDunkelRot.png"); break;
                // Every Ampel value not listed above shows the grey circle.
                default: Image = Image = ResourceHelper.getResourceImage("KreisGrau.png"); break;
            }
        }

        /// <summary>Gibt die verwendeten Ressourcen frei</summary>
        /// <param name="disposing">true, wenn verwaltete Ressourcen freigegeben werden sollen</param>
        protected override void Dispose(bool disposing)
        {
            // The components container is created in InitializeComponent and released only when
            // disposing is true.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>Initialisiert die Komponenten</summary>
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
        }
    }
}
