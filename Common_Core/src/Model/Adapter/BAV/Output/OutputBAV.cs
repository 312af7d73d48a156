/*
 * Holds the results of a company pension calculation as plain settable values, one field per
 * result plus two nested results for the states before and after conversion. Whatever computes the
 * results fills them through the setters, and readers use the getters. Decimal fields read as 0
 * until they are set, and no setter checks or derives anything from another value. The constructor
 * creates both nested results, so their getters return an object even before a setter replaces it.
 */
using Common_Base_Calc.Types.Finance;

namespace Common_Core.Model.Adapter.BAV.Output
{
    public class OutputBAV : IOutputBAV
    {
        /// <summary>
        /// Several fields are named differently from their accessors: zusatzNettoVLUmwandlung backs
        /// the InvestitionErsparnisVL pair, weitergabeAGSozVErsparnis the AGBeitragSVErsparnis
        /// pair, wirkungsgradLiquditaetsverzicht the WirkungsgradBAV pair and
        /// bruttoEntgeltumwandlung the Bruttoumwandlung pair.
        /// </summary>
        private decimal agErsparnis;
        private decimal agZuschussProzentEuro;
        private decimal beitragBestehendeDV, beitragBestehendeUK;
        private decimal bruttoEntgeltumwandlung;
        private decimal nettoaufwand;
        private decimal nettobeitrag;
        private IOutputBAV_Umwandlung outputBAV_NachUmwandlung;
        private IOutputBAV_Umwandlung outputBAV_VorUmwandlung;
        private decimal produktbeitrag;
        /// <summary>
        /// Stored separately from produktbeitrag; nothing here keeps the three values consistent,
        /// so each must be set on its own.
        /// </summary>
        private decimal produktbeitragParagraph100, produktbeitragOhneParagraph100;
        private decimal steuerErsparnis;
        private decimal svErsparnis;
        private decimal vlUmwandlungArbeitgeberBeitrag;
        private decimal vlUmwandlungArbeitnehmerBeitrag;
        private decimal weitergabeAGSozVErsparnis;
        private decimal wirkungsgradLiquditaetsverzicht;
        private decimal zusatzNettoVLUmwandlung;

        public OutputBAV()
        {
            // Default instances keep getOutputBAV_VorUmwandlung and getOutputBAV_NachUmwandlung
            // from returning null before their setters run.
            outputBAV_VorUmwandlung = new OutputBAV_Umwandlung();
            outputBAV_NachUmwandlung = new OutputBAV_Umwandlung();
        }



		public void setVLUmwandlungInvestitionErsparnisVL(decimal value)
        {
            zusatzNettoVLUmwandlung = value;
        }

        public decimal getVLUmwandlungInvestitionErsparnisVL()
        {
            return zusatzNettoVLUmwandlung;
        }

		public void setAGBeitragSVErsparnis(decimal value)
        {
            weitergabeAGSozVErsparnis = value;
        }

        public decimal getAGBeitragSVErsparnis()
        {
            return weitergabeAGSozVErsparnis;
        }

        public void setProduktbeitrag(decimal value)
        {
            produktbeitrag = value;
        }

        public decimal getProduktbeitrag()
        {
            return produktbeitrag;
        }

        public decimal getProduktbeitragParagraph100()
        {
            return produktbeitragParagraph100;
        }

        public void setProduktbeitragParagraph100(decimal value)
        {
            produktbeitragParagraph100 = value;
        }

        public decimal getProduktbeitragOhneParagraph100()
        {
            return produktbeitragOhneParagraph100;
        }

        public void setProduktbeitragOhneParagraph100(decimal value)
        {
            produktbeitragOhneParagraph100 = value;
        }

        public void setSteuerErsparnis(decimal value)
        {
            steuerErsparnis = value;
        }

        public decimal getSteuerErsparnis()
        {
            return steuerErsparnis;
        }

        public void setNettoaufwand(decimal value)
        {
            nettoaufwand = value;
        }

        public decimal getNettoaufwand()
        {
            return nettoaufwand;
        }

        public void setAGErsparnis(decimal value)
        {
            agErsparnis = value;
        }

        public decimal getAGErsparnis()
        {
            return agErsparnis;
        }

        public void setSVErsparnis(decimal value)
        {
            svErsparnis = value;
        }

        public decimal getSVErsparnis()
        {
            return svErsparnis;
        }

        public void setVLUmwandlungBeitragAN(decimal value)
        {
            // Employee side of the VL conversion; the employer side lives in
            // vlUmwandlungArbeitgeberBeitrag through the AGBeitragVLUmwandlung pair.
            vlUmwandlungArbeitnehmerBeitrag = value;
        }

        public decimal getVLUmwandlungBeitragAN()
        {
            return vlUmwandlungArbeitnehmerBeitrag;
        }

        public void setWirkungsgradBAV(decimal value)
        {
            wirkungsgradLiquditaetsverzicht = value;
        }

        public decimal getWirkungsgradBAV()
        {
            return wirkungsgradLiquditaetsverzicht;
        }

        public void setBruttoumwandlung(decimal value)
        {
            bruttoEntgeltumwandlung = value;
        }

        public decimal getBruttoumwandlung()
        {
            return bruttoEntgeltumwandlung;
        }

        public void setNettobeitrag(decimal value)
        {
            nettobeitrag = value;
        }

        public decimal getNettobeitrag()
        {
            return nettobeitrag;
        }

        public void setAGBeitragVLUmwandlung(decimal value)
        {
            vlUmwandlungArbeitgeberBeitrag = value;
        }

        public decimal getAGBeitragVLUmwandlung()
        {
            return vlUmwandlungArbeitgeberBeitrag;
        }

        public decimal getAGBeitragProzentEuro()
        {
            return agZuschussProzentEuro;
        }

        public void setAGBeitragProzentEuro(decimal value)
        {
            agZuschussProzentEuro = value;
        }

        public void setOutputBAV_VorUmwandlung(IOutputBAV_Umwandlung umwandlung)
        {
            // Replaces the default instance with the caller's object as given, so later changes to
            // that object show through the getter.
            outputBAV_VorUmwandlung = umwandlung;
        }

        public IOutputBAV_Umwandlung getOutputBAV_VorUmwandlung()
        {
            return outputBAV_VorUmwandlung;
        }

        public void setOutputBAV_NachUmwandlung(IOutputBAV_Umwandlung umwandlung)
        {
            outputBAV_NachUmwandlung = umwandlung;
        }

        public IOutputBAV_Umwandlung getOutputBAV_NachUmwandlung()
        {
            return outputBAV_NachUmwandlung;
        }

        public void setBeitragBestehendeDV(decimal value)
        {
            // The DV and UK amounts of existing contracts share one declaration line but are set
            // and read independently.
            beitragBestehendeDV = value;
        }

        public decimal getBeitragBestehendeDV()
        {
            return beitragBestehendeDV;
        }

        public void setBeitragBestehendeUK(decimal value)
        {
            beitragBestehendeUK = value;
        }

        public decimal getBeitragBestehendeUK()
        {
            return beitragBestehendeUK;
        }
    }
}
