/*
 * Holds the per-person data for two roles, VI and PA, and keeps it in step with the customer held
 * by the base scenario. initSzenario creates the VI data. PA data exists only when createPerson,
 * the setter or property supplies it, and initKundePA drops it for an unmarried customer. The
 * lifecycle overrides register or deregister base.doDataChangedEvent on whichever person objects
 * exist. Because initKunde, addEvents and removeEvents dereference the VI data, initSzenario has
 * to run first. Validation methods report missing advisor, customer or contract fields.
 * Kunde_DataChangedEvent recomputes the insurance start dates, and calculate totals payout amounts
 * into an investment amount.
 */
using System.Collections.Generic;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Delegates;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Util;

using CommonBaseCalcUtil = Common_Base_Calc.Util.CommonUtils;
using DateUtil = Common_Base_Calc.Util.DateUtil;
using UserConfigManager = Common_Core.UserConfig.UserConfigManager;

namespace EvnoTo.TORRAREL.Model.SzenarioDaten
{
    public class TORRARELSzenario : Szenario
    {
        /// <summary>
        /// Created in initSzenario and cleared in deinitSzenario or removePerson(VI).
        /// </summary>
        private PersonenDatenTORRAREL personenDatenTORRAREL_VI;
        /// <summary>
        /// Optional second person. It stays null until createPerson(PA) or a setter assigns it, and
        /// every PA access below checks for null first.
        /// </summary>
        private PersonenDatenTORRAREL personenDatenTORRAREL_PA;

        public void setPersonenDatenTORRAREL_VI(PersonenDatenTORRAREL value)
        {
            this.personenDatenTORRAREL_VI = value;
        }

        public PersonenDatenTORRAREL getPersonenDatenTORRAREL_VI()
        {
            return this.personenDatenTORRAREL_VI;
        }

        public void setPersonenDatenTORRAREL_PA(PersonenDatenTORRAREL value)
        {
            this.personenDatenTORRAREL_PA = value;
        }

        public PersonenDatenTORRAREL getPersonenDatenTORRAREL_PA()
        {
            return this.personenDatenTORRAREL_PA;
        }

        /// <summary>
        /// A null or PA argument returns the PA slot, so callers passing PA must allow for a null
        /// result.
        /// </summary>
        public PersonenDatenTORRAREL getPersonendatenTORRAREL(VIPA? vipa)
        {
            VIPA? requested = vipa;
            VIPA vi = VIPA.VI;
            // The HasValue test keeps a null argument from matching VI in case VI is the enum's
            // default value, because GetValueOrDefault then returns that default.
            if (requested.GetValueOrDefault() == vi && requested.HasValue)
            {
                return this.getPersonenDatenTORRAREL_VI();
            }

            return this.getPersonenDatenTORRAREL_PA();
        }

        /// <summary>
        /// Only the VI data is created here, with a contract count of 1. PA data is added later on
        /// demand.
        /// </summary>
        protected override void initSzenario()
        {
            base.initSzenario();
            this.personenDatenTORRAREL_VI = new PersonenDatenTORRAREL(VIPA.VI);
            this.personenDatenTORRAREL_VI.setVertragsAnzahl(1);
        }

        public override void initKunde()
        {
            // The VI data receives the customer reference before the base class runs its own
            // customer initialisation.
            this.personenDatenTORRAREL_VI.setKunde(base.getKunde());
            base.initKunde();
        }

        public override void deinitSzenario()
        {
            base.deinitSzenario();
            // Both slots are cleared after base teardown, so any later call that dereferences VI
            // needs initSzenario to run again.
            this.personenDatenTORRAREL_VI = null;
            this.personenDatenTORRAREL_PA = null;
        }

        public override void addEvents()
        {
            base.addEvents();
            // Only VI is registered here. PA data gets its handler in createPerson or initKundePA
            // when it is attached to the customer.
            this.personenDatenTORRAREL_VI.registerDataChangedEvent(new DataChanged(base.doDataChangedEvent));
        }

        public override void removeEvents()
        {
            base.removeEvents();
            this.personenDatenTORRAREL_VI.deregisterDataChangedEvent(new DataChanged(base.doDataChangedEvent));
            // PA is optional, so it is only deregistered when present.
            if (this.personenDatenTORRAREL_PA != null)
            {
                this.personenDatenTORRAREL_PA.deregisterDataChangedEvent(new DataChanged(base.doDataChangedEvent));
            }
        }

