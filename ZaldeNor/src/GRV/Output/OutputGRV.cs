/*
 * Serializable data holder for figures such as entry ages, contribution years, earnings points,
 * disability and survivor pensions, the pension at the regular age limit with its adjustments, and
 * a yearly old-age pension list. Each value has a plain getter and setter with no checks and no
 * derived values. Unset numbers stay 0, the flag stays false and the list stays null.
 */
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;
using System;

namespace ZaldeNor.GRV.Output
{
    /// <summary>
    /// A formatter that honours [Serializable] writes all fields, so the list stored in
    /// gesetzlicheAltersrente must itself be serializable.
    /// </summary>
    [Serializable]
    public class OutputGRV : IOutputGRV
    {
        /// <summary>
        /// Ages and years are int and amounts are decimal. Any value is accepted, including
        /// negative ones.
        /// </summary>
        private int alterBerufseintritt;

        private int alterRenteneintrittGRV;

        private decimal anpassungZugangsfaktor;

        private decimal deltaRenteWegenBeitragsjahreZurRegelaltersgrenze;

        private decimal deltaRenteWegenRentenabschlagZurRegelaltersgrenze;

        private decimal entgeltpunkteGesamteJahre;

        private decimal entgeltpunkteVergangeneJahre;

        private int gesamteBeitragsjahre;

        /// <summary>
        /// Yearly amounts with their dates; null until setGesetzlicheAltersrente is called.
        /// </summary>
        private IListJN<BetragDatum> gesetzlicheAltersrente;

        private decimal gesetzlicheRegelaltersrente;

        private bool grosseWitwenrente;

        private decimal renteNachVerrechnungBeitragsjahreZurRegelaltersgrenze;

        private decimal renteNachVerrechnungRentenabschlagZurRegelaltersgrenze;

        private decimal rentenhoeheHalbwaisenrente;

        private decimal rentenhoeheteilweiseBu;

        private decimal rentenhoeheWitwenrente;

        private decimal teilweiseErwerbsminderungsrente;

        private int vergangeneBeitragsjahre;

        private decimal volleErwerbsminderungsrente;

        /// <summary>
        /// Stored apart from alterRenteneintrittGRV, and neither is derived from the other, so a
        /// caller changing one must set the other itself.
        /// </summary>
        private int rentenbeginnjahrGesetzlicheAltersrente;

        public void setGesetzlicheAltersrente(IListJN<BetragDatum> value)
        {
            // Stores the caller's list reference, so later changes made through that reference
            // also show up here.
            this.gesetzlicheAltersrente = value;
        }

        public IListJN<BetragDatum> getGesetzlicheAltersrente()
        {
            return this.gesetzlicheAltersrente;
        }

        public void setVolleErwerbsminderungsrente(decimal value)
        {
            this.volleErwerbsminderungsrente = value;
        }

        public decimal getVolleErwerbsminderungsrente()
        {
            return this.volleErwerbsminderungsrente;
        }

        public void setTeilweiseErwerbsminderungsrente(decimal value)
        {
            this.teilweiseErwerbsminderungsrente = value;
        }

        public decimal getTeilweiseErwerbsminderungsrente()
        {
            return this.teilweiseErwerbsminderungsrente;
        }

        /// <summary>
        /// The accessor names write BU in capitals, while the field uses Bu.
        /// </summary>
        public void setRentenhoeheteilweiseBU(decimal value)
        {
            this.rentenhoeheteilweiseBu = value;
        }

        public decimal getRentenhoeheteilweiseBU()
        {
            return this.rentenhoeheteilweiseBu;
        }

        public void setAlterRenteneintrittGRV(int value)
        {
            this.alterRenteneintrittGRV = value;
        }

        public int getAlterRenteneintrittGRV()
        {
            return this.alterRenteneintrittGRV;
        }

        public void setGesetzlicheRegelaltersrente(decimal value)
        {
            this.gesetzlicheRegelaltersrente = value;
        }

        public decimal getGesetzlicheRegelaltersrente()
        {
            return this.gesetzlicheRegelaltersrente;
        }

