/*
 * Works out the customer's monthly sick-pay cover gap for person P1: net wage minus statutory net
 * sick pay minus existing cover, floored at zero, then reduced by the implemented insured sum when
 * the scenario's sick-pay implementation is switched on. Statutory sick pay is either computed
 * through KrankengeldService or taken from an entered value, depending on the occupation group.
 * The net wage comes from wage-tax figures, an entered value or an income-based default, in that
 * order of precedence. The setters for existing cover and net wage raise data-changed events with
 * the old and new value, and the properties forward to the get/set methods.
 */
using System;
using SyraNor.Quotes.QuariNia.Contacts;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen;
using Common_Core.Model.Adapter.Sozialversicherung;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Module;
using Common_Core.Model.Adapter.Sozialversicherung.Output;
using EvraRia.Util;

namespace EvnoTo.BIO.Model.SzenarioDaten
{
    public class Krankentagegeld : AbstractBaseObject
    {
        /// <summary>
        /// User-entered statutory net sick pay, returned only while
        /// isEnabledGesetzlKrankengeldNetto allows manual entry.
        /// </summary>
        private decimal gesetzlKrankengeldNettoAktuellesJahrEingegeben;
        private decimal bestehendeAbsicherung;
        /// <summary>
        /// Nullable so that "never entered" differs from an entered zero; null lets
        /// getNettolohnBekannt fall through to the income-based default.
        /// </summary>
        private decimal? nettolohnBekannt;

        public decimal getGesetzlKrankengeldNetto()
        {
            // Manual entry is enabled only for Schueler_Student and
            // Angestellter_oeffentlicherDienst; every other group, and a missing group, gets the
            // computed value.
            if (!isEnabledGesetzlKrankengeldNetto())
            {
                DateTimeJN berechnungsdatum = AppContextProvider.getApplicationContext().getBerechnungsdatum();
                // The service input uses P1, the calendar year of the calculation date and P1's
                // net wage after wage tax at that date.
                var inputKrankengeld = new InputKrankengeld(getKunde(), VIPA.P1, berechnungsdatum.getYear(), ModulEinkommen.getNettoLohnNachLohnsteuer(getKunde(), VIPA.P1, berechnungsdatum), new decimal(-1));
                var krankengeldService = new KrankengeldService(inputKrankengeld);
                OutputKrankengeld krankengeld = krankengeldService.getOutputKrankengeld();
                return krankengeld.getNettoKrankengeld();
            }
            return gesetzlKrankengeldNettoAktuellesJahrEingegeben;
        }

        public void setBestehendeAbsicherung(decimal value)
        {
            decimal oldValue = bestehendeAbsicherung;
            bestehendeAbsicherung = value;
            doDataChangedEvent(oldValue, bestehendeAbsicherung);
        }

        public decimal getBestehendeAbsicherung()
        {
            return bestehendeAbsicherung;
        }

        public void setGesetzlKrankengeldNettoAktuellesJahrEingegeben(decimal value)
        {
            gesetzlKrankengeldNettoAktuellesJahrEingegeben = value;
        }

        public decimal getGesetzlKrankengeldNettoAktuellesJahrEingegeben()
        {
            return gesetzlKrankengeldNettoAktuellesJahrEingegeben;
        }


        public void setNettolohnBekannt(decimal value)
        {
            // Before the first set the field is null, so the event reports 0 as the old value.
            decimal oldValue = nettolohnBekannt ?? 0.0m;
            nettolohnBekannt = value;
            doDataChangedEvent(oldValue, nettolohnBekannt.Value);
        }

