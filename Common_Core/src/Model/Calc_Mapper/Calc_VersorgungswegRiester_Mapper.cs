/*
 * Builds the Riester-pension calculation input from the customer returned by getKunde() and a
 * VersorgungsWegRiester, then passes it to RiesterRechner for either the full pension result or
 * the maximum subsidisable savings amount. berechneRiester checks the partner role and then calls
 * fillRiesterInput. fillRiesterInput first runs the inherited fillVersorgungswegeInput for the
 * shared fields. It then overwrites per-person Riester data for the PERSON slot and, for married
 * customers only, the PARTNER slot. fillPersonendaten picks the income source by occupational
 * group. berechneSparleistungMaximalFoerderbar runs the same fill path with a minimal one-year
 * input that has zero rates and zero costs.
 */
using System;

using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using EvraRia.Util;
using Common_Base_Calc.Exceptions;

using Common_Core.Model;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.SzenarioDaten;

using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Calc_Base_Versorgungswege.Input.Types;
using ZaldeNor.Calc_Renten.OutPut;
using ZaldeNor.Calc_Riester.Output;
using ZaldeNor.Zeitdaten.Input;
using ZaldeNor.Zeitdaten.Output;

namespace Common_Core.Model.Calc_Mapper
{
    [Serializable]
    public class Calc_VersorgungswegRiester_Mapper : Calc_VersorgungswegBase_Mapper
    {


        /// <summary>
        /// Berechnung Versorgungsweg Riesterrente.
        /// </summary>
        public VersorgungswegeOutput berechneRiester(VIPA vipa, Betrag sparleistung, decimal zinsAnsparphase, decimal zinsLeistungsphase, int rentensteigerungsfreieJahre, VersorgungsWegRiester versorgungswegRiester, DateTimeJN rentenbeginnjahr, decimal verwaltungskostenSatz, decimal abschlusskostenSatz, int anzahlVerteiljahre, Zahlungsweise zahlungsweise, decimal ausgabeaufschlagSatz, int beitragsZahlungsdauer, DateTimeJN versicherungsbeginn, SetzungAnsparjahre setzungAnsparjahre, IOutputZeitdaten zeitdatenAnsparphaseVI, IOutputZeitdaten zeitdatenAnsparphasePA, bool sparleistungFuerAlleJahreGegeben, IListJN<BetragDatum> sparleistungAlleJahre, decimal gesamtersparnis, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN<Ansparphase> ansparphaseVI, IListJN<Ansparphase> ansparphasePA)
        {
            // Asking for the partner's pension only makes sense when a partner exists, so an
            // unmarried customer with VIPA.PARTNER is rejected before any input object is built.
            if (this.getKunde().isVerheiratet() == false && vipa == VIPA.PARTNER)
            {
                string logText = "Eingabefehler in Calc_VersorgungswegBase_Mapper.fillVersorgungswegeInput: VIPA.PARTNER übergeben, obwohl Kunde ledig!";
                throw new InvalidInputException(logText);
            }

            VersorgungswegeInput input;

            input = new VersorgungswegeInput();

            // Inputdaten-Objekt vom Typ var.WegeInput.VersorgungswegeInput zusammenbauen
            input = fillRiesterInput(vipa, sparleistung, zinsAnsparphase, zinsLeistungsphase, rentensteigerungsfreieJahre, input, versorgungswegRiester, rentenbeginnjahr, verwaltungskostenSatz, abschlusskostenSatz, anzahlVerteiljahre, zahlungsweise, ausgabeaufschlagSatz, beitragsZahlungsdauer, versicherungsbeginn, setzungAnsparjahre, zeitdatenAnsparphaseVI, zeitdatenAnsparphasePA, sparleistungFuerAlleJahreGegeben, sparleistungAlleJahre, gesamtersparnis, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt, steuerersparnisAlterseinkuenftegesetzSchnitt, ansparphaseVI, ansparphasePA);

            return RiesterRechner.getRiesterRente(input);
        }

