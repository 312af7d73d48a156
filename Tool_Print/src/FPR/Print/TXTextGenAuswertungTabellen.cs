/*
 * Adapts the shared evaluation-table generator to FPR scenarios. The basic-pension route is taken
 * from the FPR scenario, and after the base replacements the list of pension routes is reset to
 * hold only that one route.
 */
using EvraRia;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Print.TextGenerators;
using Common_Base;
using Common_Base.Enums;
using Common_Print;
using Common_Core.Model.SzenarioDaten;

namespace Tool_Print.FPR.Print
{
    public class TXTextGenAuswertungTabellen : Common_Print.TextGenerators.TXTextGenAuswertungTabellen
    {
        protected override void fillVersorgungswegeRente()
        {
            setVersorgungsWegBasisrente(((Tool_Core.FPR.Model.SzenarioDaten.FPRSzenario) getKunde().getSzenario()).getVersorgungsWegBasisrente());
        }

        protected override void ErsetzeTextvariablen()
        {
            // The base runs first, so the single-entry list set below is the list that remains
            // afterwards.
            base.ErsetzeTextvariablen();

            var list = new ListJN<VersorgungswegRente>
                           {
                               getVersorgungsWegBasisrente()
                           };
            setVersorgungswegeRente(list);
        }
    }
}
