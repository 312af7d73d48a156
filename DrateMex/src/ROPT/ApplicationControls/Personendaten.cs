/*
 * Extends the shared person-data control so that form edits to the prospect's birth date and
 * occupation group update the customer model. When either value actually changes, it resets the
 * scenario's coverage defaults, and a changed birth date also reinitializes the base data and
 * marks it dirty. When the model is loaded, the birth-date fields are refilled from it. Before the
 * base validation runs, validateControl limits navigation to index 1 under certain age,
 * occupation-group or traffic-light conditions.
 */
using EvnoTo.BIO.Types.Enum;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using System;
using EvraRia.Util;

namespace DrateMex.ROPT.ApplicationControls
{
    public class PersonenDaten : Common_UI.ApplicationControls.PersonenDaten
    {
        #region Properties

        private System.ComponentModel.IContainer components;

        #endregion

        #region Constructors

        public PersonenDaten()
        {
            InitializeComponent();

            setVisualStyle();
        }

        #endregion

        #region Events

        protected override void BerufsgruppeVI_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (Kunde == null) return;

            // The stored group is read before the base handler runs, so the old value can be
            // compared with the new selection afterwards.
            Berufsgruppe? berufsgruppe = Kunde.getInteressent().getBerufsgruppe();

            if (BerufsgruppeVI.Value == null) return;

            base.BerufsgruppeVI_SelectedIndexChanged(sender, e);

            // The coverage defaults are reset only if the selection differs from the old value. A
            // null stored group never equals a selected value, so a first selection also triggers
            // the reset.
            if (berufsgruppe != (Berufsgruppe)BerufsgruppeVI.Value)
            {
                ((EvnoTo.BIO.Model.SzenarioDaten.BIOSzenario)Kunde.getSzenario()).setDefaultAbsicherungZurueck(true, false);
            }
        }

        protected override void fillKundenDaten()
        {
            base.fillKundenDaten();

            GeburtsdatumVI.Value = Kunde.getInteressent().getGeburtsdatum().getDateTime();
        }

        protected override void fillPartnerDaten()
        {
            base.fillPartnerDaten();

            // The partner's birth date is filled only for a married customer; otherwise
            // GeburtsdatumPA is left as it was.
            if (Kunde.isVerheiratet())
            {
                GeburtsdatumPA.Value = Kunde.getEhegatte().getGeburtsdatum().getDateTime();
            }
        }

        protected override void GeburtsdatumVI_Validated(object sender, EventArgs e)
        {
            DateTimeJN geburtsDatum = validateGeburtsdatum(GeburtsdatumVI.Text, this.getAlterMinVI(), this.getAlterMaxVI());
            int compareDate = geburtsDatum.compareDate(Kunde.getInteressent().getGeburtsdatum());
            // A nonzero result means the entered date differs from the stored one. Only then are
            // the base data reinitialized and marked dirty and the coverage defaults reset, before
            // the new date is saved.
            if (compareDate != 0)
            {
                Kunde.getInteressent().getGrunddaten().init();
                Kunde.getInteressent().getGrunddaten().setDirty(true);
                ((EvnoTo.BIO.Model.SzenarioDaten.BIOSzenario)Kunde.getSzenario()).setDefaultAbsicherungZurueck(false, false);
            }
            Kunde.getInteressent().setGeburtsdatum(geburtsDatum);

            GeburtsdatumVI.Value = Kunde.getInteressent().getGeburtsdatum().getDateTime();

            // The age is read after the new date is stored. An entered date that gives an age of
            // 4, for example, sets the occupation to "Schüler".
            if (Kunde.getInteressent().getAlter() <= 5)
            {
                ((EvnoTo.BIO.Model.SzenarioDaten.BIOSzenario)Kunde.getSzenario()).setBerufGFVSKV("Schüler");
            }

            this.Refresh();
        }

        public override ValidationErgebnis validateControl()
        {
            Berufsgruppe? berufsgruppe = Kunde.getInteressent().getBerufsgruppe();

            // Each matching condition sets the maximum navigation index to 1, so hitting several
            // conditions gives the same result as hitting one.
            if (berufsgruppe == Berufsgruppe.StudentAus30_47a || Kunde.getInteressent().getAlter() <= 5)
            {
                Kunde.getSzenario().setMaxValidNavigationIndex(1);
            }

            // Entries 3 and 2 of the suitability list are checked separately, and a red light on
            // either one limits navigation.
            if (((EvnoTo.ROPT.Model.Szenariodaten.ROPTSzenario)Kunde.getSzenario()).getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(3) == Ampel.Rot)
            {
                Kunde.getSzenario().setMaxValidNavigationIndex(1);
            }
            if (((EvnoTo.ROPT.Model.Szenariodaten.ROPTSzenario)Kunde.getSzenario()).getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(2) == Ampel.Rot)
            {
                Kunde.getSzenario().setMaxValidNavigationIndex(1);
            }

            return base.validateControl();
        }

        #endregion

        #region Methods

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }

            base.Dispose(disposing);
        }

        #region Component Designer generated code

        private void InitializeComponent()
        {
        }

        #endregion

        #endregion
    }
}
