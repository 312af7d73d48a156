/*
 * Models a client's accident cover. It derives a recommended and a maximum sum from the current
 * gross income and returns the user's own sum only once the change flag is set. It reports the
 * open gap and the gap left after implementation. The income is chosen by occupation group and
 * raised to a tax allowance of the calculation year when too low. The gap chain is the wish minus
 * existing cover, then minus the implemented sum, each floored at 0. The two amount setters raise
 * a data-changed event with old and new value, but the flag setter raises none.
 */
using System;
using Common_Core.Module;
using ZaldeNor.Steuer.Input.Kernparameter;
using Common_Base.Application;

namespace EvnoTo.BIO.Model.SzenarioDaten
{
    /// <summary>
    /// Accident cover. The recommended sum is 3× gross income and the maximum is 5×, both rounded
    /// to hundreds with a floor of 1000.
    /// </summary>
    public class Unfall : Common_Core.Basisklassen.AbstractBaseObject
    {
        /// <summary>
        /// Stored wish. A value set while the change flag is false stays hidden until the flag is
        /// turned on.
        /// </summary>
        private Decimal gewuenschteVersicherungssummeCL = 0;
        private Decimal bestehendeAbsicherungCL= 0;
        /// <summary>
        /// Setting this flag raises no data-changed event, so listeners only notice it through a
        /// later amount setter call.
        /// </summary>
        private Boolean geaendertVersicherungssummeCL = false;

        public Decimal getMinVersicherungssummeCL()
        {
            // With a minimum of 0, the Math.Max steps in the sum formulas only turn a negative
            // income product into 0, which aufrunden then lifts to 1000.
            return 0;
        }

        public void setGewuenschteVersicherungssummeCl(Decimal value)
        {
            Decimal alterWert = gewuenschteVersicherungssummeCL;
            gewuenschteVersicherungssummeCL = value;
            doDataChangedEvent(alterWert, gewuenschteVersicherungssummeCL);
        }

        /// <summary>
        /// Until the user has flagged the sum as changed, the stored value is ignored and the
        /// recommendation is returned.
        /// </summary>
        public Decimal getGewuenschteVersicherungssummeCl()
        {
            if (!isGeaendertVersicherungssummeCl())
            {
                return getEmpfohleneVersicherungssummeCL();
            }
            return gewuenschteVersicherungssummeCL;
        }

        public void setBestehendeAbsicherungCl(Decimal value)
        {
            Decimal alterWert = bestehendeAbsicherungCL;
            bestehendeAbsicherungCL = value;
            doDataChangedEvent(alterWert, bestehendeAbsicherungCL);
        }

        public Decimal getBestehendeAbsicherungCl()
        {
            return bestehendeAbsicherungCL;
        }

        public void setGeaendertVersicherungssummeCl(Boolean value)
        {
            geaendertVersicherungssummeCL = value;
        }

        public Boolean isGeaendertVersicherungssummeCl()
        {
            return geaendertVersicherungssummeCL;
        }

        /// <summary>
        /// The income source depends on the occupation group. Low incomes are raised to the tax
        /// allowance for adults or the child allowance for minors.
        /// </summary>
        public Decimal getBruttoeinkommenAktuellesJahr()
        {
            Decimal gehalt;
            // Freelancers use self-employment income, mini-jobbers their mini-job pay, and every
            // other group the gross salary.
            switch (getKunde().getInteressent().getBerufsgruppe())
            {
                case Common_Base_Calc.Types.Enums.Berufsgruppe.FREIBERUFLER:
                    gehalt= getKunde().getInteressent().getEinnahmen().getEinnahmenSelbstaendigeTaetigkeit().getBetragswert();
                    break;
                case Common_Base_Calc.Types.Enums.Berufsgruppe.MINIJOB:
                    gehalt= getKunde().getInteressent().getEinnahmen().getMiniJobGehalt().getBetragswert();
                    break;
                default:
                    gehalt = getKunde().getInteressent().getEinnahmen().getBruttogehalt().getBetragswert();
                break;
            }

            // Allowances come from the tax parameters for the year of the calculation date, so the
            // same income can give different results in different years.
            ZaldeNor.Steuer.Input.Kernparameter.IKernparameterST kernparamtersT =
                    KernparameterST.getKernparameter(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());

            Decimal grundFreibetrag = kernparamtersT.getGrundfreibetrag();
            Decimal kinderFreibetrag = kernparamtersT.getKinderfreibetrag();
            // Adults are compared only with the basic allowance and minors only with the child
            // allowance. An income at or above the matching allowance is returned unchanged.
            if (gehalt < grundFreibetrag && getKunde().getInteressent().getAlter() >= 18)
            {
                return grundFreibetrag;
            }
            if (gehalt < kinderFreibetrag && getKunde().getInteressent().getAlter() < 18)
            {
                return kinderFreibetrag;
            }

            return gehalt;
        }