        public void setRentenhoeheWitwenrente(decimal value)
        {
            this.rentenhoeheWitwenrente = value;
        }

        public decimal getRentenhoeheWitwenrente()
        {
            return this.rentenhoeheWitwenrente;
        }

        public void setRentenhoeheHalbwaisenrente(decimal value)
        {
            this.rentenhoeheHalbwaisenrente = value;
        }

        public decimal getRentenhoeheHalbwaisenrente()
        {
            return this.rentenhoeheHalbwaisenrente;
        }

        public void setAlterBerufseintritt(int value)
        {
            this.alterBerufseintritt = value;
        }

        public int getAlterBerufseintritt()
        {
            return this.alterBerufseintritt;
        }

        public void setAnpassungZugangsfaktor(decimal value)
        {
            this.anpassungZugangsfaktor = value;
        }

        public decimal getAnpassungZugangsfaktor()
        {
            return this.anpassungZugangsfaktor;
        }

        public void setGesamteBeitragsjahre(int value)
        {
            this.gesamteBeitragsjahre = value;
        }

        public int getGesamteBeitragsjahre()
        {
            return this.gesamteBeitragsjahre;
        }

        /// <summary>
        /// The delta and the resulting pension set below are separate values, and neither setter
        /// updates the other.
        /// </summary>
        public void setDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze(decimal value)
        {
            this.deltaRenteWegenBeitragsjahreZurRegelaltersgrenze = value;
        }

        public decimal getDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze()
        {
            return this.deltaRenteWegenBeitragsjahreZurRegelaltersgrenze;
        }

        public void setRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze(decimal value)
        {
            this.renteNachVerrechnungBeitragsjahreZurRegelaltersgrenze = value;
        }

        public decimal getRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze()
        {
            return this.renteNachVerrechnungBeitragsjahreZurRegelaltersgrenze;
        }

        public void setDeltaRenteWegenRentenabschlagZurRegelaltersgrenze(decimal value)
        {
            this.deltaRenteWegenRentenabschlagZurRegelaltersgrenze = value;
        }

        public decimal getDeltaRenteWegenRentenabschlagZurRegelaltersgrenze()
        {
            return this.deltaRenteWegenRentenabschlagZurRegelaltersgrenze;
        }

        public void setRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze(decimal value)
        {
            this.renteNachVerrechnungRentenabschlagZurRegelaltersgrenze = value;
        }

        public decimal getRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze()
        {
            return this.renteNachVerrechnungRentenabschlagZurRegelaltersgrenze;
        }

        public void setGrosseWitwenrente(bool value)
        {
            this.grosseWitwenrente = value;
        }

        /// <summary>
        /// Returns bool? although the field is a plain bool, so the result is never null and is
        /// false until set.
        /// </summary>
        public bool? isGrosseWitwenrente()
        {
            return this.grosseWitwenrente;
        }

        /// <summary>
        /// Past and total contribution years, like the two earnings-point fields, are stored
        /// independently, with no check that the past part stays within the total.
        /// </summary>
        public void setVergangeneBeitragsjahre(int value)
        {
            this.vergangeneBeitragsjahre = value;
        }

        public int getVergangeneBeitragsjahre()
        {
            return this.vergangeneBeitragsjahre;
        }

        public void setEntgeltpunkteVergangeneJahre(decimal value)
        {
            this.entgeltpunkteVergangeneJahre = value;
        }

        public decimal getEntgeltpunkteVergangeneJahre()
        {
            return this.entgeltpunkteVergangeneJahre;
        }

        public void setEntgeltpunkteGesamteJahre(decimal value)
        {
            this.entgeltpunkteGesamteJahre = value;
        }

        public decimal getEntgeltpunkteGesamteJahre()
        {
            return this.entgeltpunkteGesamteJahre;
        }

        public void setRentenbeginnjahrGesetzlicheAltersrente(int value)
        {
            this.rentenbeginnjahrGesetzlicheAltersrente = value;
        }

        public int getRentenbeginnjahrGesetzlicheAltersrente()
        {
            return this.rentenbeginnjahrGesetzlicheAltersrente;
        }
    }
}
