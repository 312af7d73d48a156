/*
 * Builds the input for a basic pension (Basisrente) and runs it through
 * RentenRechner.getBasisrente. It also derives the yearly maximum-fundable and deductible
 * contribution amounts from VorsorgeaufwendungenService. berechneBasisrente builds the input
 * through fillBasisRenteInput, which fills the base data and then walks each year from the
 * calculation date to the person's death year. In each year it records health-insurance status,
 * and in the pension-start year the social-insurance rates. In the contribution years it records
 * the tax-relevant contribution amounts. berechneNettobeitrag reuses berechneBasisrente with
 * mostly zero parameters to read a net contribution. All calculations read the customer through
 * getKunde().
 */
using System;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Calc_Mapper;
using Common_Core.Model.Adapter.Sozialversicherung;
using EvraRia.Util;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using ZaldeNor.Zeitdaten.Output;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using Common_Base_Calc.Exceptions;
using ZaldeNor.Calc_Renten.OutPut;
using ZaldeNor.Zeitdaten.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_Base.Application;
using Common_Base.Config;
using Common_Core.Util;
using Common_Base_Calc.Util;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Types;

namespace Common_Core.Model.Calc_Mapper
{
    /// <summary>
    /// Serves as the mapper for the Ruerup pension path through the ZaldeNor IVersorgungswegRuerup
    /// interface; the methods keep no state of their own beyond what getKunde() returns.
    /// </summary>
    [Serializable]
    public class Calc_VersorgungswegBasisrente_Mapper : Calc_VersorgungswegBase_Mapper, ZaldeNor.Calc_Base_Versorgungswege.IVersorgungswegRuerup
    {
        /// <summary>
        /// Rejects the partner of an unmarried customer before any input is built. Several
        /// parameters, such as produktVariante, beitragsvariante, anteilFentatiaFonds, berechneOBVARA,
        /// customerParameter and the VALBEREL arguments, are not read in this method.
        /// </summary>
        public virtual VersorgungswegeOutput berechneBasisrente(VIPA vipa, Betrag sparleistung, decimal zinsAnsparphase, decimal zinsLeistungsphase,
                                            decimal rentensteigerung, int rentensteigerungsfreieJahre,
                                            DateTimeJN rentenbeginnjahr, bool bruttorenteIstBekannt, decimal bruttorenteBekanntRentenbeginnjahr,
                                            bool kapitalwertRentenBeginnjahrIstBekannt, decimal kapitalwertRentenBeginnjahrBekannt, decimal verwaltungskostenSatz,
                                            decimal abschlusskostenSatz, int anzahlVerteiljahre, Zahlungsweise zahlungsweise, decimal ausgabeaufschlagSatz,
                                            ProduktVariante? produktVariante, int beitragsZahlungsdauer, decimal einmalbeitrag,
                                            Beitragsvariante beitragsvariante, decimal anteilFentatiaFonds, bool fentatiaAnteilVorhanden, bool berechneOBVARA, 
                                            DateTimeJN versicherungsbeginn, object customerParameter, bool beitragsZahlungsdauerKuerzen,
                                            SetzungAnsparjahre setzungsansparjahre, IOutputZeitdaten zeitdatenAnsparphase,
                                            bool sparleistungFuerAlleJahreGegeben, IListJN<BetragDatum> sparleistungAlleJahre,
                                            bool berechneMitZukuenftigeErsparnisAltEinkG,
                                            decimal gesamtersparnis, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz,
                                            decimal gesamtErsparnisSchnitt, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, string fendeDorCode,
                                            MapJN<string,int> valberelCustomFonds, bool veryDirtyHackVALBEREL)
        {
            // The check uses getKunde().isVerheiratet(), so the same VIPA.PARTNER call succeeds
            // for a married customer and throws InvalidInputException otherwise.
            if (!getKunde().isVerheiratet() && vipa == VIPA.PARTNER)
            {
                throw new InvalidInputException("Eingabefehler in Calc_VersorgungswegBase_Mapper.fillVersorgungswegeInput: VIPA.PARTNER übergeben, obwohl Kunde ledig!");
            }

            // Created per call and passed into fillBasisRenteInput, which fills it in place and
            // returns the same instance.
            VersorgungswegeInput inputBasisrente = new VersorgungswegeInput();

            //Set Rententyp
            inputBasisrente.setRententyp(Rententyp.NULL);

            // berechnungMaxFoerderung is passed as a fixed false, so this path never requests the
            // maximum-funding calculation.
            inputBasisrente = fillBasisRenteInput(vipa, sparleistung, zinsAnsparphase, zinsLeistungsphase,
                rentensteigerung, rentensteigerungsfreieJahre, inputBasisrente, rentenbeginnjahr, bruttorenteIstBekannt,
                bruttorenteBekanntRentenbeginnjahr, kapitalwertRentenBeginnjahrIstBekannt, kapitalwertRentenBeginnjahrBekannt,
                verwaltungskostenSatz, abschlusskostenSatz, anzahlVerteiljahre, zahlungsweise, ausgabeaufschlagSatz,
                false, einmalbeitrag, beitragsZahlungsdauer, versicherungsbeginn, setzungsansparjahre, zeitdatenAnsparphase,
                sparleistungFuerAlleJahreGegeben, sparleistungAlleJahre, berechneMitZukuenftigeErsparnisAltEinkG,
                gesamtersparnis, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt, steuerersparnisAlterseinkuenftegesetzSchnitt);

            // The calculator receives the input only after all per-year lists have been filled,
            // since it reads them from the input.
            return RentenRechner.getBasisrente(inputBasisrente);
        }

