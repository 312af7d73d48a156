/*
 * Holds three single amounts for gifts and inheritance, funeral reserves and other items, and adds
 * them into one total. reset puts all three back to zero, and the clone methods copy through
 * shallowCopy.
 */
using System;
using Common_Core.Basisklassen;
using EvraRia.Util;

namespace Common_Core.Model.SzenarioDaten.Ruhestandsbedarf
{
    [Serializable]
    public class BelastungenVererben : AbstractBaseObject, ICloneable
    {
        private decimal schenkenVererben;

        private decimal ruecklagenBestattung;

        private decimal sonstiges;

        public void setSchenkenVererben(decimal value)
        {
            schenkenVererben = value;
        }

        public decimal getSchenkenVererben()
        {
            return schenkenVererben;
        }

        public void setRuecklagenBestattung(decimal value)
        {
            ruecklagenBestattung = value;
        }

        public decimal getRuecklagenBestattung()
        {
            return ruecklagenBestattung;
        }

        public void setSonstiges(decimal value)
        {
            sonstiges = value;
        }

        public decimal getSonstiges()
        {
            return sonstiges;
        }

        /// <summary>
        /// Example: 20000 for gifts, 8000 for the funeral and 2000 other gives 30000.
        /// </summary>
        public decimal getSumme()
        {
            return getSchenkenVererben() + getRuecklagenBestattung() + getSonstiges();
        }

        public Object Clone()
        {
            return this.shallowCopy();
        }

        protected override void cleanUp()
        {
             setDirty(false);
        }

        /// <summary>
        /// Goes through the setters, so all three fields are zero afterwards and getSumme returns
        /// 0.
        /// </summary>
        public void reset()
        {
            setSchenkenVererben(0M);
            setRuecklagenBestattung(0M);
            setSonstiges(0M);
        }


        /// <summary>
        /// Typed form of Clone; the cast cannot fail because Clone returns this type.
        /// </summary>
        public BelastungenVererben clone()
        {
            return (BelastungenVererben)Clone();
        }
        #region Properties
        public decimal SchenkenVererben
        {
            get { return schenkenVererben; }
            set { schenkenVererben = value; }
        }

        public decimal RuecklagenBestattung
        {
            get { return ruecklagenBestattung; }
            set { ruecklagenBestattung = value; }
        }

        public decimal Sonstiges
        {
            get { return sonstiges; }
            set { sonstiges = value; }
        }
        #endregion

    }
}