        protected override void initKundePA()
        {
            base.initKundePA();
            // For an unmarried customer, existing PA data is detached from the change event and
            // discarded. A married customer with no PA data is left without it, because nothing is
            // created here.
            if (!base.getKunde().isVerheiratet())
            {
                if (this.personenDatenTORRAREL_PA != null)
                {
                    this.personenDatenTORRAREL_PA.deregisterDataChangedEvent(new DataChanged(base.doDataChangedEvent));
                    this.personenDatenTORRAREL_PA = null;
                }
            }
            else if (this.personenDatenTORRAREL_PA != null && this.personenDatenTORRAREL_PA.getKunde() == null)
            {
                this.personenDatenTORRAREL_PA.setKunde(base.getKunde());
                this.personenDatenTORRAREL_PA.registerDataChangedEvent(new DataChanged(base.doDataChangedEvent));
            }
        }

        /// <summary>
        /// The new object replaces whatever the slot held. Each following step looks it up again
        /// through getPersonendatenTORRAREL, so it works on the new instance.
        /// </summary>
        public void createPerson(VIPA vipa)
        {
            this.setPersonenDatenTORRAREL(new PersonenDatenTORRAREL(vipa), vipa);
            this.getPersonendatenTORRAREL(vipa).setVertragsAnzahl(1);
            this.getPersonendatenTORRAREL(vipa).registerDataChangedEvent(new DataChanged(base.doDataChangedEvent));
            this.getPersonendatenTORRAREL(vipa).setKunde(base.getKunde());
        }

        public void removePerson(VIPA vipa)
        {
            // The slot for vipa must be non-null here, since its handler is deregistered before
            // the slot is cleared.
            this.getPersonendatenTORRAREL(vipa).deregisterDataChangedEvent(new DataChanged(base.doDataChangedEvent));
            if (vipa == VIPA.VI)
                this.setPersonenDatenTORRAREL_VI(null);
            else
                this.setPersonenDatenTORRAREL_PA(null);
        }

        private void setPersonenDatenTORRAREL(PersonenDatenTORRAREL personenDatenTorrarel, VIPA vipa)
        {
            if (vipa == VIPA.VI)
                this.setPersonenDatenTORRAREL_VI(personenDatenTorrarel);
            else
                this.setPersonenDatenTORRAREL_PA(personenDatenTorrarel);
        }

        
        /// <summary>
        /// Every field is checked without stopping early. The result is true only when all eleven
        /// advisor, address, contact and registration fields from the user configuration are
        /// non-empty.
        /// </summary>
        public bool checkBeraterdaten()
        {
            bool input = true;
            Common_Core.Model.Beraterdaten.Beraterdaten berater = UserConfigManager.getInstance().getBeraterdaten();

            if (string.IsNullOrEmpty(berater.getBerater().getFirma())) input = false;
            if (string.IsNullOrEmpty(berater.getBerater().getVorname())) input = false;
            if (string.IsNullOrEmpty(berater.getBerater().getName())) input = false;
            if (string.IsNullOrEmpty(berater.getBerater().getAdresse().getStrasse())) input = false;
            if (string.IsNullOrEmpty(berater.getBerater().getAdresse().getHausnummer())) input = false;
            if (string.IsNullOrEmpty(berater.getBerater().getAdresse().getPlz())) input = false;
            if (string.IsNullOrEmpty(berater.getBerater().getAdresse().getOrt())) input = false;
            if (string.IsNullOrEmpty(berater.getBerater().getKontaktdaten().getTelefon1())) input = false;
            if (string.IsNullOrEmpty(berater.getBerater().getKontaktdaten().getFax())) input = false;
            if (string.IsNullOrEmpty(berater.getBerater().getKontaktdaten().getEmail())) input = false;
            if (string.IsNullOrEmpty(berater.getRegisterstelle().getRegistrierungsnummer())) input = false;

            return input;
        }

        public bool checkKundendaten()
        {
            bool input = true;
            if (!this.checkKundendaten(VIPA.VI)) input = false;
            if (this.personenDatenTORRAREL_PA != null)
            {
                if (!this.checkKundendaten(VIPA.PA)) input = false;
            }
            // The shared customer address needs street, postcode and town in addition to the
            // person names.
            if (string.IsNullOrEmpty(base.getKunde().getAdresse().getStrasse())) input = false;
            if (string.IsNullOrEmpty(base.getKunde().getAdresse().getPlz())) input = false;
            if (string.IsNullOrEmpty(base.getKunde().getAdresse().getOrt())) input = false;

            return input;
        }

        /// <summary>
        /// Only first name and surname of the customer's person for vipa are required.
        /// </summary>
        public bool checkKundendaten(VIPA vipa)
        {
            bool input = true;
            if (string.IsNullOrEmpty(base.getKunde().getPerson(vipa).getVorname())) input = false;
            if (string.IsNullOrEmpty(base.getKunde().getPerson(vipa).getName())) input = false;
            return input;
        }

