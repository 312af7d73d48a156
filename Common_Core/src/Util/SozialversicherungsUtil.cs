using System;
using Common_Core.Model.Adapter.Sozialversicherung;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Kundendaten;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
namespace Common_Core.Util
{
 	 /// <summary>
	 /// Utility-Manager von SV-Daten
	 /// 
	 /// </summary>
    public class SozialversicherungsUtil
    {

    
   
        /// <summary>
        /// Liefert, ob die Felder zur Eingabe der Pflichtversorgung fuer die übergebene Person eines Kunden anzuzeigen sind
        /// oder nicht
        /// </summary>
        /// <param name="k">der Kunde</param>
        /// <param name="vipa">die Person (S1, S2)</param>
        /// <returns></returns>
        private static Boolean isPflichtversorgungReadOnly(Kunde k, VIPA vipa)
        {
            // Returns true both for persons without mandatory coverage (KEINE) and for SINGLE;
            // every other Pflichtversorgung value leaves the fields editable.
            if (k.getPerson(vipa).getPflichtversorgung() == Pflichtversorgung.KEINE ||
                k.getPerson(vipa).getPflichtversorgung() == Pflichtversorgung.SINGLE)
           
            {
               return true;
            }
            return false;
        }

        /// <summary>
        /// Liefert, ob die Kundenfelder zur Eingabe des Bezuges von Versorgungswerk anzuzeigen sind
        /// oder nicht
        /// </summary>
        /// <param name="k">der Kunde</param>
        /// <param name="vipa">die Person (S1, S2)</param>
        /// <returns></returns>
        public static Boolean isPflichtversorgungVersorgungswerkReadOnly(Kunde k, VIPA vipa)
        {
            // A person whose Pflichtversorgung fields are already read-only never gets editable
            // pension-fund fields, whatever the occupational group.
            if (isPflichtversorgungReadOnly(k, vipa)) {
                return true;
            }
            // Only these five occupational groups keep the pension-fund fields editable; any group
            // added to the Berufsgruppe enum is read-only here until it is listed.
            if (k.getPerson(vipa).getBerufsgruppe() != Berufsgruppe.Lehrer_Vollt && k.getPerson(vipa).getBerufsgruppe() != Berufsgruppe.Lehrer_Teilt 
                && k.getPerson(vipa).getBerufsgruppe() != Berufsgruppe.Sonst_StB_RA_und_AerztVersorgungswerk

                && k.getPerson(vipa).getBerufsgruppe() != Berufsgruppe.LandwirtBG_LKK

                && k.getPerson(vipa).getBerufsgruppe() != Berufsgruppe.NV_BfA_BG_SelbstSI)
            {
                // Versorgungswerk kommt nur in bestimmten Berufsgruppen/Ausgabegruppen vor
                return true;
            }
            return false;
        }

        /// <summary>
        /// Steht der elementare Input GKV grundsätzlich zur Verfügung
        /// </summary>
        /// <param name="k"></param>
        /// <param name="vipa"></param>
        /// <returns></returns>
        public static Boolean isGesetzlicheKVEditierbar(Kunde k, VIPA vipa)
        {
            // Builds a fresh input for the person on every call, so the answer reflects the
            // customer data at the moment of the call.
            return new InputSozialversicherung(k, vipa).getInputGKV().isIstBeitragsvorgabe();
        }

        /// <summary>
        /// Berechnet die (Teil)KPV eines Kunden und deren Partner
        /// ggf unabhängig von inputs
        /// </summary>
        /// <param name="k"></param>
        /// <param name="vipa"></param>
        /// <returns></returns>
        public static Decimal getBeitragKPV(Kunde k, VIPA vipa)
        {
            // Order matters: a PKV status wins over any statutory input, and a statutory amount
            // the user entered wins over the computed one.
            if (k.getPerson(vipa).getSozialversicherungsdaten().getStatusKrankenversicherung()==Krankenversicherung.PKV) {
                // Entered contributions are annual amounts; dividing by 12 yields the monthly
                // figure, e.g. 4800 per year becomes 400 per month.
                return k.getPerson(vipa).getSozialversicherungsdaten().getBeitragKPVPrivatEingegeben() / 12;
            } else if (isGesetzlicheKVEditierbar(k, vipa) == true){
                return k.getPerson(vipa).getSozialversicherungsdaten().getBeitragKPVGesetzlichEingegeben() / 12;
            } else {
                // Only when no value was entered is the monthly contribution computed by the
                // service from the person's data.
                IInputSozialversicherung iinput = new InputSozialversicherung(k, vipa);
                SozialversicherungService service = new SozialversicherungService(iinput);
                return service.getBeitragKrankenPflegeVersicherung();
            }
        }


