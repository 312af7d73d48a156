/*
 * Prepares the yearly input for the tax-savings calculation. For each year from the calculation
 * date's year up to (excluding) VI's pension-start year, it runs the social-insurance calculation
 * for VI and, if married, for PA. It records their GKV-liable income in the person adapters and
 * then runs VorsorgeaufwendungenService with those results. The four expense lists receive one
 * entry per year in the same order. The scenario flags can be forced to true with
 * berechneMaxGesamtErsparnis.
 */
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Adapter.Sozialversicherung;
using ZaldeNor.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_Core.Util;

namespace Common_Core.Model.Adapter.Steuerersparnis.Input
{
    public class InputSteuerersparnis : IInputSteuerersparnis
    {
        private readonly Kundendaten.Kunde kunde;

        /// <summary>
        /// When true, every isBeruecksichtigung… check returns true and ignores the scenario's
        /// settings.
        /// </summary>
        private readonly bool berechneMaxGesamtErsparnis;

        private readonly InputPersonSteuerersparnis inputPersonSteuerersparnisVI;
        private readonly InputPersonSteuerersparnis inputPersonSteuerersparnisPA;

        private readonly IListJN<BetragDatum> altersVorsorgeaufwendungen;
        private readonly IListJN<BetragDatum> vorsorgeaufwendungenAltEinkG;
        private readonly IListJN<BetragDatum> vorsorgeaufwendungenGuenstigerpruefungAlt;
        private readonly IListJN<BetragDatum> vorsorgeaufwendungenBEntlG;
        private readonly decimal grenzSteuersatzGesamtHeute;

        public InputSteuerersparnis(Kundendaten.Kunde kunde1) : this(kunde1, false, false) { }
        public InputSteuerersparnis(Kundendaten.Kunde kunde1, bool onlyOneYear) : this(kunde1, onlyOneYear, false) { }

        public InputSteuerersparnis(Kundendaten.Kunde kunde1, bool onlyOneYear, bool berechneMaxGesamtErsparnis1)
        {
            this.kunde = kunde1;
            this.berechneMaxGesamtErsparnis = berechneMaxGesamtErsparnis1;

            this.altersVorsorgeaufwendungen = new ListJN<BetragDatum>();
            this.vorsorgeaufwendungenAltEinkG = new ListJN<BetragDatum>();
            this.vorsorgeaufwendungenGuenstigerpruefungAlt = new ListJN<BetragDatum>();
            this.vorsorgeaufwendungenBEntlG = new ListJN<BetragDatum>();

            // If VI's pension starts in or before the calculation year, the loop does not run and
            // every list stays empty.
            int startYear = Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();
            int endYear = kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear();
            if (onlyOneYear)
            {
                // The end year is exclusive, so with calculation year Y the loop runs exactly
                // once, for Y.
                endYear = startYear + 1;
            }
            this.inputPersonSteuerersparnisVI = new InputPersonSteuerersparnis(kunde, VIPA.VI);
            if (kunde.isVerheiratet())
            {
                // Without a marriage the PA adapter stays null, and getPersonPA returns null.
                this.inputPersonSteuerersparnisPA = new InputPersonSteuerersparnis(kunde, VIPA.PA);
            }

            for (int year = startYear; year < endYear; year++)
            {
                IInputSozialversicherung inputGkvVI = new InputSozialversicherung(kunde, VIPA.VI, year);
                SozialversicherungService gkvVI = new SozialversicherungService(inputGkvVI);
                // The social-insurance result's gross employee amount is multiplied by 12 and
                // stored for the person with the loop year.
                inputPersonSteuerersparnisVI.getEinnahmenPflichtGesetzlichKrankenversichert().add(new BetragDatum(gkvVI.getOutputGKV().getBruttoAN() * 12, year));

                // This stays null for an unmarried customer and is passed as null to
                // VorsorgeaufwendungenService.
                SozialversicherungService gkvPA = null;
                if (kunde.isVerheiratet())
                {
                    IInputSozialversicherung inputGkvPA = new InputSozialversicherung(kunde, VIPA.PA, year);
                    gkvPA = new SozialversicherungService(inputGkvPA);
                    inputPersonSteuerersparnisPA.getEinnahmenPflichtGesetzlichKrankenversichert().add(new BetragDatum(gkvPA.getOutputGKV().getBruttoAN() * 12, year));
                }
                // Uses the realerBEntlGBeitrag contributions and the MAX variant, together with
                // this year's GKV results for both persons.
                OutputVorsorgeaufwendungen outputVorsorgeaufwendungen = VorsorgeaufwendungenService.getVorsorgeaufwendungen(kunde, year, VorsorgeaufwendungenBeitraege.realerBEntlGBeitrag, VorsorgeaufwendungenVarianten.MAX, gkvVI, gkvPA);

                // Each of these four lists gets one entry per loop year, so entries at the same
                // index refer to the same year.
                altersVorsorgeaufwendungen.add(new BetragDatum(outputVorsorgeaufwendungen.getOutputVorsorgeaufwendungen2010().getAbzugsfaehigeAltersvorsorgeAufwendungen2010(), year));
                vorsorgeaufwendungenAltEinkG.add(new BetragDatum(outputVorsorgeaufwendungen.getOutputVorsorgeaufwendungen2009().getIngesamtAbzugsfaehig2009(), year));
                vorsorgeaufwendungenGuenstigerpruefungAlt.add(new BetragDatum(outputVorsorgeaufwendungen.getIngesamtAbzugsfaehig2004(), year));
                vorsorgeaufwendungenBEntlG.add(new BetragDatum(outputVorsorgeaufwendungen.getOutputVorsorgeaufwendungen2010().getIngesamtAbzugsfaehig2010(), year));
            }
            // Calculated once, after the loop, and independent of the year range.
            this.grenzSteuersatzGesamtHeute = SteuerUtil.getGrenzsteuersatzGesamtHeute(kunde);
        }

