/*
 * Input for RenditeServiceVergleich holding the net return, the return option, an individual
 * pre-tax return and a flat tax rate. The rate is taken once in the constructor from a tax run
 * over the customer, whose Abgeltungsteuersatz it keeps; the customer itself is not stored.
 */
using ZaldeNor.Steuer.Input;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Model.Kundendaten;
using Tool_Core.UKR.Types.Enums;

namespace Tool_Core.UKR.Model.Adapter.RenditeVergleich
{
    public class InputRenditeVergleich : IInputRenditeVergleich
    {
        /// <summary>
        /// Fixed at construction; later changes to the customer do not update it.
        /// </summary>
        private readonly decimal abschlagssteuersatzgesamt;
        private readonly decimal nettorendite;
        private readonly Renditevorgabe renditevorgabe;
        private readonly decimal individuelleRenditeVorSteuer;
        public InputRenditeVergleich(Kunde kunde, decimal nettorendite, Renditevorgabe renditevorgabe, decimal individuelleRenditeVorSteuer)
        {
            this.nettorendite = nettorendite;
            this.renditevorgabe = renditevorgabe;
            this.individuelleRenditeVorSteuer = individuelleRenditeVorSteuer;

            IInputSteuer inputSteuer = new InputSteuer(kunde);
            SteuerService steuerService = new Common_Core.Model.Adapter.Steuer.SteuerService(inputSteuer);
            this.abschlagssteuersatzgesamt = steuerService.getOutput().getAbgeltungsteuersatz();
        }

        public decimal getAbschlagssteuersatzgesamt()
        {
            return abschlagssteuersatzgesamt;
        }

        public decimal getNettorendite()
        {
            return nettorendite;
        }

        public Renditevorgabe getRenditevorgabe()
        {
            return renditevorgabe;
        }

        public decimal getIndividuelleRenditeVorSteuer()
        {
            return individuelleRenditeVorSteuer;
        }
    }
}
