/*
 * Builds the tax input for one person and one tax year from a customer's data. The constructor
 * computes each kind of income once, in a fixed order, and stores the results in readonly fields.
 * It draws on the customer's Versorgungswege, the ModulEinkommen projections, ModulBAV and the
 * year's Kernparameter. The public getters return those stored sums, while age, birthday, church
 * tax and Bundesland are read from the customer on each call. Income amounts are mostly floored
 * per source, deductions are rounded up, and most sums are clamped at zero after allowances are
 * subtracted.
 */
using System;
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Module;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Data.Interfaces;
using EvraRia.Util;

namespace Common_Core.Model.Adapter.Steuer
{
    /// <summary>
    /// Each instance covers the person selected by vipa for one year, and no field changes after
    /// construction.
    /// </summary>
    public class InputSteuerPerson : IInputSteuerPerson
    {
        private readonly decimal arbeitseinkommen;
        private readonly decimal einkommen;
        private readonly decimal einkuenfteSelbst;
        private readonly decimal einkuenfteSonstige;
        /// <summary>
        /// Base for the age relief: employment, self-employed and other income in its relief
        /// variant, rent clamped at zero, and the extraordinary income. Capital income is not part
        /// of it.
        /// </summary>
        private readonly decimal einkunefteAltersentlastungOhneKapital;
        private readonly int jahr;
        private readonly decimal kapital;
        private readonly IKernparameterST kernparameter;
        private readonly Kunde kunde;
        private readonly decimal mieten;
        private readonly decimal riesterBeitrag;
        private readonly decimal riesterZulage;
        private readonly decimal summeVersorgungsbezuege;
        private readonly VIPA vipa;
        private readonly decimal ausserOrdentlich;

        public InputSteuerPerson(Kunde kunde, VIPA vipa, int year, decimal ausserOrdentlich)
        {
            this.kunde = kunde;
            this.vipa = vipa;
                        jahr = year;
            this.ausserOrdentlich = ausserOrdentlich;
            // Must be loaded first, because the helpers called below read their rates and
            // allowances from it.
            kernparameter = KernparameterST.getKernparameter(year);
            // Passing 0 leaves out any BAV amount, so the stored value covers only the pension
            // kinds listed in that method.
            summeVersorgungsbezuege = getSummeVersorgungsbezuege(0);
            kapital = getSummeEinkuenfteKapital();
            mieten = getSummeEinkuenfteVermietung();
            einkuenfteSonstige = getEinkuenfteSonstige(false);
            einkuenfteSelbst = getSummeEinkuenfteSelbstaendig();
            riesterZulage = getSummeRiesterzulage();
            riesterBeitrag = getSummeRiesterbeitrag();
            // Order matters: getEinkommen reads the arbeitseinkommen field, so it must run after
            // this line. Swapping them would start from 0 and leave the net income at 0.
            arbeitseinkommen = getArbeitseinkommen();
            einkommen = getEinkommen();
            // Rent is clamped at zero here, so a rental loss does not lower this base. Other
            // income enters in the variant without the Ertragsanteil and Kohorten parts and
            // without the flat allowance.
            einkunefteAltersentlastungOhneKapital = arbeitseinkommen + einkuenfteSelbst + getEinkuenfteSonstige(true) + Math.Max(mieten, 0) + getAusserordentlicheEinkuenfte();
        }

        /// <summary>
        /// Subtracts years only, so the result does not depend on whether the birthday has passed
        /// within the tax year.
        /// </summary>
        public int getAlter()
        {
            return jahr - kunde.getPerson(vipa).getGeburtsdatum().getYear();
        }

        /// <summary>
        /// Birth year plus 65, or plus 64 for a birthday on 1 January. Born on 1 January of year Y
        /// gives Y + 64; any other birthday gives Y + 65.
        /// </summary>
        public int getAltersentlastungsJahr()
        {
            int jahreBisAltersentlastung = 65;
            DateTimeJN geburtstag = kunde.getPerson(vipa).getGeburtsdatum();
            if (geburtstag.getMonth() == 1 && geburtstag.getDay() == 1)
            {
                jahreBisAltersentlastung = 64;
            }
            return geburtstag.getYear() + jahreBisAltersentlastung;
        }