        /// <summary>
        /// Gives the remaining maximum basic-pension contribution of the year from the 2010 part of
        /// the customer's Vorsorgeaufwendungen; fillBasisRenteInput stores the same value per year
        /// in SparleistungMaximalFoerderbarBasisrente.
        /// </summary>
        public decimal berechneSparleistungMaximalFoerderbar(int jahr)
        {
            OutputVorsorgeaufwendungen vorsorgeaufwandungen = VorsorgeaufwendungenService.getVorsorgeaufwendungen(getKunde(), jahr);
            return vorsorgeaufwandungen.getOutputVorsorgeaufwendungen2010().getVerbleibenderhoechstBeitragBasisrente2010();
        }

        /// <summary>
        /// Runs a full basic-pension calculation for the customer with zero interest, costs and
        /// increases and returns the net contribution of the first savings-phase entry.
        /// </summary>
        public decimal berechneNettobeitrag(Betrag sparleistung, DateTimeJN rentenbeginnJahr, decimal einmalbeitrag, Beitragsvariante beitragsvariante,
            DateTimeJN versicherungsbeginn, bool berechneMitZukuenftigeErsparnisAltEinkG)
        {

            // Counts both end years, e.g. start 2025 and pension start 2050 give 2050 - 2025 + 1 =
            // 26 contribution years.
            int beitragszahlungsdauer = rentenbeginnJahr.getYear() - versicherungsbeginn.getYear() + 1;
            // The time data runs from contract start to pension start with yearly payment and
            // includes years before the calculation date.
            IInputZeitdaten inputZeitdaten = new InputZeitdaten(versicherungsbeginn, rentenbeginnJahr,
                                                                SetzungAnsparjahre.SETZUNGSANSPARJAHRE_ALSO_DIE_VERGANGENHEIT,
                                                                Zahlungsweise.Jaehrlich);
            // The service's output is passed as zeitdatenAnsparphase below, so the savings phase
            // of this calculation follows this time data.
            ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);
            // Passes VIPA.KUNDE, 5 for anzahlVerteiljahre and the payment frequency from the
            // application settings, while the time data above was built with yearly payment. No
            // per-year contribution list is given, so the flat sparleistung applies.
            VersorgungswegeOutput inputBasisrente = this.berechneBasisrente(VIPA.KUNDE, sparleistung, 0, 0, 0, 0,
                rentenbeginnJahr, false, 0, false, 0, 0, 0, 5,
                ConfigManager.getInstance().getApplicationSettings().getZahlungsweise(), 0, ProduktVariante.BASISRENTE, beitragszahlungsdauer,
                einmalbeitrag, beitragsvariante, 0, false, false, versicherungsbeginn, null, false, SetzungAnsparjahre.SETZUNGSANSPARJAHRE_ALSO_DIE_VERGANGENHEIT,
                zeitdatenService.getOutputZeitdaten(), false, new ListJN<BetragDatum>(), berechneMitZukuenftigeErsparnisAltEinkG,
                0, new ListJN<BetragDatum>(), 0, 0, string.Empty, null, false);

