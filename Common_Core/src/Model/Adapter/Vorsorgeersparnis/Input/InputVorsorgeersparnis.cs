/*
 * Gathers the inputs for the provision-savings calculation for the person of a customer selected
 * by vipa. The constructor reads the desired statutory retirement age and the first statutory
 * pension amount once, through a freshly built GRV service. The other getters compute on demand
 * from the customer, the application's calculation date and new social-insurance or tax service
 * instances.
 */
using ZaldeNor.GRV.Input;
using ZaldeNor.Steuer.Input;
using ZaldeNor.Vorsorgeersparnis.Input;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Personendaten.Versorgungssituation;

using EvraRia.Util;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Adapter.GRV.Input;
using Common_Core.Model.Adapter.GRV;
using Common_Core.Util;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Adapter.Steuer;

namespace Common_Core.Model.Adapter.Vorsorgeersparnis.Input
{
	/**
	 * Erstellen der Inputdaten zur Berechnung der Vorsorgeersparnis.
	 */

	public class InputVorsorgeersparnis : IInputVorsorgeersparnis
	{
		private readonly int alterGewuenschterRenteneintrittGRV;
		private readonly decimal gesetzlicheRenteBetrag;
		private readonly Kunde kunde;
		private readonly VIPA vipa;

		public InputVorsorgeersparnis (Kunde kunde1, VIPA vipa1)
		{
			kunde = kunde1;
			vipa = vipa1;
            // Without a statutory pension both readonly fields stay 0, so
            // getGesetzlicheAltersrente returns 0 and the cohort tax rate is looked up for the
            // birth year itself.
            if (kunde.getVersorgungssituation().hatGesetzlicheAltersrente(vipa)) {
                // Only the first entry of the list is used, and the cast requires it to be a
                // GesetzlicheRente.
                var gr = (GesetzlicheRente)kunde.getVersorgungssituation().getVersorgungsweg(VersorgungswegType.GESETZLICHERENTE, vipa).get(0);
                IInputGRV inputGRV = new InputGRV(kunde, vipa);
                GRVService grvService = new GRVService(inputGRV);
                alterGewuenschterRenteneintrittGRV = gr.getAlterGewuenschterRenteneintrittGRV();
                // A null output or an empty pension list leaves the amount at 0, while the
                // retirement age is still kept.
                if (grvService.getOutputGRV() != null && grvService.getOutputGRV().getGesetzlicheAltersrente().size() > 0) {
                   gesetzlicheRenteBetrag = grvService.getOutputGRV().getGesetzlicheAltersrente().get(0).getBetragswert();
	            }
            }
		}
        
        public decimal getGesetzlicheAltersrente()
        {
            return MathUtilsJN.roundDefault(gesetzlicheRenteBetrag);
        }


        public decimal getSatzKrankenPflegeVersicherung()
        {
            
            // Only statutory health insurance yields a rate; any other status returns 0.
            if (kunde.getPerson(vipa).getSozialversicherungsdaten().getStatusKrankenversicherung() ==
                    Krankenversicherung.GESETZLICH)
            {
                // Rates are taken for the year in which the pension begins.
                IInputSozialversicherung inputSV = new InputSozialversicherung(kunde, vipa ,kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear());
				return SozialversicherungsUtil.getBeitragssatzGesamtKVPV_AN(inputSV);
            }
            return 0;
        }


        public decimal getKohortensteuerSatz()
        {
            return
                ZaldeNor.Steuer.Input.Kernparameter.KernparameterST.getKernparameter(
                    AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()).getKohortensteuerSatz(
                        kunde.getPerson(vipa).getGeburtsdatum().getYear() + alterGewuenschterRenteneintrittGRV);
        }


        public decimal getSteuersatzImAlter()
        {
			IInputSteuer inputSteuer = new InputSteuer(kunde);

			SteuerService steuerService = new SteuerService(inputSteuer);

			// Scales the average tax rate to 80 percent and rounds to 4 places, so 0.2537 becomes
			// 0.20296 and then 0.2030; a new tax service is built on every call.
			return MathUtilsJN.round((steuerService.getOutput().getDurschschnittSteuersatz() * 0.8m), 4);
        }


        public int getAlterGewuenschterRenteneintrittGRV()
        {
            return alterGewuenschterRenteneintrittGRV;
        }


        public bool isVerheiratet()
        {
            return kunde.isVerheiratet();
        }
	}
}