        /// <summary>
        /// Summe der Versicherungspflichtbeiträge ANteil der übergebenen/d.h. aller Personen eines Kunden
        /// Bemerkung: weder Zusatzbeitrag noch die Ergebnisänderungen von kvId, privatBetragGKV
        /// ob verheiratet oder nicht
        /// </summary>
        /// <param name="kunde"></param>
        /// <param name="jahr"></param>
        /// <returns></returns>
        public static Decimal getSozialversicherungGesamt(Kunde kunde, int jahr)
        {
            // Person S1 is always counted; S2 is added only for married customers, and only the
            // employee share including PKV is summed.
            IInputSozialversicherung input = new InputSozialversicherung(kunde, VIPA.S1, jahr);
            SozialversicherungService service = new SozialversicherungService(input);
            decimal retVal = service.getSVGesamtANMitPKV();
            if (kunde.isVerheiratet())
            {
                input = new InputSozialversicherung(kunde, VIPA.S2, jahr);
                service = new SozialversicherungService(input);
                retVal += service.getSVGesamtANMitPKV();
            }
            return retVal;
        }

        /// <summary>
        /// die Summe der Versicherungspflichtbeiträge des übergebenen/d.h. aller Personen eines Kunde
        /// über die Leistungsphase
        /// ob verheiratet oder nicht
        /// </summary>
        /// <param name="kunde"></param>
        /// <returns></returns>
        public static IListJN<BetragDatum> getSozialversicherungGesamtLeistungsphase(Kunde kunde)
        {
            IListJN<BetragDatum> retVal = new ListJN<BetragDatum>();
            // The range ends at the later of the two death years, but only if the customer is
            // married; otherwise S1's death year alone is used.
            int yearMax = kunde.getGrunddatenOutputs().getTodesDatum(VIPA.S1).getYear();
            if (kunde.isVerheiratet() && kunde.getGrunddatenOutputs().getTodesDatum(VIPA.S1).getYear() <
                kunde.getGrunddatenOutputs().getTodesDatum(VIPA.S2).getYear()) {
                    yearMax = kunde.getGrunddatenOutputs().getTodesDatum(VIPA.S2).getYear();
            }
            // Starts at S1's pension start even when S2 retires earlier, and the upper year is
            // exclusive, so the death year itself gets no entry. If pension start is not before
            // the end year, the list is empty.
            for (int year = kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.S1).getYear(); year < yearMax; year++)
            {
                // One full service calculation per year and per person, so the cost grows with the
                // length of the payout phase.
                retVal.add(new BetragDatum(getSozialversicherungGesamt(kunde, year), year));
            }
            return retVal;
        }

        /// <summary>
        /// Liefert den Arbeitnehmer Anteil am Beitragssatz der GKV inkl. Zusatzbeitrag und PV Satz ohne Zuschläge
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzGesamtKVPV_AN(IInputSozialversicherung inputSV) {
            return getBeitragssatzGesamtKV_AN(inputSV) + getBeitragssatzGesamtPV_AN(inputSV);
        }

        /// <summary>
        /// Liefert den Krankenkassen-Anteil am Beitragssatz der GKV inkl. Zusatzbeitrag
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzGesamtKV_AN(IInputSozialversicherung inputSV) {
            // The additional contribution is split evenly between employee and employer; e.g. an
            // additional rate of 0.012 adds 0.006 to each share.
            return KernparameterSV.getKernparameter(inputSV.getYear()).getBeitragssatzGKV_AN() + inputSV.getInputGKV().getZusatzBeitrag() / 2.0M;
        }

        /// <summary>
        /// Liefert den Pflegekassen-Anteil am Beitragssatz der GKV ohne Zusatzbeitrag, aber mit Zuschlägen unter Berücksichtigung von MV
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzGesamtPV_AN(IInputSozialversicherung inputSV) {
            
        // Delegates to the care-insurance helper, so the Saxony split and the childless surcharge
        // both apply to the employee share.
        return getSatzPV_AN(inputSV);
        }

