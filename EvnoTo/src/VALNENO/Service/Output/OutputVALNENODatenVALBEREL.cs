/*
 * Stores calculation results for the VALNENO output interfaces: contribution and saving amounts,
 * guaranteed and projected pension and capital figures, the BU pension, and an error flag with
 * error text. Each value sits in a private field behind a plain getter and setter, with no
 * computation or validation, so a value reads back exactly as last written, and decimals start at
 * 0. ErmittleGNB appends messages to the error text by reading it back first, so the text only
 * grows until a caller replaces it.
 */
using System;
using Tool_Core.VALNENO.Service.Output;

namespace EvnoTo.VALNENO.Service.Output
{
    public class OutputVALNENODatenVALBEREL : IOutputVALNENODatenVALBEREL, IOutputVALNENODaten
    {
        private decimal liquiditaetsverzicht;

        private decimal umwandlungArbeitnehmerBeitragVL;

        private decimal sozialversicherungsersparnis;

        private decimal steuerersparnis;

        private decimal entgeltumwandlung;

        private decimal arbeitgeberFoerdungGesamtInklVL;

        private decimal sparleistung;

        private decimal wirkungsgradLiquditaetsverzicht;

        /// <summary>
        /// Getter names differ from field names: getNettoaufwand reads liquiditaetsverzicht, and
        /// the BAV and product getters below read entgeltumwandlung,
        /// arbeitgeberFoerdungGesamtInklVL and sparleistung.
        /// </summary>
        public decimal getNettoaufwand()
        {
            return this.liquiditaetsverzicht;
        }

        public decimal getVLUmwandlungBeitragAN()
        {
            return this.umwandlungArbeitnehmerBeitragVL;
        }

        public decimal getSVErsparnis()
        {
            return this.sozialversicherungsersparnis;
        }

        public decimal getSteuerersparnis()
        {
            return this.steuerersparnis;
        }

        public decimal getBAVBeitragAN()
        {
            return this.entgeltumwandlung;
        }

        public decimal getBAVBeitragAG()
        {
            return this.arbeitgeberFoerdungGesamtInklVL;
        }

        public decimal getProduktbeitrag()
        {
            return this.sparleistung;
        }

        public decimal getWirkungsgradBAV()
        {
            return this.wirkungsgradLiquditaetsverzicht;
        }

        public void setNettoaufwand(decimal value)
        {
            this.liquiditaetsverzicht = value;
        }

        public void setVLUmwandlungBeitragAN(decimal value)
        {
            this.umwandlungArbeitnehmerBeitragVL = value;
        }

        public void setSVErsparnis(decimal value)
        {
            this.sozialversicherungsersparnis = value;
        }

        public void setSteuerersparnis(decimal value)
        {
            this.steuerersparnis = value;
        }

        /// <summary>
        /// This overload takes a value and stores it in entgeltumwandlung, the field returned by
        /// the parameterless getBAVBeitragAN.
        /// </summary>
        public void getBAVBeitragAN(decimal value)
        {
            this.entgeltumwandlung = value;
        }

        public void setBAVBeitragAG(decimal value)
        {
            this.arbeitgeberFoerdungGesamtInklVL = value;
        }

        public void setProduktbeitrag(decimal value)
        {
            this.sparleistung = value;
        }

        public void setWirkungsgradBAV(decimal value)
        {
            this.wirkungsgradLiquditaetsverzicht = value;
        }

        public decimal getGarantierteRente()
        {
            return garantierteRente;
        }

        public decimal getGarantierteKapitalauszahlung()
        {
            return garantierteKapitalauszahlung;
        }

        public decimal getRente()
        {
            return rente;
        }

        public decimal getKapitalauszahlung()
        {
            return kapitalauszahlung;
        }

        public void setGarantierteRente(decimal value)
        {
            garantierteRente = value;
        }

        public void setGarantierteKapitalauszahlung(decimal value)
        {
            garantierteKapitalauszahlung = value;
        }

        public void setRente(decimal value)
        {
            rente = value;
        }

        public void setKapitalauszahlung(decimal value)
        {
            kapitalauszahlung = value;
        }

        /// <summary>
        /// These fields are declared after the accessors that use them, which C# allows; they start
        /// at their defaults of 0, false and null.
        /// </summary>
        private decimal garantierteRente;
        private decimal garantierteKapitalauszahlung;
        private decimal rente;
        private decimal renteBU;
        private decimal kapitalauszahlung;
        private bool error;
        private string errortext;

        #region  IOutputVALNENODaten Members

        public void setErrorText(String value)
        {
            this.errortext = value;
        }

        /// <summary>
        /// Returns null until setErrorText is called; ErmittleGNB checks with string.IsNullOrEmpty
        /// before appending.
        /// </summary>
        public String getErrorText()
        {
            return this.errortext;
        }

        public void setError(bool value)
        {
            this.error = value;
        }

        public bool isError()
        {
            return this.error;
        }

        #endregion

        #region IOutputVALNENODaten Members


        /// <summary>
        /// ErmittleGNB writes 0 here whenever the quote has no BU benefit or no output.
        /// </summary>
        public void setBURente(decimal value)
        {
            renteBU = value;
        }

        public decimal getBURente()
        {
           return renteBU;
        }

        #endregion
    }
}
