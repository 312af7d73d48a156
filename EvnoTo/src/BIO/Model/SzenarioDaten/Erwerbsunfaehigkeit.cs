/*
 * Works out a customer's disability coverage figures by comparing the desired coverage with what
 * is already in place and what has been implemented. Every method reaches the data through
 * getKunde().getSzenario() cast to BIOSzenario, so a customer with such a scenario must be
 * attached before any getter is called. Existing coverage adds this object's own amount to the BUS
 * and GFV amounts, and can also add a monthly share of a reduced-earning-capacity pension. The
 * open gap and the gap after implementation are both floored at zero. GFV amounts count only when
 * the Ewb_GFV setting is on.
 */
using System;
using Common_Core.Basisklassen;
using EvnoTo.Model.Einstellungen;
using EvnoTo.BIO.Model;

namespace EvnoTo.BIO.Model.SzenarioDaten
{
    public class Erwerbsunfaehigkeit : AbstractBaseObject
    {
        /// <summary>
        /// Coverage entered directly on this object, and the only state it holds.
        /// </summary>
        decimal bestehendeAbsicherung;

        #region public Properties
        public decimal BestehendeAbsicherungCL
        {
            get { return this.getBestehendeAbsicherung(); }
            set { this.setBestehendeAbsicherung(value); }
        }
        #endregion

        public void setBestehendeAbsicherung(decimal value)
        {
            decimal oldValue = this.bestehendeAbsicherung;
            this.bestehendeAbsicherung = value;
            // Raises the data-changed event with the old and new value on every set, even when the
            // value does not change.
            this.doDataChangedEvent(oldValue, this.bestehendeAbsicherung);
        }

        public decimal getBestehendeAbsicherung()
        {
            return this.bestehendeAbsicherung;
        }

        public decimal getOffeneAbsicherungCL(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente)
        {
            // Example: desired 2000 and existing 2300 give 0, not -300.
            return Math.Max(((BIOSzenario)this.getKunde().getSzenario()).getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung() - this.getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente), 0);
        }

        public decimal getGewuenschteVersicherungssumme()
        {
            return ((BIOSzenario)this.getKunde().getSzenario()).getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung();
        }

        /// <summary>
        /// The pension arguments are treated as yearly amounts and divided by 12. Example: BUS
        /// 1000, own 500, GFV off and a full pension of 12000 give 1000 + 500 + 1000 = 2500.
        /// </summary>
        public decimal getBestehendeAbsicherungGesamt(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente)
        {
            decimal absicherungBUS = ((BIOSzenario)this.getKunde().getSzenario()).getBUS().getBestehendeAbsicherung();
            decimal ret = absicherungBUS + bestehendeAbsicherung + getBestehendeAbsicherungGFV();
            // If this check is false, the pension arguments are ignored entirely.
            if (!this.getKunde().getVersorgungssituation().hatGesetzlicheAltersrente(Common_Base_Calc.Types.Enums.VIPA.VI))
            {
                //Die Erwerbsminderungsrente kann nur dann bei der Absicherung berücksichtigt werden, wenn bereits Rentenbezug besteht
                return ret;
            }

            // Any type other than volle takes the partial pension.
            if (((BIOSzenario)this.getKunde().getSzenario()).getArbeitskraftabsicherung().getErwerbsminderungsArt() == Types.Enum.Erwebsminderungsrente.volle)
            {
                //monatliche volle Erwerbsminderungsrente
                return ret + volleErwerbsminderungsrente / 12;
            }
            else
            {
                //monatliche teilweise Erwerbsminderungsrente
                return ret + teilweiseErwerbsminderungsrente / 12;
            }
        }

        /// <summary>
        /// Example: an open gap of 800 with 1000 implemented gives 0.
        /// </summary>
        public decimal getAbsicherungslueckeNachUmsetzungCL(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente)
        {
            decimal offeneAbsicherung = this.getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente);
            decimal summeUmgesetzteVersicherungssumme = this.getUmgesetzteVersicherungssummeGesamt();
            return Math.Max(offeneAbsicherung - summeUmgesetzteVersicherungssumme, 0);
        }

        public decimal getUmgesetzteVersicherungssummeGesamt()
        {
            BIOSzenario selektierteSzenario = (BIOSzenario)this.getKunde().getSzenario();
            decimal summeErwerbsminderung = selektierteSzenario.getUmsetzungEu().getUmgesetzteVersicherungssumme();
            decimal summeBUS = selektierteSzenario.getBUS().getUmgesetzteVersicherungssumme();
            decimal summeGFV = 0;
            // Applies the same Ewb_GFV rule as getBestehendeAbsicherungGFV, so GFV is counted in
            // both totals or in neither.
            if (selektierteSzenario.getArbeitskraftabsicherungEinstellungen().Ewb_GFV)
            {
                summeGFV = selektierteSzenario.getGFV().getUmgesetzteVersicherungssumme();
            }
            return summeErwerbsminderung + summeBUS + summeGFV;
        }

        public decimal getBestehendeAbsicherungGFV()
        {
            ArbeitskraftabsicherungEinstellungen einstellungen = ((BIOSzenario)this.getKunde().getSzenario()).getArbeitskraftabsicherungEinstellungen();
            if (einstellungen.Ewb_GFV == false)
            {
                return 0;
            }
            else
            {
                return ((BIOSzenario)this.getKunde().getSzenario()).getGFV().getBestehendeAbsicherung();
            }
        }

        #region IBaseObject Member

        protected override void cleanUp()
        {
        }

        #endregion
    }
}
