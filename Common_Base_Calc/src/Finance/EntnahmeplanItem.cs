/*
 * Holds the values for one year as plain fields with get/set pairs and does no calculation itself,
 * so every value is set and read by callers. Clone delegates to ObjectUtilsJN.shallowCopy, which
 * lets callers take a per-year copy before changing fields.
 */
namespace Common_Base_Calc.Types.Finance
{
    using EvraRia.Util;
    using System;

    public class EntnahmeplanItem : ICloneable
    {
        /// <summary>
        /// No field is checked or derived here: each starts at 0 and keeps whatever a caller sets,
        /// including negative amounts or any year number.
        /// </summary>
        private int jahr;
        private decimal kapital;
        private decimal ausschuettung;
        /// <summary>
        /// The Fiktiv values are stored apart from nettorente and kapitalNachEntnahme, and this
        /// class neither links the pairs nor keeps them in step, so a caller that updates one
        /// member of a pair must update the other explicitly if both matter.
        /// </summary>
        private decimal nettorenteFiktiv;
        private decimal nettorente;
        private decimal kapitalNachEntnahme;
        private decimal kapitalNachEntnahmeFiktiv;
        private decimal ausgabeaufschlag;
        private decimal steuern;
        private decimal sozialversicherung;
        private decimal nettoausschuettung;
        /// <summary>
        /// entnahme, kapital and kapitalNachEntnahme are independent fields, so kapitalNachEntnahme
        /// is not computed as kapital minus entnahme here; for example, kapital 1000 and entnahme
        /// 100 leave kapitalNachEntnahme at 0 until it is set.
        /// </summary>
        private decimal entnahme;
        /// <summary>
        /// Like every other field, barwertNettorente is only stored and returned here, and no
        /// discounting happens in this class.
        /// </summary>
        private decimal barwertNettorente;

        public int getJahr()
        {
            return this.jahr;
        }

        /// <summary>
        /// setJahr accepts any int with no range check, so ordering or uniqueness of years across
        /// items is up to the code that builds the list.
        /// </summary>
        public void setJahr(int jahr)
        {
            this.jahr = jahr;
        }

        public decimal getKapital()
        {
            return this.kapital;
        }

        public void setKapital(decimal kapital)
        {
            this.kapital = kapital;
        }

        public decimal getAusschuettung()
        {
            return this.ausschuettung;
        }

        public void setAusschuettung(decimal ausschuettung)
        {
            this.ausschuettung = ausschuettung;
        }

        public decimal getNettorenteFiktiv()
        {
            return this.nettorenteFiktiv;
        }

        public void setNettorenteFiktiv(decimal nettorenteFiktiv)
        {
            this.nettorenteFiktiv = nettorenteFiktiv;
        }

        public decimal getNettorente()
        {
            return this.nettorente;
        }

        public void setNettorente(decimal nettorente)
        {
            this.nettorente = nettorente;
        }

        public decimal getKapitalNachEntnahme()
        {
            return this.kapitalNachEntnahme;
        }

        public void setKapitalNachEntnahme(decimal kapitalNachEntnahme)
        {
            this.kapitalNachEntnahme = kapitalNachEntnahme;
        }

        public decimal getKapitalNachEntnahmeFiktiv()
        {
            return this.kapitalNachEntnahmeFiktiv;
        }

        public void setKapitalNachEntnahmeFiktiv(decimal kapitalNachEntnahmeFiktiv)
        {
            this.kapitalNachEntnahmeFiktiv = kapitalNachEntnahmeFiktiv;
        }

        public decimal getAusgabeaufschlag()
        {
            return this.ausgabeaufschlag;
        }

        public void setAusgabeaufschlag(decimal ausgabeaufschlag)
        {
            this.ausgabeaufschlag = ausgabeaufschlag;
        }

        public decimal getSteuern()
        {
            return this.steuern;
        }

        public void setSteuern(decimal steuern)
        {
            this.steuern = steuern;
        }

        public decimal getSozialversicherung()
        {
            return this.sozialversicherung;
        }

        public void setSozialversicherung(decimal sozialversicherung)
        {
            this.sozialversicherung = sozialversicherung;
        }

        public decimal getNettoausschuettung()
        {
            return this.nettoausschuettung;
        }

        public void setNettoausschuettung(decimal nettoausschuettung)
        {
            this.nettoausschuettung = nettoausschuettung;
        }

        public decimal getEntnahme()
        {
            return this.entnahme;
        }

        public void setEntnahme(decimal entnahme)
        {
            this.entnahme = entnahme;
        }

        public decimal getBarwertNettorente()
        {
            return this.barwertNettorente;
        }

        public void setBarwertNettorente(decimal barwertNettorente)
        {
            this.barwertNettorente = barwertNettorente;
        }

        /// <summary>
        /// Every field is an int or a decimal, so a member-wise copy shares no mutable state with
        /// this item, and changing the copy leaves the source unchanged.
        /// </summary>
        public object Clone()
        {
            return ObjectUtilsJN.shallowCopy(this);
        }
    }
}