            // An empty savings phase, e.g. when no contribution year results, gives 0 instead of
            // an index error.
            if (inputBasisrente.getVersorgungGesamt().getAnsparphase().size() > 0)
            {
                // Only the first savings-phase entry is read, so later years' net contributions do
                // not affect the result.
                return inputBasisrente.getVersorgungGesamt().getAnsparphase().get(0).getNettobeitrag();
            }
            else
            {
                return 0;
            }
        }

        /// <summary>
        /// Fills the base data, then the per-person social-insurance and tax-relief lists, then the
        /// optional future AltEinkG savings and finally the configured cap flag. The order matters
        /// because the year loop reads the pension start date from the person data filled by the
        /// base step.
        /// </summary>
        protected VersorgungswegeInput fillBasisRenteInput(VIPA vipa, Betrag sparleistung, decimal zinsAnsparphase, decimal zinsLeistungsphase,
                                            decimal rentensteigerung, int rentensteigerungsfreieJahre,
                                            VersorgungswegeInput input, DateTimeJN rentenbeginnjahr, bool bruttorenteIstBekannt, decimal bruttorenteBekanntRentenbeginnjahr,
                                            bool kapitalwertRentenBeginnjahrIstBekannt, decimal kapitalwertRentenBeginnjahrBekannt, decimal verwaltungskostenSatz,
                                            decimal abschlusskostenSatz, int anzahlVerteiljahre, Zahlungsweise zahlungsweise, decimal ausgabeaufschlagSatz,
                                            bool berechnungMaxFoerderung, decimal einmalbeitrag, int beitragsZahlungsdauer, DateTimeJN versicherungsbeginn, 
                                            SetzungAnsparjahre setzungsansparjahre, IOutputZeitdaten zeitdatenAnsparphase,
                                            bool sparleistungFuerAlleJahreGegeben, IListJN<BetragDatum> sparleistungAlleJahre, bool berechneMitZukuenftigeErsparnisAltEinkG,
                                            decimal gesamtersparnis, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt, 
                                            decimal steuerersparnisAlterseinkuenftegesetzSchnitt)
        {
            // Sets the type to NULL here as well, so the input has the same type whether it comes
            // from berechneBasisrente or from another caller of this protected method.
            input.setRententyp(Rententyp.NULL);
            // Passes the caller's rentensteigerungsfreieJahre and bruttorente values, unlike the
            // Kapitalprodukte mapper, which fixes them.
            this.fillVersorgungswegeInput(vipa, sparleistung, zinsAnsparphase, zinsLeistungsphase,
                                rentensteigerung, rentensteigerungsfreieJahre, input, rentenbeginnjahr, versicherungsbeginn,
                                false/*relevant nur für KLV, werden hier nicht berechnet*/,
                                sparleistungAlleJahre, sparleistungFuerAlleJahreGegeben, bruttorenteIstBekannt,
                                bruttorenteBekanntRentenbeginnjahr, kapitalwertRentenBeginnjahrIstBekannt, kapitalwertRentenBeginnjahrBekannt, verwaltungskostenSatz,
                                abschlusskostenSatz, anzahlVerteiljahre, zahlungsweise, ausgabeaufschlagSatz,
                                einmalbeitrag, beitragsZahlungsdauer, 
                                setzungsansparjahre, zeitdatenAnsparphase, gesamtersparnis,
                                steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt, steuerersparnisAlterseinkuenftegesetzSchnitt);

            // Takes the contribution period from the first and last per-year entries when a
            // non-empty list is given, and otherwise from sparleistung. For entries dated 2025 to
            // 2040 the range is 2025 to 2040. The list is expected in date order, since only its
            // ends are read.
            int startjahr = sparleistungFuerAlleJahreGegeben && sparleistungAlleJahre.size() > 0 ? sparleistungAlleJahre.get(0).getDatum().getYear() : sparleistung.getStartJahr();
            int endjahr = sparleistungFuerAlleJahreGegeben && sparleistungAlleJahre.size() > 0 ? sparleistungAlleJahre.get(sparleistungAlleJahre.size() - 1).getDatum().getYear() : sparleistung.getEndeJahr();

            // The lists below are filled on this person object, so only the data of the person
            // selected by vipa is changed.
            ZaldeNor.Calc_Base_Versorgungswege.Input.Types.Personen person = input.getPersonendaten(vipa);
            // Clearing first keeps a repeated fill of the same input from appending a second set
            // of yearly entries.
            person.getStatusGesetzlicheKrankenversicherungList().clear();
            person.getSummeBAVRentenBestand().clear();
            person.getFreibetragKV_BAVRente().clear();
            person.getFreigrenzePV_BAVRente().clear();

            // Runs from the calculation date's year up to but not including the person's death
            // year. If the death year is not later than the calculation year, no entries are added
            // at all.
            for (int i = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();
                i < getKunde().getGrunddatenOutputs().getTodesDatum(vipa).getYear(); i++)
            {
                InputSozialversicherung inputSozialversicherung = null;
                // Only the pension-start year builds its social-insurance input with the
                // contribution plus single premium and sets the rates. So the BAV lists get at
                // most one entry, and none if that year lies outside the loop range.
                if (i == person.getRentenbeginnDatum().getYear())
                {
                    inputSozialversicherung = new InputSozialversicherung(getKunde(), vipa, i, sparleistung.getBetragswert() + einmalbeitrag);
                    person.setVollerSatzKrankenPflegeversicherung_Ermaessigt(SozialversicherungsUtil.getBeitragssatzGesamtKVPV_Ermaessigt(inputSozialversicherung));
                    person.setVollerSatzKrankenversicherung_Ermaessigt(SozialversicherungsUtil.getBeitragssatzGesamtKV_Ermaessigt(inputSozialversicherung));
                    person.setVollerSatzPflegeversicherung_Ermaessigt(SozialversicherungsUtil.getBeitragssatzGesamtPV_Ermaessigt(inputSozialversicherung));

                    person.setVollerSatzKrankenPflegeversicherung(SozialversicherungsUtil.getBeitragssatzGesamtKVPV(inputSozialversicherung));
                    person.setVollerSatzKrankenversicherung(SozialversicherungsUtil.getBeitragssatzGesamtKV(inputSozialversicherung));
                    person.setVollerSatzPflegeversicherung(SozialversicherungsUtil.getBeitragssatzGesamtPV(inputSozialversicherung));
                    // The bAV pension stock comes from the customer's Versorgungssituation for
                    // this person, with the pension-start year and the current year as arguments.
                    person.getSummeBAVRentenBestand().add(new BetragDatum(VersorgungswegBestandHelper.getSummeBAVRentenBestand(getKunde().getVersorgungssituation(), vipa, rentenbeginnjahr.getYear(), i), i));
                    person.getFreibetragKV_BAVRente().add(new BetragDatum(SozialversicherungsUtil.getFreibetragKV_BAVRente(inputSozialversicherung), i));
                    person.getFreigrenzePV_BAVRente().add(new BetragDatum(SozialversicherungsUtil.getFreigrenzePV_BAVRente(inputSozialversicherung), i));
                }
                else
                {
                    // All other years use the social-insurance input without an amount.
                    inputSozialversicherung = new InputSozialversicherung(getKunde(), vipa, i);
                }
                // Built every year because the health-insurance status is needed for every year,
                // while the service itself is used only in contribution years below.
                SozialversicherungService sozialversicherungService = new SozialversicherungService(inputSozialversicherung);
                // One status entry per loop year, so this list spans the whole range from
                // calculation year to death year.
                person.getStatusGesetzlicheKrankenversicherungList().add(new StatusGKV(i, inputSozialversicherung.getInputGKV().getVersicherungsstatus()));

                // Contribution-relief values are recorded only in the contribution period found
                // above, e.g. 2025 to 2040.
                if (i >= startjahr && i <= endjahr)
                {
                    SozialversicherungService sozialversicherungService2 = null;
                    // For a single customer the second service stays null and is passed as null to
                    // the Vorsorgeaufwendungen calculation.
                    if (getKunde().isVerheiratet())
                    {
                        // Built for CommonUtils.invert(vipa) in the same year, so both persons'
                        // social-insurance data enter the joint calculation.
                        IInputSozialversicherung inputSozialversicherung2 = new InputSozialversicherung(getKunde(), CommonUtils.invert(vipa), i);
                        sozialversicherungService2 = new SozialversicherungService(inputSozialversicherung2);
                    }

                    // The year's contribution comes from the per-year list when one is given,
                    // otherwise from the flat sparleistung.
                    Betrag sparleistungFuerWert = getSparleistungBasisrenteFuerVorsorgeaufwendungen(i, versicherungsbeginn,
                        sparleistung, sparleistungFuerAlleJahreGegeben, sparleistungAlleJahre);
                    // Computes the Vorsorgeaufwendungen for the year including this basic-pension
                    // contribution, counted as actual retirement-provision expenses.
                    OutputVorsorgeaufwendungen vorsorgeaufwendungenMit = VorsorgeaufwendungenService.getVorsorgeaufwendungen(
                        getKunde(), i, VorsorgeaufwendungenBeitraege.MIT_BASISRENTABEITRAG, VorsorgeaufwendungenVarianten.TATSAECHLICHE_ALTERSVORSORGEAUFWENDUNGEN,
                        sparleistungFuerWert, sozialversicherungService, sozialversicherungService2);

                    // The same year without the contribution, which also supplies the remaining
                    // maximum amount.
                    OutputVorsorgeaufwendungen vorsorgeaufwendungenVerbleibend = VorsorgeaufwendungenService.getVorsorgeaufwendungen(getKunde(), i);
                    input.getSparleistungMaximalFoerderbarBasisrente().add(new BetragDatum(vorsorgeaufwendungenVerbleibend.getOutputVorsorgeaufwendungen2010().getVerbleibenderhoechstBeitragBasisrente2010(), i));
                    // Difference of the two results, e.g. 30,000 with and 26,000 without gives
                    // 4,000 deductible for that year.
                    input.getSparleistungAbzugsgfaehigBasisrente().add(new BetragDatum(vorsorgeaufwendungenMit.getVorsorgeaufwendungen() - vorsorgeaufwendungenVerbleibend.getVorsorgeaufwendungen(), i));
                }
            }


            // Only the customer's own record receives the future AltEinkG savings; for
            // VIPA.PARTNER it is left as the base step set it.
            if (berechneMitZukuenftigeErsparnisAltEinkG && vipa == VIPA.KUNDE)
            {
                IListJN<BetragDatum> zEinkGueber = getZukuenftigeErsparnisAltEinkGAlleJahre(
                    sparleistung, sparleistungFuerAlleJahreGegeben, sparleistungAlleJahre, berechneMitZukuenftigeErsparnisAltEinkG);
                input.getPersonendaten(vipa).setZukuenftigeErsparnisAltEinkG(zEinkGueber);
            }

            // The cap on contributions at the maximum amount comes from the application settings,
            // not from an argument.
            input.setBeschraenkungSparleistungAufHoechstbeitrag(ConfigManager.getInstance().getApplicationSettings().isBeschraenkungSparleistungAufHoechstbeitrag());

            return input;
        }