        /// <summary>
        /// Liefert den Gesamtanteil am Beitragssatz der GKV inkl. Zusatzbeitrag und PV Satz ohne Zuschl
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzGesamtKVPV_AG(IInputSozialversicherung inputSV)
        {
            return getBeitragssatzGesamtKV_AG(inputSV) + getBeitragssatzGesamtPV_AG(inputSV);
        }
        /// <summary>
        /// Liefert den Gesamtanteil der Krankenkasse am Beitragssatz der GKV inkl. Zusatzbeitrag
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzGesamtKV_AG(IInputSozialversicherung inputSV)
        {
            // Uses the same half of the additional contribution as the employee share, so the
            // employee and employer shares together contain it exactly once.
            return KernparameterSV.getKernparameter(inputSV.getYear()).getBeitragssatzGKV_AG() + inputSV.getInputGKV().getZusatzBeitrag() / 2.0M;

        }
        /// <summary>
        /// Liefert den Arbeitgeber-Anteil am Beitragssatz der GKV ohne Zusatzbeitrag, aber mit Zuschlägen unter Berücksichtigung von MV
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzGesamtPV_AG(IInputSozialversicherung inputSV)
        {
      
        // The employer share never contains the childless surcharge; in Saxony it is reduced
        // instead.
        return getSatzPV_AG(inputSV);
        }

        /// <summary>
        /// Liefert den Gesamtbeitragssatz der GKV inkl. Zusatzbeitrag, PV Satz ohne Zuschlag
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzGesamtKVPV(IInputSozialversicherung inputSV)
        {
            // Sum of all four parts: health and care insurance, each for employee and employer.
            return getBeitragssatzGesamtKVPV_AN(inputSV) + getBeitragssatzGesamtKVPV_AG(inputSV);
        }
        /// <summary>
        /// Liefert den Krankenkasse-Gesamtbeitragssatz der GKV
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzGesamtKV(IInputSozialversicherung inputSV)
        {
            return getBeitragssatzGesamtKV_AN(inputSV) + getBeitragssatzGesamtKV_AG(inputSV);
        }

        /// <summary>
        /// Liefert den Pflegekasse-Gesamtbeitragssatz der GKV ohne Zusatzbeitrag, aber mit Zuschlägen unter Berücksichtigung von MV
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzGesamtPV(IInputSozialversicherung inputSV)
        {
            return getBeitragssatzGesamtPV_AN(inputSV) + getBeitragssatzGesamtPV_AG(inputSV);
        }

        /// <summary>
        /// Liefert den Arbeitnehmer Anteil am ermäßigten Beitragssatz der GKV inkl. Zusatzbeitrag und PV Satz ohne Zuschläge
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzGesamtKVPV_AN_Ermaessigt(IInputSozialversicherung inputSV)
        {
            return getBeitragssatzGesamtKV_AN_Ermaessigt(inputSV) + getBeitragssatzGesamtPV_AN_Ermaessigt(inputSV);
        }

        /// <summary>
        /// Liefert den Krankenkassen-Anteil am ermäßigten Beitragssatz der GKV inkl. Zusatzbeitrag
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzGesamtKV_AN_Ermaessigt(IInputSozialversicherung inputSV)
        {
            return KernparameterSV.getKernparameter(inputSV.getYear()).getBeitragssatzGKVErmaessigt_AN() + inputSV.getInputGKV().getZusatzBeitrag() / 2.0M;
        }

        /// <summary>
        /// Liefert den Pflegekassen-Anteil am ermäßigten Beitragssatz der GKV ohne Zusatzbeitrag aber mit Zuschlägen unter Berücksichtigung von MV
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzGesamtPV_AN_Ermaessigt(IInputSozialversicherung inputSV)
        {
     
            // The reduced rate only changes the health part; for care insurance the normal
            // employee rate is used unchanged.
            return getSatzPV_AN(inputSV);
        }

        /// <summary>
        /// Liefert den Gesamtanteil am ermäßigten Beitragssatz der GKV inkl. Zusatzbeitrag und PV Satz ohne Zuschläge
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzGesamtKVPV_AG_Ermaessigt(IInputSozialversicherung inputSV)
        {
            return getBeitragssatzGesamtKV_AG_Ermaessigt(inputSV) + getBeitragssatzGesamtPV_AG_Ermaessigt(inputSV);
        }

        /// <summary>
        /// Liefert den Krankenkassen-Gesamtanteil am ermäßigten Beitragssatz der GKV inkl. Zusatzbeitrag
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzGesamtKV_AG_Ermaessigt(IInputSozialversicherung inputSV)
        {
            return KernparameterSV.getKernparameter(inputSV.getYear()).getBeitragssatzGKVErmaessigt_AG() + inputSV.getInputGKV().getZusatzBeitrag() / 2.0M;
        }

        /// <summary>
        /// Liefert den Gesamtanteil am ermäßigten  Beitragssatz der GKV ohne Zusatzbeitrag, aber mit Zuschlägen unter Berücksichtigung von MV
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzGesamtPV_AG_Ermaessigt(IInputSozialversicherung inputSV)
        {
     
            // As for the employee side, the reduced variant reuses the normal employer
            // care-insurance rate.
            return getSatzPV_AG(inputSV);
        }

