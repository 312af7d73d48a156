/*
 * Birth-date validation for the two date fields of this person-data control. Each handler checks
 * the typed text against that person's minimum and maximum age and stores the result on the
 * customer. It then writes the stored date back into the field. If the date changed, it resets the
 * scenario's Wohn-Riester path and that person's Grunddaten and marks them dirty.
 */
using EvraRia.Util;
using Tool_Core.WRR.Model.SzenarioDaten;
using System;
using System.Windows.Forms;

namespace Tool_UI.WRR.ApplicationControls
{
    public class PersonenDaten : Common_UI.ApplicationControls.PersonenDaten
    {
        public PersonenDaten()
        {
            this.InitializeComponent();
            this.setVisualStyle();
            this.registerKeyEventHandler(this);
        }

        protected override void GeburtsdatumVI_Validated(object sender, EventArgs e)
        {
            string text = this.GeburtsdatumVI.Text;
            // The old date is read before it is overwritten, so the comparison below can tell
            // whether the entry changed.
            EvraRia.Util.DateTimeJN geburtsdatum = this.Kunde.getInteressent().getGeburtsdatum();
            EvraRia.Util.DateTimeJN jn = this.validateGeburtsdatum(text, this.getAlterMinVI(), this.getAlterMaxVI());
            this.Kunde.getInteressent().setGeburtsdatum(jn);
            // The field is reloaded from the model, so it shows the stored date rather than the
            // raw text.
            this.GeburtsdatumVI.Value = this.Kunde.getInteressent().getGeburtsdatum().getDateTime();
            if (jn.compareDate(geburtsdatum) != 0)
            {
                // The cast throws if the scenario is not a WRRSzenario.
                WRRSzenario szenario = (WRRSzenario)this.Kunde.getSzenario();
                szenario.getVersorgungsWegWohnRiester().init();
                this.Kunde.getInteressent().getGrunddaten().init();
                this.Kunde.getInteressent().getGrunddaten().setDirty(true);
            }
            // The repaint runs whether or not the date changed.
            this.Refresh();
        }

        protected override void GeburtsdatumPA_Validated(object sender, EventArgs e)
        {
            string text = this.GeburtsdatumPA.Text;
            DateTimeJN temp = this.Kunde.getEhegatte().getGeburtsdatum();
            DateTimeJN jn1 = this.validateGeburtsdatum(text, this.getAlterMinPA(), this.getAlterMaxPA());
            this.Kunde.getEhegatte().setGeburtsdatum(jn1);
            this.GeburtsdatumPA.Value = this.Kunde.getEhegatte().getGeburtsdatum().getDateTime();
            // An unchanged date returns early and keeps the existing path and Grunddaten.
            if (jn1.compareDate(temp) == 0)
                return;
            WRRSzenario szenario = (WRRSzenario)this.Kunde.getSzenario();
            szenario.getVersorgungsWegWohnRiester().init();
            this.Kunde.getEhegatte().getGrunddaten().init();
            this.Kunde.getEhegatte().getGrunddaten().setDirty(true);
        }

        /// <summary>
        /// This is empty, so the constructor's later setup calls act on the inherited controls.
        /// </summary>
        private void InitializeComponent()
        {
        }
    }
}
