/*
 * Holds the parameters of a capital investment product: five decimal rates and one flag, each with
 * a preset default. The values are reached through get/set pairs or properties over the same
 * fields, and Clone delegates to ObjectUtilsJN.shallowCopy.
 */
using System;
using EvraRia.Util;

namespace Common_Core.Model.Basisdaten
{
    [Serializable]
    public class KapitalProdukt : ICloneable
    {
        public KapitalProdukt() { }

        #region Variablen
        /// <summary>
        /// Defaults are decimal literals, so a value such as 0.054m is held exactly, without binary
        /// floating-point rounding. Setters take any value unchecked, including negative ones.
        /// </summary>
        private decimal bruttorendite = 0.054m;
        private decimal steuerpflichtigAnteil = 0.35m;
        private decimal ausgabeaufschlag = 0.05m;
        private decimal verwaltungskosten = 0.0m;
        private decimal satzTeilfreistellung = 0.3m;
        private bool thesErtrag = true;
        #endregion Variablen

        #region Setter und Getter
        public void setBruttorendite(decimal value) { bruttorendite = value; }
        public decimal getBruttorendite() { return bruttorendite; }
        public void setSteuerpflichtigAnteil(decimal value) { steuerpflichtigAnteil = value; }
        public decimal getSteuerpflichtigAnteil() { return steuerpflichtigAnteil; }
        public void setAusgabeaufschlag(decimal value) { ausgabeaufschlag = value; }
        public decimal getAusgabeaufschlag() { return ausgabeaufschlag; }
        public void setVerwaltungskosten(decimal value) { verwaltungskosten = value; }
        public decimal getVerwaltungskosten() { return verwaltungskosten; }
        public void setSatzTeilfreistellung(decimal value) { satzTeilfreistellung = value; }
        public decimal getSatzTeilfreistellung() { return satzTeilfreistellung; }
        /// <summary>
        /// The bool flag uses the getter name isThesErtrag instead of a get prefix. The ThesErtrag
        /// property reads the same field, which defaults to true.
        /// </summary>
        public void setThesErtrag(bool value) { thesErtrag = value; }
        public bool isThesErtrag() { return thesErtrag; }
        #endregion Setter und Getter

        //Copy
        public object Clone()
        {
            // Every field is a decimal or a bool, both value types, so a member-by-member copy
            // leaves the clone with no state shared with this instance.
            return ObjectUtilsJN.shallowCopy(this);
        }

        // Properties
        public decimal Bruttorendite { get { return bruttorendite; } set { bruttorendite = value; } }
        public decimal SteuerpflichtigAnteil { get { return steuerpflichtigAnteil; } set { steuerpflichtigAnteil = value; } }
        public decimal Ausgabeaufschlag { get { return ausgabeaufschlag; } set { ausgabeaufschlag = value; } }
        public decimal Verwaltungskosten { get { return verwaltungskosten; } set { verwaltungskosten = value; } }
        public decimal SatzTeilfreistellung { get { return satzTeilfreistellung; } set { satzTeilfreistellung = value; } }
        public bool ThesErtrag { get { return thesErtrag; } set { thesErtrag = value; } }
    }
}