        /// <summary>
        /// Returns the maximum subsidisable savings for the main person, using a separate input
        /// with zero interest, zero costs and zero extra premiums, so only the Riester data and the
        /// customer data affect the result.
        /// </summary>
        public decimal berechneSparleistungMaximalFoerderbar(VersorgungsWegRiester versorgungswegRiester, DateTimeJN versicherungsbeginn)
        {
            // The probe uses a one-year savings phase: for an insurance start in year Y, the
            // pension start and the end of the savings amount are both in Y+1.
            DateTimeJN versicherungsbeginnPersonVI = versicherungsbeginn.addYears(1);
            // A fixed amount of 3600 with a second value of 0 is used, covering the start year and
            // the following year.
            Betrag sparleistung = new Betrag(3600.0m, 0.0m, versicherungsbeginn.getYear(), versicherungsbeginnPersonVI.getYear());

            VersorgungswegeInput inputHelp = new VersorgungswegeInput();

            // Both the VI and the PA time data come from this one ZeitdatenService, with monthly
            // payments and SetzungAnsparjahre.ann_dc, matching the arguments passed to
            // fillRiesterInput.
            IInputZeitdaten inputZeitdaten = new InputZeitdaten(versicherungsbeginn, versicherungsbeginnPersonVI, SetzungAnsparjahre.ann_dc, Zahlungsweise.monatlich);
            ZeitdatenService zeitdatenServiceAnsparphase = new ZeitdatenService(inputZeitdaten);
            // vipa is PERSON, so the unmarried check in berechneRiester is not needed here. If the
            // customer is married, the partner slot is still filled from versorgungswegRiester and
            // this same time data. Passing null for both Ansparphase lists leaves them null in the
            // person data.
            VersorgungswegeInput input = this.fillRiesterInput(VIPA.PERSON, sparleistung, new Decimal(0), new Decimal(0), 0, inputHelp, versorgungswegRiester, versicherungsbeginnPersonVI, new Decimal(0), new Decimal(0), 5, Zahlungsweise.monatlich, new Decimal(0), 0, versicherungsbeginn, SetzungAnsparjahre.ann_dc, zeitdatenServiceAnsparphase.getOutputZeitdaten(), zeitdatenServiceAnsparphase.getOutputZeitdaten(), false, new ListJN<BetragDatum>(), new Decimal(0), new ListJN<BetragDatum>(), new Decimal(0), new Decimal(0), null, null);
            // Only the PERSON result is requested, even when partner data was also filled.
            return RiesterRechner.getSparleistungMaximalFoerderbar(input, VIPA.PERSON);
        }