        public decimal getEinkuenfteSelbstaendig()
        {
            return einkuenfteSelbst;
        }

        /// <summary>
        /// Net employment income plus taxable pension payments, never below 0.
        /// </summary>
        public decimal getEinkuenfteNichtSelbstaendig()
        {
            return Math.Max(einkommen + summeVersorgungsbezuege, 0);
        }

        public decimal getVersorgungsbezuege()
        {
            return summeVersorgungsbezuege;
        }

        /// <summary>
        /// Taxable pension payments of the three listed kinds for the tax year, plus an optional
        /// bavRente. Each payment is floored and gets the allowance rate of its own start year. The
        /// rounded-up allowances are summed and capped by the maximum for the first pension's year;
        /// then that year's surcharge and the flat allowance are subtracted, with 0 as floor.
        /// Example with assumed parameters: 10000 at rate 0.2 and 5000 at rate 0.1 give 2000 + 500;
        /// with maximum 1500, surcharge 300 and flat allowance 100 the result is 13100.
        /// </summary>
        public decimal getSummeVersorgungsbezuege(decimal bavRente)
        {
            IListJN<VersorgungswegType> listVersorgungswegArten = new ListJN<VersorgungswegType>();
            listVersorgungswegArten.add(VersorgungswegType.BEAMTENPENSION);
            listVersorgungswegArten.add(VersorgungswegType.WERKSPENSION);
            listVersorgungswegArten.add(VersorgungswegType.VERSORGUNGSBEZUEGE_SONSTIGE);
            decimal renteGesamt = 0;
            decimal renteFreibetrag = 0;
            int jahrErsteRente;
            IListJN<VersorgungswegBestand> rentenWege = kunde.getVersorgungssituation().getVersorgungsweg(listVersorgungswegArten, vipa);
            if (rentenWege.size() > 0)
            {
                // After sorting, the first entry fixes the year used for the maximum allowance and
                // the surcharge.
                rentenWege.sort(new VersorgungswegBestandComparer(SortDirection.UP));
                jahrErsteRente = rentenWege.get(0).getRentenStartDatum().getYear();
                foreach (VersorgungswegBestand rentenWeg in rentenWege)
                {
                    Einkommen einkommen = rentenWeg.getVersorgungswegAlsEinkommen();
                    decimal satz = kernparameter.getVersorgungsfreibetragSatz(einkommen.getStartJahr());
                    decimal rente = Math.Floor(einkommen.getBetragJahrI(jahr));
                    renteGesamt += rente;
                    renteFreibetrag += Math.Ceiling(rente * satz);
                }
            }
            else
            {
                // Without any such pension, the retirement start year from the customer's basic
                // data takes its place.
                jahrErsteRente = kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear();
            }
            if (bavRente > 0)
            {
                renteGesamt += bavRente;
                // The BAV amount uses the allowance rate of the retirement start year, not a
                // pension's own start year.
                renteFreibetrag += Math.Ceiling(bavRente * kernparameter.getVersorgungsfreibetragSatz(kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear()));
            }

            decimal höchstMögliche = kernparameter.getVersorgungsfreibetragHoechst(jahrErsteRente);
            decimal zuschlag = kernparameter.getZuschlagVersorgungsfreibetrag(jahrErsteRente);

            return Math.Max(renteGesamt - Math.Min(höchstMögliche, renteFreibetrag) - zuschlag - kernparameter.getVersorgungsbezuegeFreipauschale(), 0);
        }

        public decimal getAusserordentlicheEinkuenfte()
        {
            return ausserOrdentlich;
        }

        public decimal getEinkuenfteKapital()
        {
            return kapital;
        }

        public decimal getEinkuenfteVermietung()
        {
            return mieten;
        }

        public decimal getEinkuenfteSonstige()
        {
            return einkuenfteSonstige;
        }

