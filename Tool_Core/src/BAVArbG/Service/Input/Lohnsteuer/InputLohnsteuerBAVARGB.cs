/*
 * Supplies wage-tax input for a representative employee with fixed settings: class I, monthly
 * payment, factor 1, no allowances, no children and no church tax. Only the federal state and the
 * `KRV` value depend on the customer. The gross returned depends on the constructor flag: with
 * `useDefaultBrutto` set it is the stored salary; otherwise it is the value given to
 * `setBruttoeinkommen`, which stays 0 until that setter is called. `InputBAV_BAVARGB` creates this
 * class with the flag false, so callers must set the income before reading it.
 */
using ZaldeNor.Lohnsteuer.Input;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Util;
using EvraRia.Util;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using Common_Base_Calc.Util;

namespace Tool_Core.BAVArbG.Service.Input.Lohnsteuer
{
    public class InputLohnsteuerBAVARGB : ILohnsteuerInput
    { 

        private readonly DateTimeJN berechnungsdatum;
        private readonly bool useDefaultBrutto;
        private decimal bruttoeinkommen = 0m;

        private Kunde kunde = null;

        private decimal bruttogehalt = 0m;
        private decimal absetzbarerBeitragKPV = 0m;

        public InputLohnsteuerBAVARGB(
            Kunde kunde1,
            DateTimeJN berechnungsdatum1,
            bool useDefaultBrutto1,
            decimal bruttogehalt1
            )
        {
            this.kunde = kunde1; 
            this.berechnungsdatum = berechnungsdatum1;
            this.useDefaultBrutto = useDefaultBrutto1;
            this.bruttogehalt = bruttogehalt1;
        }

        public DateTimeJN getGeburtsdatum()
        {
            return berechnungsdatum;
        }

        public DateTimeJN getBerechnungsDatum()
        {
            return berechnungsdatum;
        }

        public decimal getFaktorF()
        {
            return 1m;
        }

        public Lohnsteuerklasse getLohnsteuerklasse()
        {
            return Common_Base_Calc.Types.Enums.Lohnsteuerklasse.I;
        }
        public decimal getLohnsteuerfreibetrag()
        {
            return 0m;
        }

        public Zahlungsweise getZahlungsweise()
        {
            return Zahlungsweise.Monatlich;
        }

        public decimal getLohnsteuerhinzurechnungsbetrag()
        {
            return 0m;
        }

        public int getKRV()
        {
            // Returns 1 when `CommonUtils` classifies the customer's federal state as a new state,
            // otherwise 0.
            if ( CommonUtils.isNeuesBundesland(kunde.getBundesland()))
            {
                return 1;
            }
            return 0;
        }

        public void setPKPV(decimal absetzbarerBeitragKPV1)
        {
            this.absetzbarerBeitragKPV = absetzbarerBeitragKPV1;
        }

        public decimal getPKPV()
        {
            return 0m;
        }

        public int getPKV()
        {
            return 0;
        }

        public Bundesland? getBundesland()
        {
            return kunde.getBundesland();
        }

        public bool isKirchensteuerpflichtig()
        {
            return false;
        }

        


	    
    
	    public void setBruttoeinkommen( decimal bruttoeinkommen1 )
	    {
		    this.bruttoeinkommen = bruttoeinkommen1;
	    }
    	
	    public decimal getBruttoeinkommen()
	    {
            // The flag is fixed at construction, so the same instance always answers from the same
            // source.
            if (useDefaultBrutto)
            {
                return bruttogehalt;
            }
            else
            {
                return bruttoeinkommen;
            }
        }

        public decimal getZahlKinderfreibetraege()
        {
            return 0m;
        }

        public int getPVZ()
        {
            return 0;
        }

        public decimal getZusatzbeitragssatzGKV()
        {
            // The GKV additional contribution rate is looked up by the year of the stored
            // calculation date, not the application context's current date.
            return ZaldeNor.Sozialversicherung.Input.Base.KernparameterSV.getKernparameter(this.getBerechnungsDatum().getYear()).getZusatzBeitragGKV();
        }



     }
}