        /// <summary>
        /// Befüllt das Inputdatenobjekt var.WegeInput.VersorgungswegeInput mit Daten des Versorgungswegs Riester.
        /// </summary>
        /// <param name="input"></param>
        /// <param name="versorgungswegRiester"></param>
        /// <param name="zeitdatenAnsparphaseVI"> </param>
        /// <param name="zeitdatenAnsparphasePA"> </param>
        /// <param name="ansparphaseVI"> </param>
        /// <param name="ansparphasePA"> </param>
        /// <returns></returns>
        protected VersorgungswegeInput fillRiesterInput(VIPA vipa, Betrag sparleistung, decimal zinsAnsparphase, decimal zinsLeistungsphase, int rentensteigerungsfreieJahre, VersorgungswegeInput input, VersorgungsWegRiester versorgungswegRiester, DateTimeJN rentenbeginnjahr, decimal verwaltungskostenSatz, decimal abschlusskostenSatz, int anzahlVerteiljahre, Zahlungsweise zahlungsweise, decimal ausgabeaufschlagSatz, int beitragsZahlungsdauer, DateTimeJN versicherungsbeginn, SetzungAnsparjahre setzungAnsparjahre, IOutputZeitdaten zeitdatenAnsparphaseVI, IOutputZeitdaten zeitdatenAnsparphasePA, bool sparleistungFuerAlleJahreGegeben, IListJN<BetragDatum> sparleistungAlleJahre, decimal gesamtersparnis, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN<Ansparphase> ansparphaseVI, IListJN<Ansparphase> ansparphasePA)
        {

            // Sets the pension type to Riester before the shared fill, so the base method sees the
            // correct type.
            input.setRententyp(Rententyp.Riester);

            // Rentensteigerung comes from versorgungswegRiester, and the known gross pension,
            // known capital value and single premium are passed as false or 0. The
            // Riester-specific values are written per person in the steps below.
            input = fillVersorgungswegeInput(vipa, sparleistung, zinsAnsparphase, zinsLeistungsphase, versorgungswegRiester.getRentensteigerung(), rentensteigerungsfreieJahre, input, rentenbeginnjahr, versicherungsbeginn, sparleistungFuerAlleJahreGegeben, sparleistungAlleJahre, false, false, 0, false, 0, verwaltungskostenSatz, abschlusskostenSatz, anzahlVerteiljahre, zahlungsweise, ausgabeaufschlagSatz, 0, beitragsZahlungsdauer, setzungAnsparjahre, zeitdatenAnsparphaseVI, gesamtersparnis, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt, steuerersparnisAlterseinkuenftegesetzSchnitt);

            Personen personen = input.getPersonendaten(VIPA.PERSON);
            // The PERSON slot is filled from the customer's person chosen by vipa. When vipa is
            // PARTNER, the partner's occupational group and income go into this slot.
            this.fillPersonendaten(vipa, personen);
            // The Riester values for this slot are always read with VIPA.PERSON, regardless of
            // vipa.
            personen.setRiesterauswahl(versorgungswegRiester.getRiesterauswahl(VIPA.PERSON));
            personen.setHatKinderzulage(versorgungswegRiester.isViHatKinderzulage());
            personen.setHoeheKonstanterBeitrag(versorgungswegRiester.getHoeheKonstanterBeitragAsBetrag(VIPA.PERSON));
            // These four setters replace the false and 0 values passed to fillVersorgungswegeInput
            // with the values entered in versorgungswegRiester.
            personen.setKapitalwertRentenBeginnjahrIstBekannt(versorgungswegRiester.isIstKapitalwertRentenBeginnjahrEingegeben());
            personen.setKapitalwertRentenBeginnjahrBekannt(versorgungswegRiester.getKapitalwertRentenBeginnjahrBekannt());
            personen.setBruttorenteIstBekannt(versorgungswegRiester.isIstBruttoRenteEingegeben());
            personen.setBruttorenteBekanntRentenbeginnjahr(versorgungswegRiester.getBruttorenteEingegeben());
            personen.setRentensteigerung(versorgungswegRiester.getRentensteigerung());
            // Only the PERSON slot gets ansparphaseVI. It may be null when called from
            // berechneSparleistungMaximalFoerderbar.
            personen.setAnsparphase(ansparphaseVI);

            // The PARTNER slot is filled only for married customers. For unmarried ones it stays
            // as the base fill left it.
            if (this.getKunde().isVerheiratet() == true)
            {
                Personen personenPARTNER = input.getPersonendaten(VIPA.PARTNER);
                // The partner slot gets income data for the person selected by
                // CommonUtils.invert(vipa).
                this.fillPersonendaten(CommonUtils.invert(vipa), personenPARTNER);
                personenPARTNER.setRiesterauswahl(versorgungswegRiester.getRiesterauswahl(VIPA.PARTNER));
                // The child-allowance flag is the negation of the VI flag, so exactly one of the
                // two slots has it set.
                personenPARTNER.setHatKinderzulage(! versorgungswegRiester.isViHatKinderzulage());
                // Unlike the PERSON slot, the partner's savings amount is built here from
                // versorgungswegRiester, using the end-year start date and the payment count from
                // the PA time data.
                personenPARTNER.setSparleistung(versorgungswegRiester.getSparleistungAsBetrag(VIPA.PARTNER, zeitdatenAnsparphasePA.getStartdatumAnsparphaseEndjahr(), zeitdatenAnsparphasePA.getAnzahlZahlungenEndjahr()));
                personenPARTNER.setHoeheKonstanterBeitrag(versorgungswegRiester.getHoeheKonstanterBeitragAsBetrag(VIPA.PARTNER));
                personenPARTNER.setKapitalwertRentenBeginnjahrIstBekannt(versorgungswegRiester.isIstKapitalwertRentenBeginnjahrEingegebenPA());
                personenPARTNER.setKapitalwertRentenBeginnjahrBekannt(versorgungswegRiester.getKapitalwertRentenBeginnjahrBekanntPA());
                personenPARTNER.setBruttorenteIstBekannt(versorgungswegRiester.isIstBruttoRenteEingegebenPA());
                personenPARTNER.setBruttorenteBekanntRentenbeginnjahr(versorgungswegRiester.getBruttorenteEingegebenPA());
                personenPARTNER.setRentensteigerung(versorgungswegRiester.getRentensteigerungPA());
                // The partner's savings-phase dates and counts come from zeitdatenAnsparphasePA.
                // zeitdatenAnsparphaseVI was only passed to the base fill.
                personenPARTNER.setStartdatumAnsparphaseEndjahr(zeitdatenAnsparphasePA.getStartdatumAnsparphaseEndjahr());
                personenPARTNER.setAnzahlJahreAnsparphase(zeitdatenAnsparphasePA.getAnzahlJahreAnsparphase());
                personenPARTNER.setAnzahlMonateMitSparleistungAnsparEndjahr(zeitdatenAnsparphasePA.getAnzahlZahlungenEndjahr());
                personenPARTNER.setAnsparphase(ansparphasePA);
            }

            // Children are copied only when the customer has any. Otherwise the input keeps
            // whatever the base fill set.
            if (this.getKunde().isHatKinder() == true)
            {
                input.setKinder(this.getKunde().getKinder());
            }

            return input;
        }