        /// <summary>
        /// Returns null when the flag is false. Otherwise it returns the per-year savings from
        /// ZukuenftigeErsparnisAltEinkGService, fed with the per-year list or with the flat
        /// contribution.
        /// </summary>
        protected IListJN<BetragDatum> getZukuenftigeErsparnisAltEinkGAlleJahre(Betrag sparleistung, bool sparleistungFuerAlleJahreGegeben, 
            IListJN<BetragDatum> sparleistungAlleJahre, bool berechneMitZukuenftigeErsparnisAltEinkG)
        {
            IListJN<Common_Base_Calc.Types.Finance.BetragDatum> zukuenftigeErsparnisAltEinkGAlleJahre = null;
            if (berechneMitZukuenftigeErsparnisAltEinkG)
            {
                Common_Core.Model.Adapter.ZukuenftigeErsparnisAltEinkG.InputZukuenftigeErsparnisAltEinkG inputZukuenftigeErsparnisAltEinkG;
                // The per-year list wins over the flat contribution whenever
                // sparleistungFuerAlleJahreGegeben is true, even if the list is empty.
                if (sparleistungFuerAlleJahreGegeben)
                {
                    inputZukuenftigeErsparnisAltEinkG = new Common_Core.Model.Adapter.ZukuenftigeErsparnisAltEinkG.InputZukuenftigeErsparnisAltEinkG(
                        getKunde(),
                        sparleistungAlleJahre);

                }
                else
                {
                    inputZukuenftigeErsparnisAltEinkG = new Common_Core.Model.Adapter.ZukuenftigeErsparnisAltEinkG.InputZukuenftigeErsparnisAltEinkG(
                        getKunde(),
                        sparleistung);
                }
                Common_Core.Model.Adapter.ZukuenftigeErsparnisAltEinkG.ZukuenftigeErsparnisAltEinkGService zukuenftigeErsparnisAltEinkG =
                    new Common_Core.Model.Adapter.ZukuenftigeErsparnisAltEinkG.ZukuenftigeErsparnisAltEinkGService(inputZukuenftigeErsparnisAltEinkG);

                // Only the per-year savings list is taken from the service output.
                zukuenftigeErsparnisAltEinkGAlleJahre = zukuenftigeErsparnisAltEinkG.getOutput().getErsparnisAltEinkGAlleJahre();
            }
            return zukuenftigeErsparnisAltEinkGAlleJahre;
        }