        public decimal getNettolohnBekannt()
        {
            // For wage-tax-liable customers the entered value is ignored, so the getter can return
            // something other than what was last set.
            if (getKunde().getInteressent().isLohnsteuerpflichtig())
            {
                // The monthly figure is annualised (for example 2,000 becomes 24,000) and passed
                // on, and the result is divided by 12 back to a monthly amount.
                decimal nettoMonatslohn = ModulEinkommen.getNettoLohnNachLohnsteuer(getKunde(), VIPA.P1, AppContextProvider.getApplicationContext().getBerechnungsdatum()) * 12;
                decimal nettolohn = ModulEinkommen.getNettolohnAktuellesJahr(getKunde().getInteressent(), nettoMonatslohn);
                return nettolohn / 12;
            }

            if (nettolohnBekannt != null)
            {
                return nettolohnBekannt.Value;
            }

            // The default is P1's annual income sum spread over 12 months, for example 6,000 a
            // year gives 500.
            decimal defaultWert = ModulEinkommen.getSummeEinnahmenAktuellesJahr(getKunde().getPerson(VIPA.P1)) / 12;

            ZaldeNor.Steuer.Input.Kernparameter.IKernparameterST st = ZaldeNor.Steuer.Input.Kernparameter.KernparameterST
                    .getKernparameter(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
            // The age threshold picks the floor: adults get Grundfreibetrag/12 and minors get
            // Kinderfreibetrag/12. If an allowance were 12,000, the floor would be 1,000, and that
            // would replace a default of 500.
            if (getKunde().getPerson(VIPA.P1).getAlter() >= 18)
            {
                return Math.Max(defaultWert, st.getGrundfreibetrag() / 12);
            }
            return Math.Max(defaultWert, st.getKinderfreibetrag() / 12);
        }

        public bool isEnabledGesetzlKrankengeldNetto()
        {
            Berufsgruppe? value = getKunde().getInteressent().getBerufsgruppe();
            if ((value == Berufsgruppe.Schueler_Student && value != null)
                || (value == Berufsgruppe.Angestellter_oeffentlicherDienst && value != null))
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Returns false for Nicht_manuell_taetig, Manuell_taetig and
        /// Angestellter_oeffentlicherDienst; any other group, including none, returns true.
        /// </summary>
        public bool isEnabledNettolohnAktuellesJahr()
        {
            Berufsgruppe? value = getKunde().getInteressent().getBerufsgruppe();
            if ((value == Berufsgruppe.Nicht_manuell_taetig && value != null)
                || (value == Berufsgruppe.Manuell_taetig && value != null)
                || (value == Berufsgruppe.Angestellter_oeffentlicherDienst && value != null))
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// Example: a net wage of 2,500, statutory pay of 1,800 and existing cover of 500 give 200.
        /// If existing cover were 900 the result would be -200, which is clamped to 0.
        /// </summary>
        public decimal getOffeneAbsicherung()
        {
            return Math.Max(getNettolohnBekannt() - getGesetzlKrankengeldNetto() - getBestehendeAbsicherung(), 0);
        }

        /// <summary>
        /// Adds statutory pay to existing cover with no clamping, so it can be larger than the net
        /// wage.
        /// </summary>
        public decimal getBestehendeAbsicherunggesamt()
        {
            return getBestehendeAbsicherung() + getGesetzlKrankengeldNetto();
        }

        /// <summary>
        /// Requires the customer's scenario to be a BIOSzenario, otherwise the cast throws.
        /// Example: a gap of 200 with an implemented sum of 300 gives 0.
        /// </summary>
        public decimal getAbsicherungslueckeNachUmsetzung()
        {
            decimal absicherungslueckeVorUmsetzung = getOffeneAbsicherung();
            var szenario = (BIOSzenario)getKunde().getSzenario();
            if (szenario.getUmsetzungKrankentagegeld().isUmsetzen())
            {
                return Math.Max(
                    absicherungslueckeVorUmsetzung - szenario.getUmsetzungKrankentagegeld().getUmgesetzteVersicherungssumme(), 0);
            }
            return absicherungslueckeVorUmsetzung;
        }

        protected override void cleanUp()
        {
        }

        public decimal BestehendeAbsicherung
        {
            get { return getBestehendeAbsicherung(); }
            set { setBestehendeAbsicherung(value); }
        }

        public decimal GesetzlKrankengeldNettoAktuellesJahrEingegeben
        {
            get { return getGesetzlKrankengeldNettoAktuellesJahrEingegeben(); }
            set { setGesetzlKrankengeldNettoAktuellesJahrEingegeben(value); }
        }

        /// <summary>
        /// The getter returns the derived value from getNettolohnBekannt, not necessarily the
        /// stored one.
        /// </summary>
        public decimal NettolohnBekannt
        {
            get { return getNettolohnBekannt(); }
            set { setNettolohnBekannt(value); }
        }
    }
}
