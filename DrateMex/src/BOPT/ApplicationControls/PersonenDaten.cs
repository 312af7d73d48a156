/*
 * Extends the shared personal-data control with this module's navigation limit and with resets
 * triggered by changes to occupation group or birth date. validateControl caps the navigation
 * index at 1 for pupils, for ages up to 5, or when none of the four products is suitable, and then
 * defers to the base validation. A changed occupation group and a changed birth date both reset
 * scenario defaults through setDefaultAbsicherungZurueck, but with different flags.
 */
using System;
using EvnoTo.BIO.Model.Szenariodaten.VALBEREL;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BOPT.Model.Szenariodaten;
using DrateMex.BIO.ApplicationFrames.BeitragsErfassung;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;

namespace DrateMex.BOPT.ApplicationControls
{
	public partial class PersonenDaten: Common_UI.ApplicationControls.PersonenDaten
	{
		public PersonenDaten()
		{
			InitializeComponent();
            setVisualStyle();
		}

		public override ValidationErgebnis validateControl()
		{
		    Berufsgruppe? old = Kunde.getInteressent().getBerufsgruppe();
            // The cap applies when the occupation group is Schüler or the age is 5 or less. This
            // method only ever sets the limit to 1 and never restores a higher one.
            if ((old == Berufsgruppe.Schüler && old != null) || Kunde.getInteressent().getAlter() <= 5 ) 
			{
				Kunde.getSzenario().setMaxValidNavigationIndex(1);
			}

            //If nicht BUS and GFV and SKV and RLS then setze max Hochladeindex
            if (((BIOSzenario) Kunde.getSzenario()).getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(3) == EvnoTo.BIO.Types.Enum.Ampel.Grau && 
                ((BIOSzenario)Kunde.getSzenario()).getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(2) == EvnoTo.BIO.Types.Enum.Ampel.Grau &&
                ((BIOSzenario)Kunde.getSzenario()).getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(6) == EvnoTo.BIO.Types.Enum.Ampel.Grau &&
                ((BIOSzenario)Kunde.getSzenario()).getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(0) == EvnoTo.BIO.Types.Enum.Ampel.Grau)
            {
                // Uses the same indices as Optimierer: when SKV, BUS, GFV and RLS are all Grau,
                // the optimizer would list no product, so navigation stops at index 1.
                Kunde.getSzenario().setMaxValidNavigationIndex(1);
            }

            return base.validateControl();
		}

        protected override void BerufsgruppeVI_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Read before the base handler runs, so the comparison below sees the group from
            // before the change.
            Berufsgruppe? old = Kunde.getInteressent().getBerufsgruppe();
            // A cleared selection is ignored entirely, and the base handler is skipped as well.
            if (BerufsgruppeVI.Value == null) return;

            base.BerufsgruppeVI_SelectedIndexChanged(sender, e);
          
            // Only a real change resets the scenario defaults; reselecting the same group does
            // nothing further.
            if (old != (Berufsgruppe)BerufsgruppeVI.Value)
            {
                ((BIOSzenario) Kunde.getSzenario()).setDefaultAbsicherungZurueck(true, false);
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
            // The partner birth date is filled in only for married customers.
            if (Kunde.isVerheiratet())
            {
                GeburtsdatumPA.Value = Kunde.getEhegatte().getGeburtsdatum().getDateTime();
            }
		}

        /// <summary>
        /// Validates the entered text against the age limits. Only if the resulting date differs
        /// from the stored one does it reinitialise the base data, mark it dirty and reset the
        /// scenario defaults before storing the date.
        /// </summary>
        protected override void GeburtsdatumVI_Validated(object sender, EventArgs e)
        {
            //Geburtsdatummodifikationen in alle instanzen kopieren
            var date = validateGeburtsdatum(GeburtsdatumVI.Text, this.getAlterMinVI(), getAlterMaxVI());

            //wenn sich das Geburtsdatum geändert hat localen Grunddaten zurücksetzen
            if (date.compareDate(Kunde.getInteressent().getGeburtsdatum()) != 0)
            {
                Kunde.getInteressent().getGrunddaten().init();
                Kunde.getInteressent().getGrunddaten().setDirty(true);
                ((BIOSzenario) Kunde.getSzenario()).setDefaultAbsicherungZurueck(false, true);
            }

            // The date is stored before the age check below. Ages up to 5 then get the occupation
            // Schüler, which matches the threshold in validateControl.
            Kunde.getInteressent().setGeburtsdatum(date);
            // Read back from the model so the field shows the validated date instead of the raw
            // text.
            GeburtsdatumVI.Value = Kunde.getInteressent().getGeburtsdatum().getDateTime();


            //solange wird Berufsgruppe bearbeitet...
            if (Kunde.getInteressent().getAlter() <= 5)
                ((BIOSzenario) Kunde.getSzenario()).setBerufGFVSKV("Schüler");
            Refresh();
        }
	}
}