        /// <summary>
        /// Foreign capital tax is reported as 0 for every person.
        /// </summary>
        public decimal getKapitalSteuerAusland()
        {
            return 0;
        }

        public bool isKirchensteuerpflichtig()
        {
            return kunde.getPerson(vipa).isKirchensteuerpflichtig();
        }

        public decimal getEinkunefteAltersentlastungOhneKapital()
        {
            return einkunefteAltersentlastungOhneKapital;
        }

        public Bundesland? getBundesland()
        {
            return kunde.getBundesland();
        }

        public decimal getRiesterzulage()
        {
            return riesterZulage;
        }

        public decimal getRiesterbeitrag()
        {
            return riesterBeitrag;
        }

        /// <summary>
        /// Always returns 0.
        /// </summary>
        public decimal getBruttolohn()
        {
            return 0;
        }

        /// <summary>
        /// Self-employed income for the tax year, projected from the calculation date's year and
        /// this person's retirement start year. It is floored but not clamped, so it can be
        /// negative.
        /// </summary>
        private decimal getSummeEinkuenfteSelbstaendig()
        {
            Einkommen einkommen = ModulEinkommen.getEinkommen(Einkommensart.SELBSTST,
				kunde.getPerson(vipa), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(),
				kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear());
            return Math.Floor(einkommen.getBetragJahrI(jahr));
        }

        /// <summary>
        /// Same projection for employment income, floored and clamped at 0.
        /// </summary>
        private decimal getArbeitseinkommen()
        {
            Einkommen einkommen = ModulEinkommen.getEinkommen(Einkommensart.ARBEITEINK,
				kunde.getPerson(vipa), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(),
				kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear());
            return Math.Max(Math.Floor(einkommen.getBetragJahrI(jahr)), 0);
        }

        /// <summary>
        /// Net employment income: the stored arbeitseinkommen, minus the floored BAV contribution,
        /// minus the larger of the rounded-up work expenses and the Arbeitnehmerpauschbetrag,
        /// clamped at 0. Example: 40000 - 2000 - max(800, 1230) = 36770. The Einkommen fetched here
        /// supplies only the work expenses.
        /// </summary>
        private decimal getEinkommen()
        {
            Einkommen einkommen = ModulEinkommen.getEinkommen(Einkommensart.ARBEITEINK,
				kunde.getPerson(vipa), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(),
				kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear());

            decimal einkommen2 = arbeitseinkommen - Math.Floor(ModulBAV.getBAVBeitragSteuer(kunde, vipa, jahr));
            decimal werbungskostenpauschale = Math.Max(Math.Ceiling(einkommen.getBeruflicheWerbungskostenJahrI(jahr)), kernparameter.getArbeitnehmerpauschbetrag());
            return Math.Max(einkommen2 - werbungskostenpauschale, 0);
        }

