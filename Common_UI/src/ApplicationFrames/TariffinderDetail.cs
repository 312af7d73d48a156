/*
 * Builds a fixed-size, read-only dialog for one tariff. The constructor keeps the tariff and lays
 * out rows of caption and value pairs in a group box, each row 24 pixels below the previous one.
 * Two link labels follow the rows and open the seal link and the provider's homepage. Each link is
 * hidden when its address is empty.
 */
using System;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Util;
using ZaldeNor.Tariffinder.Output;

namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// The rating of one tariff from the tariff finder list: the grades for transparency,
    /// flexibility, safety and return, the overall grade, the provider's grade, the rating seal
    /// and the links to it and to the provider.
    /// </summary>
    public class TariffinderDetail : UIDetailmasken
    {
        private readonly Tarif tarif;
        private UltraGroupBox grpBewertung;
        private LinkLabel lnkSiegel;
        private LinkLabel lnkHomepage;

        public TariffinderDetail(Tarif tarif, string produktBezeichnung, Rententyp rententyp)
        {
            // The tariff must be stored before InitializeComponent runs, because the title, every
            // row and both links read from it.
            this.tarif = tarif;
            InitializeComponent(produktBezeichnung);
            registerKeyEventHandler(this);
            setVisualStyle();
        }

        /// <summary>
        /// grpBewertung is created first because addZeile adds its labels into it.
        /// </summary>
        private void InitializeComponent(string produktBezeichnung)
        {
            grpBewertung = new UltraGroupBox();
            lnkSiegel = new LinkLabel();
            lnkHomepage = new LinkLabel();
            pnlHeader.SuspendLayout();
            SuspendLayout();
            lblTitel.Text = string.Format("{0}-Rating: {1}", produktBezeichnung, tarif.getUnternehmen());
            grpBewertung.Text = tarif.getTarifBezeichnung();
            grpBewertung.Location = new System.Drawing.Point(8, 40);
            grpBewertung.Size = new System.Drawing.Size(424, 250);

            int y = 22;
            addZeile("Anbieter", tarif.getUnternehmen(), ref y);
            addZeile(produktBezeichnung, tarif.getTarifBezeichnung(), ref y);
            addZeile("Transparenz", tarif.getNoteTransparenz().ToString("N1"), ref y);
            addZeile("Flexibilität", tarif.getNoteFlexibilitaet().ToString("N1"), ref y);
            addZeile("Sicherheit", tarif.getNoteSicherheit().ToString("N1"), ref y);
            addZeile("Rendite", tarif.getNoteRendite().ToString("N1"), ref y);
            addZeile("Gesamtbewertung", tarif.getNoteGesamt().ToString("N1"), ref y);
            addZeile("Bewertung des Anbieters", tarif.getNoteGesamtInstitut().ToString("N1"), ref y);
            addZeile("Siegel", tarif.getSiegelname(), ref y);

            lnkSiegel.Text = string.IsNullOrEmpty(tarif.getLinkBezeichnung()) ? tarif.getLink() : tarif.getLinkBezeichnung();
            lnkSiegel.Location = new System.Drawing.Point(10, y + 3);
            lnkSiegel.Size = new System.Drawing.Size(400, 18);
            lnkSiegel.Visible = !string.IsNullOrEmpty(tarif.getLink());
            lnkSiegel.LinkClicked += (sender, e) => ExternProzessStarter.openLink(tarif.getLink());
            y += 24;
            lnkHomepage.Text = tarif.getHomepagelink();
            lnkHomepage.Location = new System.Drawing.Point(10, y + 3);
            lnkHomepage.Size = new System.Drawing.Size(400, 18);
            lnkHomepage.Visible = !string.IsNullOrEmpty(tarif.getHomepagelink());
            lnkHomepage.LinkClicked += (sender, e) => ExternProzessStarter.openLink(tarif.getHomepagelink());
            grpBewertung.Controls.Add(lnkSiegel);
            grpBewertung.Controls.Add(lnkHomepage);

            btnOk.Location = new System.Drawing.Point(171, 300);
            btnOk.Text = "Schließen";
            btnOk.Click += (sender, e) => Close();
            btnAbbrechen.Visible = false;
            CancelButton = btnOk;
            ClientSize = new System.Drawing.Size(440, 332);
            Controls.Add(grpBewertung);
            Name = "TariffinderDetail";
            Text = "Tariffinder";
            pnlHeader.ResumeLayout(false);
            ResumeLayout(false);
        }

        /// <summary>
        /// Puts a caption at x 10 and its value at x 200 on row y, then moves y down by 24 for the
        /// next call. For example, the first row passes y 22, its labels sit at 25, and y comes
        /// back as 46.
        /// </summary>
        private void addZeile(string text, string wert, ref int y)
        {
            UltraLabel label = new UltraLabel();
            label.Text = text;
            label.Location = new System.Drawing.Point(10, y + 3);
            label.Size = new System.Drawing.Size(180, 18);
            UltraLabel inhalt = new UltraLabel();
            inhalt.Text = wert;
            inhalt.Location = new System.Drawing.Point(200, y + 3);
            inhalt.Size = new System.Drawing.Size(210, 18);
            grpBewertung.Controls.Add(label);
            grpBewertung.Controls.Add(inhalt);
            y += 24;
        }
    }
}
