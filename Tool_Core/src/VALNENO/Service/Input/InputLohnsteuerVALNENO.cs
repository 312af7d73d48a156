/*
 * Adapts an IMitarbeiter to the ILohnsteuerInput interface. It turns annual employee values into
 * monthly ones by dividing by 12, and maps tax class and insurance data onto the coded values the
 * wage-tax input expects. The gross income and the deductible contribution are the only mutable
 * state, and both default to 0 until setBruttoeinkommen and setPKPV are called. When
 * useDefaultBrutto is true, the stored gross is ignored and a twelfth of the annual salary is
 * used. getKRV reads getBruttoeinkommen, so its result follows the same choice.
 */
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using EvraRia.Util;
using Tool_Core.VALNENO.Model.Interfaces;

namespace Tool_Core.VALNENO.Service.Input
{
    public class InputLohnsteuerVALNENO : ILohnsteuerInput
    {
        readonly IMitarbeiter mitarbeiter;
        /// <summary>
        /// When true, getBruttoeinkommen uses a twelfth of the annual salary and ignores any value
        /// passed to setBruttoeinkommen.
        /// </summary>
        readonly bool useDefaultBrutto;

        decimal absetzbarerBeitragKPV;
        decimal bruttoeinkommen;

        public InputLohnsteuerVALNENO(IMitarbeiter mitarbeiter, bool useDefaultBrutto)
        {
            this.mitarbeiter = mitarbeiter;
            this.useDefaultBrutto = useDefaultBrutto;
        }

        public DateTimeJN getGeburtsdatum()
        {
            return mitarbeiter.getGeburtsdatum();
        }

        /// <summary>
        /// The tax year comes from the insurance start date, not from the application's calculation
        /// date used in InputVALNENO.
        /// </summary>
        public DateTimeJN getBerechnungsDatum()
        {
            return mitarbeiter.getVersicherungsbeginn();
        }

        public decimal getFaktorF()
        {
            return mitarbeiter.getFaktorF();
        }

        public Lohnsteuerklasse getLohnsteuerklasse()
        {
            return mitarbeiter.getLohnsteuerklasse();
        }

        public decimal getLohnsteuerfreibetrag()
        {
            // The annual allowance is spread over one month, e.g. 1,200 becomes 100. This is
            // decimal division, so nothing is rounded here.
            return mitarbeiter.getFreibetrag() / 12;
        }

        public Zahlungsweise getZahlungsweise()
        {
            // Fixed to monthly pay, matching the division by 12 used for the allowance, the
            // addition amount and the default gross.
            return Zahlungsweise.MONATSLOHN;
        }

        public decimal getLohnsteuerhinzurechnungsbetrag()
        {
            return mitarbeiter.getHinzurechnungsbetrag() / 12;
        }

        public int getKRV()
        {
            // The threshold test comes first, so a gross at or below the year's Minijobgrenze
            // returns 2 even when isNeuesBundesland is true. The year is taken from
            // getBerechnungsDatum, that is, from the insurance start.
            if (getBruttoeinkommen() <= KernparameterSV.getKernparameter(getBerechnungsDatum().getYear()).getMinijobgrenze())
            {
                return 2;
            }
            else if (CommonUtils.isNeuesBundesland(mitarbeiter.getBundesland()))
            {
                return 1;
            }
            return 0;
        }

        public void setPKPV(decimal absetzbarerBeitragKPV)
        {
            this.absetzbarerBeitragKPV = absetzbarerBeitragKPV;
        }

        public decimal getPKPV()
        {
            // The stored amount is passed on only for PKV. Any other insurance gives 0, even after
            // setPKPV has been called.
            if (mitarbeiter.getKrankenversicherung() == Krankenversicherung.PKV)
            {
                return this.absetzbarerBeitragKPV;
            }
            return 0M;
        }

        public int getPKV()
        {
            // Every value other than GKV, PKV included, yields 2.
            if (mitarbeiter.getKrankenversicherung() == Krankenversicherung.GKV)
            {
                return 0;
            }
            return 2;
        }

        public Bundesland? getBundesland()
        {
            return mitarbeiter.getBundesland();
        }

        public bool isKirchensteuerpflichtig()
        {
            return mitarbeiter.isKirchensteuerpflichtig();
        }

        public void setBruttoeinkommen(decimal bruttoeinkommen)
        {
            this.bruttoeinkommen = bruttoeinkommen;
        }

        public decimal getBruttoeinkommen()
        {
            // For example, an annual salary of 48,000 gives 4,000 when useDefaultBrutto is set.
            return useDefaultBrutto ? mitarbeiter.getBruttogehalt() / 12 : bruttoeinkommen;
        }

        public decimal getZahlKinderfreibetraege()
        {
            // Child allowances are passed on only outside tax classes V and VI; those classes get
            // 0.
            if (mitarbeiter.getLohnsteuerklasse() != Lohnsteuerklasse.VI
                && mitarbeiter.getLohnsteuerklasse() != Lohnsteuerklasse.V)
            {
                return mitarbeiter.getLohndaten().getKinderfreibetrag();
            }
            return 0M;
        }

        public int getPVZ()
        {
            if (mitarbeiter.getLohndaten().isPflegezuschlag())
            {
                return 1;
            }
            return 0;
        }

        public decimal getZusatzbeitragssatzGKV()
        {
            return mitarbeiter.getZusatzBeitragGKV();
        }
    }
}
