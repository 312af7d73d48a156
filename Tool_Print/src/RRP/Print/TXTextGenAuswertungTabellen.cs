/*
 * Specialises the shared evaluation-table text generator for the Rürup scenario: it reads the
 * Basisrente and classic pension paths from the customer's scenario, and after the base text
 * replacement hands each one on in its own one-element list.
 */
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

using Tool_Core.Ruerup.Model.SzenarioDaten;

namespace Tool_Print.RRP.Print
{
    public class TXTextGenAuswertungTabellen : Common_Print.TextGenerators.TXTextGenAuswertungTabellen
    {
        /// <summary>
        /// The cast throws InvalidCastException if the customer's scenario is not a RuerupSzenario.
        /// </summary>
        protected override void fillVersorgungswegeRente()
        {
            setVersorgungsWegBasisrente(
                    ((RuerupSzenario)getKunde().getSzenario()).getVersorgungsWegBasisrente());
            setVersorgungswegKlassischeRente(
                    ((RuerupSzenario)getKunde().getSzenario()).getVersorgungswegKlassischeRente());
        }

        protected override void ErsetzeTextvariablen()
        {
            base.ErsetzeTextvariablen();
            // The Basisrente list is passed before the classic pension list, in two separate
            // calls.
            ListJN<VersorgungswegRente> staatlicheFoerderung = new ListJN<VersorgungswegRente>();
            staatlicheFoerderung.add(getVersorgungsWegBasisrente());
            setVersorgungswegeRente(staatlicheFoerderung);
            ListJN<VersorgungswegRente> kapitalAmEnde = new ListJN<VersorgungswegRente>();
            kapitalAmEnde.add(getVersorgungswegKlassischeRente());
            setVersorgungswegeRente(kapitalAmEnde);
        }
    }
}