        /// <summary>
        /// The projection year is the retirement start of VIPA.VP, or the earlier of VIPA.VP and
        /// VIPA.IP when the customer is married; rent and other income use the same rule. This
        /// person's Versorgungswege with positive interest income are then added, each floored.
        /// </summary>
        private decimal getSummeEinkuenfteKapital()
        {
            int jahr = kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VP).getYear();
            if (kunde.isVerheiratet())
            {
                jahr = Math.Min(kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VP).getYear(),
                    kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.IP).getYear());
            }
            Einkommen einkommen = ModulEinkommen.getEinkommen(Einkommensart.KAPITAL,
				kunde.getPerson(vipa), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), jahr);
            decimal summe = Math.Floor(einkommen.getBetragJahrI(this.jahr));
            foreach (VersorgungswegBestand weg in kunde.getVersorgungssituation()
                .getVersorgungswegeVIPA(vipa))
            {
                if (weg.getZinseinnahmen() > 0)
                {
                    einkommen = weg.getVersorgungswegAlsEinkommen();
                    summe += Math.Floor(einkommen.getBetragJahrI(this.jahr));
                }
            }
            return summe;
        }

        /// <summary>
        /// Rent net of work expenses, with income floored and expenses rounded up, for the base
        /// projection and each MIETE Versorgungsweg. The sum may be negative; the constructor keeps
        /// that in mieten but clamps it for the age relief base.
        /// </summary>
        public decimal getSummeEinkuenfteVermietung()
        {
            int jahr = kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VP).getYear();
            if (kunde.isVerheiratet())
            {
                jahr = Math.Min(kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VP).getYear(),
                    kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.IP).getYear());
            }
            Einkommen einkommen = ModulEinkommen.getEinkommen(Einkommensart.MIETE,
				kunde.getPerson(vipa), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(),
				jahr);
            decimal summe = Math.Floor(einkommen.getBetragJahrI(this.jahr)) - Math.Ceiling(einkommen.getBeruflicheWerbungskostenJahrI(this.jahr));
            foreach (VersorgungswegBestand weg in kunde.getVersorgungssituation()
                .getVersorgungsweg(VersorgungswegType.MIETE, vipa))
            {
                einkommen = weg.getVersorgungswegAlsEinkommen();
                summe += Math.Floor(einkommen.getBetragJahrI(this.jahr)) - Math.Ceiling(einkommen.getBeruflicheWerbungskostenJahrI(this.jahr));
            }
            return summe;
        }

        /// <summary>
        /// With isAltersentlastung false, the sum has these parts: base SONSTIGE income,
        /// BUCHGEWINN, the full amounts of the four kinds listed next, and the Ertragsanteil and
        /// Kohorten parts. The flat allowance is then subtracted, with 0 as floor. With true, the
        /// Ertragsanteil and Kohorten kinds are skipped and no allowance is subtracted. Kinds not
        /// named in the switch add nothing in either case.
        /// </summary>
        private decimal getEinkuenfteSonstige(bool isAltersentlastung)
        {
            int jahr = kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VP).getYear();
            if (kunde.isVerheiratet())
            {
                jahr = Math.Min(kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VP).getYear(),
                    kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.IP).getYear());
            }
            Einkommen einkommen = ModulEinkommen.getEinkommen(Einkommensart.SONSTIGE,
				kunde.getPerson(vipa), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(),
				jahr);
            // Base income contributes its taxable share, not its gross amount.
            decimal summe = Math.Floor(einkommen.getBetragSteuerpflichtigerAnteilJahrI(this.jahr));
            foreach (VersorgungswegBestand weg in kunde.getVersorgungssituation()
                .getVersorgungswegeVIPA(vipa))
            {
                einkommen = weg.getVersorgungswegAlsEinkommen();
                switch (weg.getVersorgungswegType())
                {
                    case VersorgungswegType.BUCHGEWINN:
                        summe += Math.Floor(einkommen.getBetragSteuerpflichtigerAnteilJahrI(this.jahr));
                        break;

                    case VersorgungswegType.UNFALLRENTE:
                    case VersorgungswegType.PFLEGERENTE:
                    case VersorgungswegType.GRUNDRENTE:
                    case VersorgungswegType.RIESTERRENTE_ABLAUF:
                        summe += Math.Floor(einkommen.getBetragJahrI(this.jahr));
                        break;
                    case VersorgungswegType.RENTE_BAV:
                    case VersorgungswegType.GEWERBE:
                    case VersorgungswegType.VERMIETUNGSTS:
                    case VersorgungswegType.KAPITAL:
                    case VersorgungswegType.KINDEREINKOMMEN:
                    case VersorgungswegType.EINNAHMEN_WOHNUNG:
                    case VersorgungswegType.HBU:
                    case VersorgungswegType.LEBENSVERSICHERUNG:
                    case VersorgungswegType.FREIE:
                    case VersorgungswegType.EINKOMMEN_SELBSTSTAENDIG:
                    case VersorgungswegType.EINKOMMEN_NICHT_SELBSTSTAENDIG:
                    case VersorgungswegType.ARBEITSLOSENGELD1:
                    case VersorgungswegType.ARBEITSLOSENGELD2:
                    case VersorgungswegType.UEBERGANGSGELD:
                    case VersorgungswegType.DIAKONISSENHAUS:
                    case VersorgungswegType.KOMMUNALVERSORGUNG:
                    case VersorgungswegType.LEIBRENTE:
                        if (!isAltersentlastung)
                        {
                            summe += getErtragssteuerpflichtigeEinnahme(einkommen);
                        }
                        break;

                    case VersorgungswegType.RENTE_DRV:
                    case VersorgungswegType.RENTE_BEAMTEN_PRIVAT:
                    case VersorgungswegType.RENTE_BV:
                    case VersorgungswegType.RENTE_VBL:
                        if (!isAltersentlastung)
                        {
                            summe += getKohortensteuerpflichtigeEinnahme(einkommen);
                        }
                        break;
                }
            }
            if (isAltersentlastung)
            {
                return summe;
            }
            return Math.Max(summe - kernparameter.getSonstigeEinkuenfteFreipauschale(), 0);
        }

        /// <summary>
        /// The rate comes from the start year. In the start year the taxable part is amount × rate.
        /// In later years it is the amount above a fixed tax-free part derived from the year after
        /// start. Before the start year it is 0. Example: rate 0.3 and 10000 in the year after
        /// start give a tax-free part of ceil(7000) = 7000, so a later amount of 10500 yields 3500.
        /// </summary>
        private decimal getKohortensteuerpflichtigeEinnahme(Einkommen einnahme)
        {
            decimal satz = kernparameter.getKohortensteuerSatz(einnahme.getStartJahr());
            decimal folgeWert = Math.Ceiling(einnahme.getBetragJahrI(einnahme.getStartJahr() + 1) * (1 - satz));
            decimal steuerpflichtigerTeil = 0.0m;
            if (jahr == einnahme.getStartJahr())
            {
                steuerpflichtigerTeil = einnahme.getBetragJahrI(jahr) * satz;
            }
            else if (jahr > einnahme.getStartJahr())
            {
                steuerpflichtigerTeil = Math.Max(einnahme.getBetragJahrI(jahr) - folgeWert,0);
            }
            return Math.Floor(steuerpflichtigerTeil);
        }

        /// <summary>
        /// The rate is looked up by the age at which the payment started (start year minus birth
        /// year) and applied to the tax year's amount, then floored.
        /// </summary>
        public decimal getErtragssteuerpflichtigeEinnahme(Einkommen einnahme)
        {
            int alterVonBeginn = einnahme.getStartJahr()
                                 - kunde.getPerson(vipa).getGeburtsdatum().getYear();
            decimal satz = kernparameter.getErtragsanteilSatz(alterVonBeginn);
            return Math.Floor(einnahme.getBetragJahrI(jahr) * satz);
        }


        /// <summary>
        /// Sums the rounded allowances of RIESTERRENTE_ABLAUF Versorgungswege whose saving period
        /// contains the tax year, compared by year and inclusive at both ends.
        /// </summary>
        private decimal getSummeRiesterzulage()
        {
            decimal summe = 0 ;
            foreach (VersorgungswegBestand weg in kunde.getVersorgungssituation()
                .getVersorgungsweg(VersorgungswegType.RIESTERRENTE_ABLAUF, vipa))
            {
                if (jahr >= weg.getAnsparStartDatum().getYear()
                    && jahr <= weg.getAnsparEndDatum().getYear())
                {
                    summe += MathUtilsJN.roundDefault(weg.getRiesterZulage());
                }
            }
            return summe;
        }

        /// <summary>
        /// Same selection as for the allowance, but sums the saving contributions without rounding.
        /// </summary>
        private decimal getSummeRiesterbeitrag()
        {
            decimal beitrag = 0;
            foreach (VersorgungswegBestand weg in kunde.getVersorgungssituation()
                .getVersorgungsweg(VersorgungswegType.RIESTERRENTE_ABLAUF, vipa))
            {
                if (jahr >= weg.getAnsparStartDatum().getYear()
                    && jahr <= weg.getAnsparEndDatum().getYear())
                {
                    beitrag += weg.getSparleistung();
                }
            }
            return beitrag;
        }
    }
}