        #region IInputSteuerersparnis Member

        public IListJN<BetragDatum> getAltersVorsorgeaufwendungen()
        {
            return this.altersVorsorgeaufwendungen;
        }

        public IListJN<BetragDatum> getVorsorgeaufwendungenAltEinkG()
        {
            return this.vorsorgeaufwendungenAltEinkG;
        }

        public IListJN<BetragDatum> getVorsorgeaufwendungenGuenstigerpruefungAlt()
        {
            return this.vorsorgeaufwendungenGuenstigerpruefungAlt;
        }

        public decimal getGrenzsteuersatzGesamtHeute()
        {
            return this.grenzSteuersatzGesamtHeute;
        }

        public bool isBeruecksichtigungBelastungErhoehungGKV()
        {
            if (berechneMaxGesamtErsparnis)
            {
                return true;
            }
            return kunde.getSzenario().getSteuerErsparnis().isBeruecksichtigungBelastungErhoehungGKV();
        }

        public bool isVerheiratet()
        {
            return kunde.isVerheiratet();
        }

        public decimal getErhoehungsfaktorGKV()
        {
            // A fixed factor that does not depend on the customer or the scenario.
            return 0.003m;
        }

        public bool isBeruecksichtigungSteuerersparnisKVPVBeitraege()
        {
            if (berechneMaxGesamtErsparnis)
            {
                return true;
            }
            return kunde.getSzenario().getSteuerErsparnis().isBeruecksichtigungSteuerersparnisKVPVBeitraege();
        }

        public IListJN<BetragDatum> getVorsorgeaufwendungenBEntlG()
        {
            return this.vorsorgeaufwendungenBEntlG;
        }

        public bool isBeruecksichtigungSteuerersparnisAltEinkG()
        {
            if (berechneMaxGesamtErsparnis)
            {
                return true;
            }
            return kunde.getSzenario().getSteuerErsparnis().isBeruecksichtigungSteuerersparnisAltEinkG();
        }

        public IInputPersonSteuerersparnis getPersonVI()
        {
            return inputPersonSteuerersparnisVI;
        }

        public IInputPersonSteuerersparnis getPersonPA()
        {
            return inputPersonSteuerersparnisPA;
        }

        /// <summary>
        /// The same calculation date whose year starts the yearly loop, read again from the
        /// application context on each call.
        /// </summary>
        public EvraRia.Util.DateTimeJN getStartDatum()
        {
            return Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum();
        }

        #endregion
    }
}
