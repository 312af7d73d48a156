/*
 * Gathers the health and care insurance inputs for one person of a Kunde, chosen by getVipa(), and
 * one calculation year, getYear(). getVersicherungsstatus combines the income-threshold test,
 * marital status, the insurance type and the Berufsgruppe with the Rentenbeginn year to choose a
 * status. The income getters follow one pattern: they select Versorgungsweg entries by type, add
 * each Einkommen's amount for getYear(), and divide the yearly sum by 12 without rounding.
 * Subclasses differ only in getBeitragVorgegeben, and isIstBeitragsvorgabe returns true, so the
 * prescribed amount is always reported as given.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Module;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.UserConfig;
using Common_Base_Calc.Types.Finance;
namespace Tool_Core.BAVGR2.Adapter.Sozialversicherung.Input
{
    public class InputGKVPVBAVGR : InputSVBAVGR, ZaldeNor.Sozialversicherung.Input.IInputGKVPV
    {
        public InputGKVPVBAVGR(Kunde kunde1, VIPA vipa1, int year1, bool useDefaultBrutto)
            : base(kunde1, vipa1, year1, useDefaultBrutto)
        {
            
        }
        /// <summary>
        /// Checks run in a fixed order, and the first match wins: the income test with marital
        /// status, then private health insurance, then the Berufsgruppe.
        /// </summary>
        public VersicherungsstatusGKVPV getVersicherungsstatus()
        {
            // Passing 0 tests the person's own income without any extra pension. Being married and
            // below the threshold returns Familienversicherung before the insurance type or
            // Berufsgruppe is looked at.
            if (isEinnahmenUnterhalbBezugsgroesse(0) && getKunde().isVerheiratet())
            {
                return VersicherungsstatusGKVPV.FamilienversicherungAnteilZahlenUnabhaengig;
            }
            else if (getKunde().getPerson(getVipa()).getSozialversicherungsdaten().getStatusKrankenversicherung() == Krankenversicherung.Privat)
            {
                return VersicherungsstatusGKVPV.FreiwilligesArbeitseinkommenMindestbeitrag;
            }

            // The Berufsgruppe is nullable. Null, and any group without a case, skips the switch
            // and reaches the default return at the end.
            switch (getKunde().getPerson(getVipa()).getBerufsgruppe())
            {
                case Berufsgruppe.ArbeitnehmerSV:
                case Berufsgruppe.GewerblicheWirtschaft:
                case Berufsgruppe.OeffentlicherDienstOhneVersorgung:
                    // The comparison is inclusive, so the Rentenbeginn year itself already counts
                    // as retirement: with year 2040 and Rentenbeginn in 2040 the result is
                    // FreiwilligesRentenMindestbeitrag.
                    if (getYear() >= getKunde().getGrunddatenOutputs().getRentenbeginnDatum(getVipa()).getYear())
                    {
                        return VersicherungsstatusGKVPV.FreiwilligesRentenMindestbeitrag;
                    }
                    else
                    {
                        return VersicherungsstatusGKVPV.Pflichtversicherung;
                    }
                case Berufsgruppe.OeffentlichRechtlicheVersorgung:
                case Berufsgruppe.Hochschullehrer:
                case Berufsgruppe.BerufsstaendischeVersorgungOhneVersorgung:
                    return VersicherungsstatusGKVPV.FreiwilligesArbeitseinkommenMindestbeitrag;
                case Berufsgruppe.BerufsstaendischeVersorgungMitVersorgung:
                    // With no SV gross pay this group is treated like a family member. With
                    // positive pay it follows the same retirement-year rule as employees.
                    if (getSVBrutto() > 0)
                    {
                        if (getYear() >= getKunde().getGrunddatenOutputs().getRentenbeginnDatum(getVipa()).getYear())
                        {
                            return VersicherungsstatusGKVPV.FreiwilligesRentenMindestbeitrag;
                        }
                        else
                        {
                            return VersicherungsstatusGKVPV.Pflichtversicherung;
                        }
                    }
                    else
                    {
                        return VersicherungsstatusGKVPV.FamilienversicherungAnteilZahlenUnabhaengig;
                    }
                // Rentner gets the retirement status whatever the year.
                case Berufsgruppe.Rentner:
                    return VersicherungsstatusGKVPV.FreiwilligesRentenMindestbeitrag;
            }

            // Reached for a null Berufsgruppe and for groups the switch does not list.
            return VersicherungsstatusGKVPV.FreiwilligesArbeitseinkommenMindestbeitrag;
        }

        public bool isIstBeitragsvorgabe()
        {
            return true;
        }

        /// <summary>
        /// Returns 0 here. InputGKVBAVGR overrides it with the entered annual KPV amount / 12, and
        /// InputPVBAVGR keeps 0.
        /// </summary>
        public virtual decimal getBeitragVorgegeben()
        {
            return 0;
        }

        public Berufsgruppe? getBerufsgruppe()
        {
            return getKunde().getPerson(getVipa()).getBerufsgruppe();
        }

        // Not Implemented in BAVGR:
        public bool isIstExistenzgruender()
        {
            return false;
        }

        /// <summary>
        /// These four groups always have a Krankengeld claim. Every other group, including null,
        /// falls back to the flag entered in the person's Sozialversicherungsdaten.
        /// </summary>
        public bool isIstAnspruchKrankengeld()
        {
            if (getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.BerufsstaendischeVersorgungOhneVersorgung ||
                getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.GewerblicheWirtschaft ||
                getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.OeffentlicherDienstOhneVersorgung ||
                getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.ArbeitnehmerSV
               )
            {
                return true;
            }

            // The getter name is spelled this way on Sozialversicherungsdaten and must stay so.
            return getKunde().getPerson(getVipa()).getSozialversicherungsdaten().isAnpruchKrankentagegeld();
        }

        // Not Implemented in BAVGR:
        public bool isIstBerechnungTatsaechlicherBeitrag()
        {
            return false;
        }

        /// <summary>
        /// Monatsbeträge!
        /// </summary>
        /// <returns></returns>
        public decimal getArbeitseinkommen()
        {
            // The income row runs from the Berechnungsdatum year of the application context up to
            // the Rentenbeginn year. The amount for getYear() is then read from that row.
            int jahrRenteneintritt = getKunde().getGrunddatenOutputs().getRentenbeginnDatum(getVipa()).getYear();
            Einkommen einkommen = ModulEinkommen.getEinkommen(Einkommensart.ArbeitseinkommenAusserhalbSelbstaendigeArbeit, 
                getKunde().getPerson(getVipa()), Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), jahrRenteneintritt);
            // The division is not rounded; 30,000 a year gives 2,500 per month.
            return einkommen.getBetragJahrI(getYear()) /12;
        }
        /// <summary>
        /// Monatsbeträge!
        /// </summary>
        /// <returns></returns>
        public decimal getRente()
        {
            // Adds every Einkommen of every GesetzlicheRente entry of this person. No entries, or
            // entries with empty lists, give 0.
            decimal renteBetrag = 0;
            IListJN<VersorgungswegBestand> vwsRente = getKunde().getVersorgungssituation().getVersorgungsweg(VersorgungswegType.GesetzlicheRente, getVipa());
            foreach (VersorgungswegBestand vw in vwsRente)
            {
                IListJN<Einkommen> einkommenListe = vw.getListVersorgungswegAlsEinkommen();
                foreach (Einkommen  einkommen in einkommenListe)
                {
                    renteBetrag += einkommen.getBetragJahrI(getYear());
                }
            }
            // e.g. two pensions of 6,000 and 3,000 for the year give 9,000 / 12 = 750 per month.
            return renteBetrag/12;
        }

        /// <summary>
        /// Monatsbeträge!
        /// </summary>
        /// <returns></returns>
        public decimal getRenteAusland()
        {
            return 0;
        }
        /// <summary>
        /// Monatsbeträge!
        /// </summary>
        /// <returns></returns>
        public decimal getLAK()
        {
            // Same summation as getRente, but over LandwirtschaftlicheAlterskasse entries.
            decimal renteBetrag = 0;
            IListJN<VersorgungswegBestand> vwsRente = getKunde().getVersorgungssituation().getVersorgungsweg(VersorgungswegType.LandwirtschaftlicheAlterskasse, getVipa());
            foreach (VersorgungswegBestand vw in vwsRente)
            {
                IListJN<Einkommen> einkommenListe = vw.getListVersorgungswegAlsEinkommen();
                foreach (Einkommen einkommen in einkommenListe)
                {
                    renteBetrag += einkommen.getBetragJahrI(getYear());
                }
            }
            return renteBetrag/12;
        }
        /// <summary>
        /// Monatsbeträge!
        /// </summary>
        /// <returns></returns>
        public decimal getVBEZ()
        {
            // The total is split into non-BAV and BAV parts, so each part stays available on its
            // own.
            return getVBEZ_OhneBAV() + getVBEZ_NurBAV();
        }
        /// <summary>
        /// Monatsbeträge!
        /// </summary>
        /// <returns></returns>
        public decimal getVBEZ_OhneBAV()
        {
            // Only public-service pensions and berufsständische Versorgung count as non-BAV VBEZ.
            IListJN<VersorgungswegType> vwTypen = new ListJN<VersorgungswegType>();
            vwTypen.add(VersorgungswegType.PensionsregelungOeffentlicherDienst);
            vwTypen.add(VersorgungswegType.BerufsstaendischeVersorgung);

            decimal renteBetrag = 0;
            IListJN<VersorgungswegBestand> vwsRente = getKunde().getVersorgungssituation().getVersorgungsweg(vwTypen, getVipa());
            foreach (VersorgungswegBestand vw in vwsRente)
            {
                IListJN<Einkommen> einkommenListe = vw.getListVersorgungswegAlsEinkommen();

                // Sonderregelung für BAV Direktversicherung:
                if (vw.getVersorgungswegType() == VersorgungswegType.BAVDirektversicherung40b)
                {
                    einkommenListe = vw.getListVersorgungswegAlsEinkommenDirektversicherung40bFiktiveRente();
                }

                foreach (Einkommen einkommen in einkommenListe)
                {
                    renteBetrag += einkommen.getBetragJahrI(getYear());
                }
            }
                        
            return renteBetrag/12;
        }
        /// <summary>
        /// Monatsbeträge!
        /// </summary>
        /// <returns></returns>
        public decimal getVBEZ_NurBAV()
        {
            // These eight types form the BAV part of VBEZ. BAVDirektversicherung40b is one of them
            // and gets the special list below.
            IListJN<VersorgungswegType> vwTypen = new ListJN<VersorgungswegType>();
            vwTypen.add(VersorgungswegType.EinzelvertragPensionsfonds);
            vwTypen.add(VersorgungswegType.EinzelvertragPensionskasse);
            vwTypen.add(VersorgungswegType.EinzelvertragRentenversicherung);
            vwTypen.add(VersorgungswegType.EinzelvertragDeferredCompensation);
            vwTypen.add(VersorgungswegType.BAVDirektversicherung);
            vwTypen.add(VersorgungswegType.BetrieblichePensionskasse);
            vwTypen.add(VersorgungswegType.Pensionsfonds);
            vwTypen.add(VersorgungswegType.BAVDirektversicherung40b);

            decimal renteBetrag = 0;
            IListJN<VersorgungswegBestand> vwsRente = getKunde().getVersorgungssituation().getVersorgungsweg(vwTypen, getVipa());
            foreach (VersorgungswegBestand vw in vwsRente)
            {
                IListJN<Einkommen> einkommenListe = vw.getListVersorgungswegAlsEinkommen();

                // Sonderregelung für BAV Direktversicherung:
                if (vw.getVersorgungswegType() == VersorgungswegType.BAVDirektversicherung40b)
                {
                    // For 40b contracts the fictitious-pension Einkommen list replaces the normal
                    // list, so only that list's amounts are added.
                    einkommenListe = vw.getListVersorgungswegAlsEinkommenDirektversicherung40bFiktiveRente();
                }

                foreach (Einkommen einkommen in einkommenListe)
                {
                    renteBetrag += einkommen.getBetragJahrI(getYear());
                }
            }

            return renteBetrag/12;
        }

        /// <summary>
        /// Monatsbeträge!
        /// </summary>
        /// <returns></returns>
        public decimal getSonstige()
        {
            IListJN<VersorgungswegType> vwTypen = new ListJN<VersorgungswegType>();
            // The starting list is replaced by the Schicht 3 types, and Einkommensstaffel and
            // UnbekannteVersorgungsart are added to it. No 40b substitution is made here.
            vwTypen = EnumHelper.getValuesSchicht3();
            vwTypen.add(VersorgungswegType.Einkommensstaffel);
            vwTypen.add(VersorgungswegType.UnbekannteVersorgungsart);

            decimal renteBetrag = 0;
            IListJN<VersorgungswegBestand> vwsRente = getKunde().getVersorgungssituation().getVersorgungsweg(vwTypen, getVipa());
            foreach (VersorgungswegBestand vw in vwsRente)
            {
                IListJN<Einkommen> einkommenListe = vw.getListVersorgungswegAlsEinkommen();

                foreach (Einkommen einkommen in einkommenListe)
                {
                    renteBetrag += einkommen.getBetragJahrI(getYear());
                }
            }

            // Monthly value, computed with the same yearly-sum / 12 rule as the other income
            // getters.
            return renteBetrag/12;
        }

        public bool isPflegezuschlag()
        {
            return getKunde().getPerson(getVipa()).getLohndaten().isPflegezuschlag();
        }

        public decimal getZusatzBeitrag()
        {
            return getKunde().getPerson(getVipa()).getSozialversicherungsdaten().getZusatzBeitragGKV();
        }

        /// <summary>
        /// The rente argument lets a caller test the threshold with an extra monthly pension added.
        /// getVersicherungsstatus passes 0.
        /// </summary>
        public bool isEinnahmenUnterhalbBezugsgroesse(decimal rente)
        {
            //Summe der Einnahmen

            IPerson person = getKunde().getPerson(getVipa());
            // The year of death is passed on so that the income sum can take the end of life into
            // account for this year.
            int jahrTodesfall =  getKunde().getGrunddatenOutputs().getTodesDatum(getVipa()).getYear();
            // All incomes for the year are divided by 12 and rounded before the unrounded rente is
            // added.
            decimal einnahmenMB = MathUtilsJN.roundDefault(ModulEinkommen.getSummeAlleEinnahmenJahrI(person, getYear(), getKunde().getVersorgungssituation().getVersorgungswegListe(), getVipa(), jahrTodesfall) / 12);

            //Rentenbetrag hinzufügen
            einnahmenMB += rente;

            //MB Bezugsgroesse GKV PV
            decimal bezugsgroesseMB = getBezugsgroesseGKVPV() / 7;


            // When SV gross pay is at or below the Minijobgrenze, the Minijobgrenze replaces the
            // derived monthly Bezugsgröße as the threshold.
            if (getSVBrutto() <= KernparameterSV.getKernparameter(getYear()).getMinijobgrenze())
            {
                bezugsgroesseMB = KernparameterSV.getKernparameter(getYear()).getMinijobgrenze();
            }

            //Summe der Einnahmen mit der Bezugsgröße der Krankenversicherung vergleichen
            if (einnahmenMB <= bezugsgroesseMB)
            {
                // The limit is inclusive: income exactly equal to the threshold still counts as
                // below it.
                return true;
            }
            return false;
        }

        public decimal getBezugsgroesseGKVPV()
        {
            // The growth rates come from the user's default settings for new customers, not from
            // this Kunde. A new util object is built on every call.
            KernparameterSVUtil kernparameterSV = new KernparameterSVUtil(getYear(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            // The Bezugsgröße depends on the Bundesland that the base class reports.
            return kernparameterSV.getBezugsgroesseKVPV(getBundesland());
        }
    }
}
