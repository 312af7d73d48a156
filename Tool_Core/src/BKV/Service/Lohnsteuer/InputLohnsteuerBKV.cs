/*
 * Adapts one employee, or none, into the ILohnsteuerInput that LohnsteuerService reads, together
 * with the gross amount and the calculation settings chosen by BKVService. When an employee is
 * present, its values win over the constructor arguments. When it is null, as in BKVService's
 * average-wage runs, each getter falls back to a constructor argument or a fixed default. The
 * gross income and the health and care amount are set through setters after construction, and
 * callers set them before handing the input to the service.
 */
using Tool_Core.BKV.Model.Interfaces;
using ZaldeNor.Lohnsteuer.Input;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using Common_Base_Calc.Util;
using ZaldeNor.Sozialversicherung.Input.Base;


namespace Tool_Core.BKV.Service.Lohnsteuer
{
    public class InputLohnsteuerBKV : ILohnsteuerInput
    {
        /// <summary>
        /// May be null. Every employee-dependent getter checks for null first.
        /// </summary>
        private readonly IMitarbeiter mitarbeiter;
        private readonly DateTimeJN berechnungsdatum;
        private decimal bruttoeinkommen;
        private decimal absetzbarerBeitragKPV;
        private Bundesland? bundesland;
        private Lohnsteuerklasse lohnsteuerklasse;
        private Zahlungsweise zahlungsweise;

        /// <summary>
        /// The Bundesland and tax class given here are used only when the employee is null.
        /// </summary>
        public InputLohnsteuerBKV(IMitarbeiter mitarbeiter1,
                                  DateTimeJN berechnungsdatum1,
                                  Bundesland? bundesland1,
                                  Lohnsteuerklasse lohnsteuerklasse1,
                                  Zahlungsweise zahlungsweise1)
        {
            mitarbeiter = mitarbeiter1;
            berechnungsdatum = berechnungsdatum1;
            bundesland = bundesland1;
            lohnsteuerklasse = lohnsteuerklasse1;
            zahlungsweise = zahlungsweise1;
        }

        public DateTimeJN getGeburtsdatum()
        {
            if(mitarbeiter == null)
            {
                return new DateTimeJN(1980, 1, 1);
            }
            return mitarbeiter.getGeburtsdatum();
        }
        public DateTimeJN getBerechnungsDatum()
        {
            return berechnungsdatum;
        }

        public decimal getFaktorF()
        {
            if(mitarbeiter == null)
            {
                return 1;
            }
            return mitarbeiter.getFaktorF();
        }

        public Lohnsteuerklasse getLohnsteuerklasse()
        {
            // With an employee present, that employee's class is returned and the constructor's
            // class is ignored.
            if(mitarbeiter == null)
            {
                return lohnsteuerklasse;
            }
            return mitarbeiter.getLohnsteuerklasse();
        }
        public decimal getLohnsteuerfreibetrag()
        {
            if(mitarbeiter == null)
            {
                return new decimal(0);
            }
            return mitarbeiter.getFreibetrag();
        }

        public Zahlungsweise getZahlungsweise()
        {
            return zahlungsweise;
        }

        public decimal getLohnsteuerhinzurechnungsbetrag()
        {
            if(mitarbeiter == null)
            {
                return new decimal(0);
            }
            return mitarbeiter.getHinzurechnungsbetrag();
        }

        public int getKRV()
        {
            // Uses the effective Bundesland, which is the employee's when one is present. Returns
            // 1 for a state that CommonUtils counts as new, otherwise 0.
            if(CommonUtils.isNeuesBundesland(getBundesland()))
            {
                    return 1;
            }
            return 0;
        }
        public void setPKPV(decimal absetzbarerBeitragKPV1)
        {
            absetzbarerBeitragKPV = absetzbarerBeitragKPV1;
        }
        public decimal getPKPV()
        {
            if(mitarbeiter == null)
            {
                return new decimal(0);
            }
            // The value stored by setPKPV is returned only for PKV employees. For GKV employees,
            // and when there is no employee, the result is 0.
            if (mitarbeiter.getKrankenversicherung() == Krankenversicherung.PKV)
            {
                return absetzbarerBeitragKPV;
            }
            return new decimal(0);
            
        }

        public int getPKV()
        {
            if(mitarbeiter == null)
            {
                return 0;
            }
            if (mitarbeiter.getKrankenversicherung() == Krankenversicherung.GKV)
            {
                return 0;
            }
            // 0 for GKV or no employee. Any other insurance kind gives 2.
            return 2;
        }

        public Bundesland? getBundesland()
        {
            if(mitarbeiter == null)
            {
                return bundesland;
            }
            return mitarbeiter.getBundesland();
        }

        public bool isKirchensteuerpflichtig()
        {
            if(mitarbeiter == null)
            {
                return false;
            }
            return mitarbeiter.isKirchensteuerpflichtig();
        }

        public void setBruttoeinkommen(decimal bruttoeinkommen1)
        {
            bruttoeinkommen = bruttoeinkommen1;
        }
        public decimal getBruttoeinkommen()
        {
            return bruttoeinkommen;
        }

        public decimal getZahlKinderfreibetraege()
        {
            if(mitarbeiter == null)
            {
                return new decimal(0);
            }
            // Tax classes V and VI get no child allowances regardless of the stored count.
            if (mitarbeiter.getLohnsteuerklasse() != Lohnsteuerklasse.V && mitarbeiter.getLohnsteuerklasse() != Lohnsteuerklasse.VI)
            {
                return mitarbeiter.getKinderfreibetrag();
            }
            return new decimal(0);
            
        }

        public int getPVZ()
        {
            if(mitarbeiter == null)
            {
                return 1;
            }
            // Example: with no children and an age of 24 by year difference the result is 1, while
            // at 23 it is 0. Without an employee it is always 1.
            if (!mitarbeiter.isKinder() && getAlter() > 23)
            {
                return 1;
            }
            return 0;
        }

        /// <summary>
        /// Year difference only, using the birth date from getGeburtsdatum.
        /// </summary>
        private int getAlter()
        {
            return berechnungsdatum.getYear() - getGeburtsdatum().getYear();
        }

        public decimal getZusatzbeitragssatzGKV()
        {
            // Reads the rate straight from the year's social-insurance parameters and does not use
            // the employee's stored ZusatzBeitragGKV.
            return KernparameterSV.getKernparameter(getBerechnungsDatum().getYear()).getZusatzBeitragGKV();
        }
    }
}
