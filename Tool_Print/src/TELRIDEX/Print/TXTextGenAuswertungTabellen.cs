/*
 * Adapts the shared evaluation-tables generator to Riester scenarios: the scenario's Riester
 * pension path is stored in the base class and then passed on as the only pension path.
 */
using System.Windows.Forms;
using Common_Base.Config;
using Common_Base.Print;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Tool_Core.Riester.Model.SzenarioDaten;
using Common_Print.TextGenerators;

namespace Tool_Print.TELRIDEX.Print
{
    public class TXTextGenAuswertungTabellen : Common_Print.TextGenerators.TXTextGenAuswertungTabellen
    {
        protected override void fillVersorgungswegeRente()
        {
            base.setVersorgungsWegRiester(((RiesterSzenario)getKunde().getSzenario()).getVersorgungsWegRiester());
        }

        protected override void ErsetzeTextvariablen()
        {
            base.ErsetzeTextvariablen();
            // Reads back the path that fillVersorgungswegeRente stored and wraps it in a
            // one-element list.
            ListJN<VersorgungswegRente> vrListe = new ListJN<VersorgungswegRente>();
            vrListe.Add(base.getVersorgungsWegRiester());
            setVersorgungswegeRente(vrListe);
        }
    }


}