        /// <summary>
        /// The vipa slot must be non-null, because the lookup result is dereferenced.
        /// </summary>
        public int checkVertragsdaten(VIPA vipa)
        {
            return this.checkVertragsdaten(this.getPersonendatenTORRAREL(vipa));
        }

        /// <summary>
        /// Returns the index of the first contract that fails checkVertragsdaten, or -1 when all
        /// pass or the list is empty. With contract 0 valid and contract 1 missing its number, the
        /// result is 1 and later contracts are not examined.
        /// </summary>
        private int checkVertragsdaten(PersonenDatenTORRAREL personenDatenTorrarel)
        {
            int input = -1;

            for (int i = 0; i < personenDatenTorrarel.getVertragsdatenTORRAREL().size(); i++)
            {
                VertragsdatenTORRAREL vertragsdatenTORRAREL = personenDatenTorrarel.getVertragsdatenTORRAREL().get(i);
                if (!this.checkVertragsdaten(vertragsdatenTORRAREL))
                {
                    input = i;
                    break;
                }
            }
            return input;
        }

        /// <summary>
        /// Besides the seven text fields, the payout amount must be positive, so a contract with a
        /// payout of 0 is incomplete.
        /// </summary>
        public bool checkVertragsdaten(VertragsdatenTORRAREL vertragsdatenTorrarel)
        {
            bool input = true;

            if (string.IsNullOrEmpty(vertragsdatenTorrarel.getVorname())) input = false;
            if (string.IsNullOrEmpty(vertragsdatenTorrarel.getName())) input = false;
            if (string.IsNullOrEmpty(vertragsdatenTorrarel.getFirma())) input = false;
            if (string.IsNullOrEmpty(vertragsdatenTorrarel.getStrasse())) input = false;
            if (string.IsNullOrEmpty(vertragsdatenTorrarel.getPLZ())) input = false;
            if (string.IsNullOrEmpty(vertragsdatenTorrarel.getOrt())) input = false;
            if (string.IsNullOrEmpty(vertragsdatenTorrarel.getVertragsnummer())) input = false;
            if (vertragsdatenTorrarel.getAuszahlungssumme() <= 0) input = false;

            return input;
        }

        public override void Kunde_DataChangedEvent()
        {
            base.Kunde_DataChangedEvent();
            // Each customer change re-derives the start date for VI, and for PA when PA data
            // exists.
            this.setVersicherungsbeginn(VIPA.VI);
            if (this.getPersonenDatenTORRAREL_PA() != null)
            {
                this.setVersicherungsbeginn(VIPA.PA);
            }
        }

        private void setVersicherungsbeginn(VIPA vipa)
        {
            // When the start date has been changed by hand, it is only moved forward to the
            // earliest allowed date, never back. Otherwise it is recomputed in full.
            if (this.getPersonendatenTORRAREL(vipa).getVersorgungswegPRIDEREN().isVersicherungsbeginnChanged())
            {
                DateTimeJN versicherungsbeginn = this.getMinVersicherungsbeginn(this.getSpaetestesVertragsablaufdatum(vipa));
                if (versicherungsbeginn.compareDate(this.getPersonendatenTORRAREL(vipa).getVersorgungswegPRIDEREN().getVersicherungsbeginn()) > 0)
                {
                    this.getPersonendatenTORRAREL(vipa).getVersorgungswegPRIDEREN().setVersicherungsbeginn(versicherungsbeginn);
                }
            }
            else
            {
                this.calculateVersicherungsbeginn(vipa);
                // The other person's start is also recomputed when that person exists and its date
                // was not set by hand, because contracts assigned across persons feed both
                // results.
                if (this.getPersonendatenTORRAREL(CommonBaseCalcUtil.invert(vipa)) != null && !this.getPersonendatenTORRAREL(CommonBaseCalcUtil.invert(vipa)).getVersorgungswegPRIDEREN().isVersicherungsbeginnChanged())
                {
                    this.calculateVersicherungsbeginn(CommonBaseCalcUtil.invert(vipa));
                }
            }
        }

