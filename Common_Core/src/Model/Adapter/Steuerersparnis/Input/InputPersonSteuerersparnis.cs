/*
 * Adapts one person (VI or PA) of a customer to the tax-savings input. Health-insurance status and
 * pension start are read live from the customer. The statutory pension amount is built once, from
 * the first GRV entry. The list of GKV-liable income starts empty and is filled by
 * InputSteuerersparnis, one entry per year.
 */
using ZaldeNor.Steuerersparnis.Input;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Personendaten.Versorgungssituation;
using EvraRia.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Core.Model.Kundendaten;
using Common_Base_Calc.Types.Finance;

namespace Common_Core.Model.Adapter.Steuerersparnis.Input
{
    public class InputPersonSteuerersparnis : IInputPersonSteuerersparnis
    {
        private readonly Kunde kunde;
        private readonly VIPA vipa;

        /// <summary>
        /// Stays an empty Betrag when the person has no statutory old-age pension.
        /// </summary>
        private readonly Betrag gesetzlicheRente = new Betrag();
        
        private readonly IListJN<BetragDatum> einnahmenPflichtGesetzlichKrankenversichert;

        public InputPersonSteuerersparnis(Kunde kunde1, VIPA vipa1)
        {
            this.kunde = kunde1;
            this.vipa = vipa1;
            this.einnahmenPflichtGesetzlichKrankenversichert = new ListJN<BetragDatum>();
            if (kunde.getVersorgungssituation().hatGesetzlicheAltersrente(vipa))
            {
                // Only the first GRV entry for this person is used, and it is cast to
                // GesetzlicheRente. The amount runs from the pension start to the person's date of
                // death, growing by the pension's increase rate.
                GesetzlicheRente rente = (GesetzlicheRente)kunde.getVersorgungssituation().getVersorgungsweg(VersorgungswegType.GRV, vipa).get(0);
                gesetzlicheRente = new Betrag(rente.getBruttorenteStartJahr(), rente.getRentensteigerung(), rente.getRentenStartDatum(), kunde.getGrunddatenOutputs().getTodesDatum(vipa));
            }
        }

        #region IInputPersonSteuerersparnis Member

        public Krankenversicherung getStatusKrankenversicherung()
        {
            return kunde.getPerson(vipa).getSozialversicherungsdaten().getStatusKrankenversicherung();
        }

        public DateTimeJN getRentenbeginnDatum()
        {
            return kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa);
        }

        public IListJN<BetragDatum> getEinnahmenPflichtGesetzlichKrankenversichert()
        {
            return einnahmenPflichtGesetzlichKrankenversichert;
        }

        public Betrag getGesetzlicheAltersrente()
        {
            return gesetzlicheRente;
        }

        #endregion
    }
}