        /// <summary>
        /// Without a per-year list, returns the given sparleistung unchanged. With one, it sets the
        /// amount to the list value for jahr, increase and single premium to 0 and 12 months in the
        /// last year. It takes start and end from the first and last entries, so the list must be
        /// non-empty here. For 2025 to 2040 the duration is 2040 - 2025 + 1 = 16.
        /// </summary>
        protected Betrag getSparleistungBasisrenteFuerVorsorgeaufwendungen(int jahr, DateTimeJN versicherungsbeginn, Betrag sparleistung, 
            bool sparleistungFuerAlleJahreGegeben, IListJN<BetragDatum> sparleistungAlleJahre)
        {
            Betrag sparleistungFuerVorsorgeaufwendungen = sparleistung;
            if (sparleistungFuerAlleJahreGegeben)
            {
                int startjahr = sparleistungAlleJahre.get(0).getDatum().getYear();
                int endjahr = sparleistungAlleJahre.get(sparleistungAlleJahre.size() - 1).getDatum().getYear();
                // ListHelper.getJahresWertBetragDatum picks the list value for the requested year;
                // the other fields are reset so that only that single yearly amount is counted.
                sparleistungFuerVorsorgeaufwendungen.setBetragswert(ListHelper.getJahresWertBetragDatum(sparleistungAlleJahre, jahr));
                sparleistungFuerVorsorgeaufwendungen.setSteigerung(0);
                sparleistungFuerVorsorgeaufwendungen.setEinmalbeitrag(0);
                sparleistungFuerVorsorgeaufwendungen.setAnzahlMonateLetztesJahr(12);
                sparleistungFuerVorsorgeaufwendungen.setStartJahr(startjahr);
                sparleistungFuerVorsorgeaufwendungen.setEndeJahr(endjahr);
                sparleistungFuerVorsorgeaufwendungen.setBeitragszahlungsdauer(endjahr - startjahr + 1);
            }
            return sparleistungFuerVorsorgeaufwendungen;
        }
    }//Class
}