        /// <summary>
        /// Picks the start date for vipa from its latest qualifying contract expiry, capped at one
        /// year after the calculation date. Example: an expiry on the 15th of a month gives a
        /// candidate on the 1st of the next month and a minimum on the 16th. The candidate lies
        /// before the cap and is not earlier than the minimum, so it is stored.
        /// </summary>
        private void calculateVersicherungsbeginn(VIPA vipa)
        {
            DateTimeJN spaetestesVertragsablaufdatum = this.getSpaetestesVertragsablaufdatum(vipa);
            DateTimeJN versicherungsbeginnCL;
            DateTimeJN minVersicherungsbeginn = this.getMinVersicherungsbeginn(spaetestesVertragsablaufdatum);
            // getSpaetestesVertragsablaufdatum returns an empty DateTimeJN when no contract
            // qualifies. In that case the candidate is the configured default start derived from
            // the calculation date.
            if (spaetestesVertragsablaufdatum.compareDate(new DateTimeJN()) == 0)
            {
                spaetestesVertragsablaufdatum = DateUtil.getVersicherungsbeginn(AppContextProvider.getApplicationContext().getBerechnungsdatum(),
                                                                               ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(),
                                                                               ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());
                versicherungsbeginnCL = spaetestesVertragsablaufdatum;
            }
            else
            {
                // Otherwise the candidate is the first day of the month after the latest expiry.
                DateTimeJN nextMonth = spaetestesVertragsablaufdatum.addMonths(1);
                versicherungsbeginnCL = new DateTimeJN(nextMonth.getYear(), nextMonth.getMonth(), 1);
            }
            // Upper bound for the start date: one year after the calculation date.
            DateTimeJN minVerscherungsbeginnSyraNor = AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(1);
            if (minVerscherungsbeginnSyraNor.compareDate(versicherungsbeginnCL) > 0)
            {
                // If the minimum (day after expiry, not before the calculation date) falls after
                // the candidate, the configured default replaces it.
                if (minVersicherungsbeginn.compareDate(versicherungsbeginnCL) > 0)
                    this.getPersonendatenTORRAREL(vipa).getVersorgungswegPRIDEREN().setVersicherungsbeginn(DateUtil.getVersicherungsbeginn(AppContextProvider.getApplicationContext().getBerechnungsdatum(),
                                                                                                                                   ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(),
                                                                                                                                   ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth()));
                else
                    this.getPersonendatenTORRAREL(vipa).getVersorgungswegPRIDEREN().setVersicherungsbeginn(versicherungsbeginnCL);
            }
            else if (minVersicherungsbeginn.compareDate(minVerscherungsbeginnSyraNor) > 0)
            {
                // When the candidate reaches the one-year cap and the minimum lies beyond it too,
                // the configured default is used. Otherwise the cap itself becomes the start date.
                this.getPersonendatenTORRAREL(vipa).getVersorgungswegPRIDEREN().setVersicherungsbeginn(DateUtil.getVersicherungsbeginn(AppContextProvider.getApplicationContext().getBerechnungsdatum(),
                                                                                                                               ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(),
                                                                                                                               ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth()));
            }
            else
                this.getPersonendatenTORRAREL(vipa).getVersorgungswegPRIDEREN().setVersicherungsbeginn(minVerscherungsbeginnSyraNor);
        }

        /// <summary>
        /// Returns the day after the given expiry, but never a date before the calculation date.
        /// The empty sentinel also yields the calculation date.
        /// </summary>
        public DateTimeJN getMinVersicherungsbeginn(DateTimeJN spaetestesVertragsablaufdatum)
        {
            DateTimeJN dateTimeJN = spaetestesVertragsablaufdatum.addDays(1);
            if (spaetestesVertragsablaufdatum.compareDate(new DateTimeJN()) == 0)
            {
                dateTimeJN = AppContextProvider.getApplicationContext().getBerechnungsdatum();
            }
            if (AppContextProvider.getApplicationContext().getBerechnungsdatum().compareDate(dateTimeJN) > 0)
            {
                dateTimeJN = AppContextProvider.getApplicationContext().getBerechnungsdatum();
            }
            return dateTimeJN;
        }

        /// <summary>
        /// Latest expiry among contracts assigned to vipa, searched in vipa's own list and in the
        /// other person's list when it exists. Contracts expiring more than one year after the
        /// calculation date are ignored. When none qualify, the result stays an empty DateTimeJN.
        /// </summary>
        public DateTimeJN getSpaetestesVertragsablaufdatum(VIPA vipa)
        {
            DateTimeJN spaetestesVertragsablaufdatum = new DateTimeJN();
            spaetestesVertragsablaufdatum = this.getSpaetestesVertragsablaufdatum(spaetestesVertragsablaufdatum, vipa, vipa);
            if (this.getPersonendatenTORRAREL(CommonBaseCalcUtil.invert(vipa)) != null)
            {
                spaetestesVertragsablaufdatum = this.getSpaetestesVertragsablaufdatum(spaetestesVertragsablaufdatum, CommonBaseCalcUtil.invert(vipa), vipa);
            }
            return spaetestesVertragsablaufdatum;
        }

