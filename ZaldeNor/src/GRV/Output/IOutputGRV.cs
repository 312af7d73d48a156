/*
 * Output contract that the GRV calculation writes into and callers read from, with a setter and a
 * getter for each result. Only getGesetzlicheAltersrente is a series of IListJN<BetragDatum>; all
 * other results are single numbers or flags. The ZurRegelaltersgrenze members come in Delta and
 * RenteNachVerrechnung pairs, one pair for Beitragsjahre and one for Rentenabschlag.
 */
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace ZaldeNor.GRV.Output
{
    /// <summary>
    /// Outputparameter GRV
    /// </summary>
    public interface IOutputGRV
    {

        void setGesetzlicheAltersrente(IListJN<BetragDatum> gesetzlicheAltersrente);

        /// <summary>
        /// Unlike the scalar results below, this is a list of BetragDatum entries, and the setter
        /// receives the whole list at once.
        /// </summary>
        IListJN<BetragDatum> getGesetzlicheAltersrente();

        void setVolleErwerbsminderungsrente(decimal value);

        decimal getVolleErwerbsminderungsrente();

        void setTeilweiseErwerbsminderungsrente(decimal value);

        decimal getTeilweiseErwerbsminderungsrente();

        void setRentenhoeheteilweiseBU(decimal value);

        decimal getRentenhoeheteilweiseBU();

        void setAlterRenteneintrittGRV(int value);

        /// <summary>
        /// Ages are whole ints. setRentenbeginnjahrGesetzlicheAltersrente further down also takes
        /// an int but holds a year, so the two must not be mixed.
        /// </summary>
        int getAlterRenteneintrittGRV();

        void setGesetzlicheRegelaltersrente(decimal value);

        decimal getGesetzlicheRegelaltersrente();

        void setRentenhoeheWitwenrente(decimal value);

        decimal getRentenhoeheWitwenrente();

        void setRentenhoeheHalbwaisenrente(decimal value);

        decimal getRentenhoeheHalbwaisenrente();

        void setAlterBerufseintritt(int value);

        int getAlterBerufseintritt();

        void setAnpassungZugangsfaktor(decimal value);

        decimal getAnpassungZugangsfaktor();

        void setGesamteBeitragsjahre(int value);

        int getGesamteBeitragsjahre();

        void setDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze(decimal value);

        decimal getDeltaRenteWegenBeitragsjahreZurRegelaltersgrenze();

        void setRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze(decimal value);

        decimal getRenteNachVerrechnungBeitragsjahreZurRegelaltersgrenze();

        void setDeltaRenteWegenRentenabschlagZurRegelaltersgrenze(decimal value);

        decimal getDeltaRenteWegenRentenabschlagZurRegelaltersgrenze();

        void setRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze(decimal value);

        decimal getRenteNachVerrechnungRentenabschlagZurRegelaltersgrenze();

        void setGrosseWitwenrente(bool value);

        /// <summary>
        /// Returns bool? while setGrosseWitwenrente takes a plain bool. A caller must therefore
        /// handle null, which the setter itself never passes in.
        /// </summary>
        bool? isGrosseWitwenrente();

        void setVergangeneBeitragsjahre(int value);

        int getVergangeneBeitragsjahre();

        void setEntgeltpunkteVergangeneJahre(decimal value);

        decimal getEntgeltpunkteVergangeneJahre();

        void setEntgeltpunkteGesamteJahre(decimal value);

        decimal getEntgeltpunkteGesamteJahre();

        void setRentenbeginnjahrGesetzlicheAltersrente(int value);

        int getRentenbeginnjahrGesetzlicheAltersrente();

    }
}