        /// <summary>
        /// Befüllt das Personendatenobjekt des InnputObjects var.WegeInput.VersorgungswegeInput mit entsprechenden Daten.
        /// </summary>
        /// <param name="vipa"></param>
        /// <param name="personendaten"></param>
        private void fillPersonendaten(VIPA vipa, Personen personendaten)
        {
            // Each field is read again through getKunde().getPerson(vipa). The occupational group
            // decides which income figure becomes the gross salary.
            personendaten.setBerufsgruppe(this.getKunde().getPerson(vipa).getBerufsgruppe());
            personendaten.setFoerderfaehig(this.getKunde().getPerson(vipa).isFoerderfaehig());

            if (this.getKunde().getPerson(vipa).getBerufsgruppe() == Berufsgruppe.Selbststaendig &&  this.getKunde().getPerson(vipa).getBerufsgruppe() != null)
            {
                // For self-employed persons, income from self-employment is used for both the
                // current and the previous year, with growth forced to 0.
                personendaten.getEinkommen().setBruttoGehaltAktuellesJahr(this.getKunde().getPerson(vipa).getEinnahmen().getEinnahmenSelbstaendigeTaetigkeit().getBetragswert());
                personendaten.getEinkommen().setBruttoGehaltVorJahr(this.getKunde().getPerson(vipa).getEinnahmen().getEinnahmenSelbstaendigeTaetigkeit().getBetragswert());
                personendaten.getEinkommen().setGehaltssteigerung(0);
            }
            else if (this.getKunde().getPerson(vipa).getBerufsgruppe() == Berufsgruppe.MiniJob && this.getKunde().getPerson(vipa).getBerufsgruppe() != null)
            {
                // For mini-jobs, the mini-job salary is used for both years, also with growth 0.
                personendaten.getEinkommen().setBruttoGehaltAktuellesJahr(this.getKunde().getPerson(vipa).getEinnahmen().getMiniJobGehalt().getBetragswert());
                personendaten.getEinkommen().setBruttoGehaltVorJahr(this.getKunde().getPerson(vipa).getEinnahmen().getMiniJobGehalt().getBetragswert());
                personendaten.getEinkommen().setGehaltssteigerung(0);
            }
            else
            {
                // In every other group the gross salary is used for both years and its own growth
                // rate is kept. For example, 40000 with growth 2 gives 40000, 40000 and 2.
                personendaten.getEinkommen().setBruttoGehaltAktuellesJahr(this.getKunde().getPerson(vipa).getEinnahmen().getBruttogehalt().getBetragswert());
                personendaten.getEinkommen().setBruttoGehaltVorJahr(this.getKunde().getPerson(vipa).getEinnahmen().getBruttogehalt().getBetragswert());
                personendaten.getEinkommen().setGehaltssteigerung(this.getKunde().getPerson(vipa).getEinnahmen().getBruttogehalt().getGehaltssteigerung());
            }
        }
    }
}