        /// <summary>
        /// Liefert den gesamten ermaessigten Beitragssatz der GKV inkl. Zusatzbeitrag, PV Satz ohne Zuschlag
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzGesamtKVPV_Ermaessigt(IInputSozialversicherung inputSV)
        {
            return getBeitragssatzGesamtKVPV_AN_Ermaessigt(inputSV) + getBeitragssatzGesamtKVPV_AG_Ermaessigt(inputSV);
        }

        /// <summary>
        /// Liefert den Krankenkasse-Gesamtbeitragssatz  der GKV ermaessigt
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzGesamtKV_Ermaessigt(IInputSozialversicherung inputSV)
        {
            return getBeitragssatzGesamtKV_AN_Ermaessigt(inputSV) + getBeitragssatzGesamtKV_AG_Ermaessigt(inputSV);
        }

        /// <summary>
        /// Liefert den Pflegekasse-Gesamtbeitragssatz  der GKV ohne Zusatzbeitrag, aber mit Zuschlägen unter Berücksichtigung von MV
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static decimal getBeitragssatzGesamtPV_Ermaessigt(IInputSozialversicherung inputSV)
        {
            return getBeitragssatzGesamtPV_AN_Ermaessigt(inputSV) + getBeitragssatzGesamtPV_AG_Ermaessigt(inputSV);
        }

        /// <summary>
        /// Freibetrag KV für BAV-Renten
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static Decimal getFreibetragKV_BAVRente(IInputSozialversicherung inputSV)
        {
            Decimal bezugsgroesse = inputSV.getInputGKV().getBezugsgroesseGKVPV();
            // The allowance is one twentieth of the reference value, rounded to cents; e.g. a
            // reference value of 3395 gives 169.75.
            return MathUtilsJN.round(bezugsgroesse / decimal.Parse("20"), 2);
        
        }

        /// <summary>
        /// Freigrenze PV für BAV-Renten, entspricht dem Freibetrag KV
        /// </summary>
        /// <param name="inputSV"></param>
        /// <returns></returns>
        public static Decimal getFreigrenzePV_BAVRente(IInputSozialversicherung inputSV)
        {
            // Same amount as the health-insurance allowance; the code does not distinguish an
            // exemption limit from an allowance.
            return getFreibetragKV_BAVRente(inputSV);
        }

    /// <summary>
    /// Privatbeitragssatz der PV unter Berücksichtigung der Anzahl der Kinder
    /// Sachsen spezifischer Beitragssatz Arbeitnehmer
    /// </summary>
    /// <param name="inputSV"></param>
    /// <returns></returns>
        private static decimal getSatzPV_AN(IInputSozialversicherung inputSV) {
            decimal beitragssatzPV =  KernparameterSV.getKernparameter(inputSV.getYear()).getBeitragssatzPV();
            decimal satzAN;
            if (inputSV.getInputPV().getBundesland()==Bundesland.Sachsen)
            {
                // In Saxony the employee carries the normal half plus one extra percentage point
                // split off from the employer; e.g. a rate of 0.0305 gives 0.0305 - 0.01025 =
                // 0.02025.
                satzAN = beitragssatzPV - (beitragssatzPV - 0.01M) / 2.0M;
            }
            else {
                satzAN = beitragssatzPV / 2.0M;
            }

            // The childless surcharge is added to the employee share only, never to the employer
            // share.
            if (inputSV.getInputPV().isPflegezuschlag())
            {
                satzAN += KernparameterSV.getKernparameter(inputSV.getYear()).getBeitragssatzPVZusatzkinderlos();
            }
            return satzAN;
        }
    /// <summary>
    /// Beitragssatz der PV
    /// Sachsen spezifischer Beitragssatz Arbeitgeber
    /// </summary>
    /// <param name="inputSV"></param>
    /// <returns></returns>
        private static decimal getSatzPV_AG(IInputSozialversicherung inputSV) {
            decimal beitragssatzPV = KernparameterSV.getKernparameter(inputSV.getYear()).getBeitragssatzPV();

            if (inputSV.getInputPV().getBundesland() == Bundesland.Sachsen) {
                // Counterpart to the Saxony employee share: employee and employer shares without
                // the surcharge always add up to the full rate.
                return (beitragssatzPV - 0.01M) / 2.0M;
            } else {
                return (beitragssatzPV) / 2.0M;
	        }
        }






    }
}