        /// <summary>
        /// Threads the running maximum through, replacing it only with a later expiry that is still
        /// within one year of the calculation date and whose contract is assigned to vipaZuordnung.
        /// </summary>
        private DateTimeJN getSpaetestesVertragsablaufdatum(DateTimeJN spaetestesVertragsablaufdatum, VIPA vipaVertragsdaten, VIPA vipaZuordnung)
        {
            foreach (VertragsdatenTORRAREL vertrag in this.getPersonendatenTORRAREL(vipaVertragsdaten).getVertragsdatenTORRAREL())
            {
                if (vertrag.getZuordnung() == vipaZuordnung && vertrag.getVertragsablaufdatum().compareDate(spaetestesVertragsablaufdatum) > 0 && vertrag.getVertragsablaufdatum().compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(1)) <= 0)
                {
                    spaetestesVertragsablaufdatum = vertrag.getVertragsablaufdatum();
                }
            }
            return spaetestesVertragsablaufdatum;
        }

        
        /// <summary>
        /// Sums the payouts of contracts assigned to vipa that expire within a year of the
        /// calculation date, from both persons' lists. It then derives the investment amount and
        /// percentage. Example: a sum of 10000 with a hand-set amount of 4000 keeps 4000 and gives
        /// a percentage of 0.4. A hand-set 12000 is cut to 10000, giving 1.
        /// </summary>
        public void calculate(VIPA vipa)
        {
            decimal input = 0;
            foreach (VertragsdatenTORRAREL vertrag in this.getPersonendatenTORRAREL(vipa).getVertragsdatenTORRAREL())
            {
                if (vertrag.getZuordnung() == vipa && vertrag.getVertragsablaufdatum().compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(1)) <= 0)
                {
                    input += vertrag.getAuszahlungssumme();
                }
            }
            if (this.getPersonendatenTORRAREL(CommonBaseCalcUtil.invert(vipa)) != null)
            {
                foreach (VertragsdatenTORRAREL vertrag in this.getPersonendatenTORRAREL(CommonBaseCalcUtil.invert(vipa)).getVertragsdatenTORRAREL())
                {
                    if (vertrag.getZuordnung() == vipa && vertrag.getVertragsablaufdatum().compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(1)) <= 0)
                    {
                        input += vertrag.getAuszahlungssumme();
                    }
                }
            }
            this.getPersonendatenTORRAREL(vipa).setAuszahlungssumme(input);
            // In percentage mode the stored percentage drives the amount. Otherwise the amount
            // drives the percentage.
            if (this.getPersonendatenTORRAREL(vipa).isBerechnungInProzent())
            {
                this.getPersonendatenTORRAREL(vipa).getVersorgungswegPRIDEREN().setAnlagebetrag(input * this.getPersonendatenTORRAREL(vipa).getProzentAuszahlungssumme());
            }
            else
            {
                // An amount larger than the available sum, or one not changed by hand, is reset to
                // the sum.
                if (this.getPersonendatenTORRAREL(vipa).getVersorgungswegPRIDEREN().getAnlagebetrag() > input || !this.getPersonendatenTORRAREL(vipa).isAnlageBetragChanged())
                {
                    this.getPersonendatenTORRAREL(vipa).getVersorgungswegPRIDEREN().setAnlagebetrag(input);
                }
                // A zero sum would make the decimal division throw, so the percentage is set to 0
                // instead.
                if (input != 0)
                {
                    this.getPersonendatenTORRAREL(vipa).setProzentAuszahlungssumme(this.getPersonendatenTORRAREL(vipa).getVersorgungswegPRIDEREN().getAnlagebetrag() / input);
                }
                else
                {
                    this.getPersonendatenTORRAREL(vipa).setProzentAuszahlungssumme(0);
                }
            }
        }


        #region Properties

        /// <summary>
        /// Property wrappers over the same fields as the get/set methods, with no extra logic.
        /// </summary>
        public PersonenDatenTORRAREL PersonenDatenTORRAREL_VI
        {
            get { return this.getPersonenDatenTORRAREL_VI(); }
            set { this.setPersonenDatenTORRAREL_VI(value); }
        }

        public PersonenDatenTORRAREL PersonenDatenTORRAREL_PA
        {
            get { return this.getPersonenDatenTORRAREL_PA(); }
            set { this.setPersonenDatenTORRAREL_PA(value); }
        }

        #endregion

    }
}