        public Decimal getMaxVersicherungssummeCL()
        {
            // Example: income 40040 gives 200200 / 1000 = 200.2, which stays 200.2 at one decimal,
            // so 200200. Below age 15 at the policy start of the serious-illness product, the
            // maximum is capped at 150000.
            Decimal bigMax = aufrunden(Math.Round((Math.Max(5*getBruttoeinkommenAktuellesJahr(), getMinVersicherungssummeCL())/1000), 1, MidpointRounding.AwayFromZero)*1000);
            // Age is measured exactly at the serious-illness product's policy start, not at the
            // calculation date.
            if (getKunde().getInteressent().getAlterExakt(((BIOSzenario)getKunde().getSzenario()).getSKV().getVersicherungsbeginn()) < 15 &&
                bigMax > 150000)
            {
                return 150000;
            }
            return bigMax;
        }

        /// <summary>
        /// Floors any sum below 1000 up to 1000.
        /// </summary>
        private Decimal aufrunden(decimal summe)
        {
            if (summe < 1000)
            {
                return 1000;
            }
            return summe;
        }

        /// <summary>
        /// Uses the same rounding as the maximum: divide by 1000, round to one decimal, multiply
        /// back, so results move in steps of 100. Example: income 30033 gives 90099, then 90.099,
        /// then 90.1, so 90100.
        /// </summary>
        public Decimal getEmpfohleneVersicherungssummeCL()
        {
            // Example: income 30000 gives 90000.
            return aufrunden(Math.Round((Math.Max(3 * getBruttoeinkommenAktuellesJahr(), getMinVersicherungssummeCL())/1000), 1 , MidpointRounding.AwayFromZero)*1000);
        }

        public Decimal getOffeneAbsicherungCL()
        {
            // The wish here is the recommendation unless the change flag is set. Example: wish
            // 90000 with existing cover 100000 gives 0.
            return Math.Max(getGewuenschteVersicherungssummeCl() - getBestehendeAbsicherungCl(), 0);
        }

        /// <summary>
        /// Subtracts the implemented accident sum when implementation is on, floored at 0.
        /// </summary>
        public Decimal getAbsicherungslueckeNachUmsetzungCL()
        {
            Decimal bestandVsumme = getOffeneAbsicherungCL();
            // The cast assumes the client's scenario is a BIOSzenario. Any other scenario type
            // throws InvalidCastException here.
            BIOSzenario bioszenario = (BIOSzenario)getKunde().getSzenario();
            if (bioszenario.getUmsetzungUnfall().isUmsetzen())
            {
                return Math.Max(bestandVsumme - bioszenario.getUmsetzungUnfall().getUmgesetzteVersicherungssumme(), 0);
            }
            else
            {
                return bestandVsumme;
            }
        }

        protected override void cleanUp()
        {
        }
        #region Properties

        /// <summary>
        /// The properties route through the get and set methods, so binding sees the same
        /// recommendation fallback and change events.
        /// </summary>
        public Decimal GewuenschteVersicherungssummeCl
        {
            get
            {
                return getGewuenschteVersicherungssummeCl();
            }
            set
            {
                setGewuenschteVersicherungssummeCl(value);
            }
        }

        public Decimal BestehendeAbsicherungCl
        {
            get
            {
                return getBestehendeAbsicherungCl();
            }
            set
            {
                setBestehendeAbsicherungCl(value);
            }
        }

        public Boolean GeaendertVersicherungssummeCl
        {
            get
            {
                return this.isGeaendertVersicherungssummeCl();
            }
            set
            {
                setGeaendertVersicherungssummeCl(value);
            }
        }
        #endregion
    }
}
