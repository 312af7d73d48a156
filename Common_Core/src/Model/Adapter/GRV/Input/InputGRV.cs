/*
 * Adapts a customer and the person selected by vipa to the statutory pension calculator's input
 * interface. Most getters read the customer, person or derived life data anew on every call, and
 * the calculation date comes from the application context. Two values are fixed at construction.
 * One is the number of children eligible for child benefit in the calculation year. The other is
 * the pension record, taken from the customer's supply situation or created empty. The
 * known-pension getters return 0 when the record's preset is NICHT_VORHANDEN.
 */
using ZaldeNor.GRV.Input;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Util;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using EvraRia.Util;


namespace Common_Core.Model.Adapter.GRV.Input
{
    public class InputGRV : IInputGRV
    {

        /// <summary>
        /// Set once by the constructor loop; later changes to the children or the calculation date
        /// don't update it.
        /// </summary>
        private readonly int anzahlWaisenrentenberechtigteKinder;
        private readonly GesetzlicheRente gesetzlicheRente;
        private readonly Kunde kunde;
        private readonly VIPA vipa;

        public InputGRV(Kunde kunde, VIPA vipa)
        {

            this.kunde = kunde;
            this.vipa = vipa;

            foreach (IKind kind in kunde.getKinder())
            {
                // Checks eligibility for the year of the current calculation date; the second
                // argument is passed through as is.
                if (kind.isKindergeldberechtigt(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), 1))
                {
                    anzahlWaisenrentenberechtigteKinder++;
                }
            }
            if (kunde.getVersorgungssituation().hatGesetzlicheAltersrente(vipa))
            {
                // Only reached when hatGesetzlicheAltersrente is true; takes the first
                // GRV_ALTERSRENTE entry and casts it to GesetzlicheRente.
                gesetzlicheRente = (GesetzlicheRente)kunde.getVersorgungssituation().getVersorgungsweg(VersorgungswegType.GRV_ALTERSRENTE, vipa).get(0);
            }
            else
            {
                // Empty record linked to the customer, so the getters below always have an object
                // to query.
                gesetzlicheRente = new GesetzlicheRente();
                gesetzlicheRente.setKunde(kunde);
            }

        }

        /// <summary>
        /// Runs the main constructor first, so the child count and the lookup still happen, then
        /// replaces the record with the one given.
        /// </summary>
        public InputGRV(Kunde kunde, VIPA vipa, GesetzlicheRente gesetzlicheRente) : this(kunde, vipa)
        {
            this.gesetzlicheRente = gesetzlicheRente;
        }




        public DateTimeJN getBerechnungsdatum()
        {
            return AppContextProvider.getApplicationContext().getBerechnungsdatum();
        }

        public bool isBerechnungGesetzlicheRente()
        {
            return gesetzlicheRente.isBerechnungGRVAllowed();
        }

        public Bundesland? getBundesland()
        {
            return kunde.getBundesland();
        }

        public decimal getBruttogehalt()
        {
            return kunde.getPerson(vipa).getEinnahmen().getBruttogehalt().getBetragswert();
        }

        public int getAnzahlSchulHochschuljahreUeber17()
        {
            return kunde.getPerson(vipa).getGrunddaten().getAnzahlSchulHochschuljahreUeber17();
        }

        public int getAlter()
        {
            return kunde.getPerson(vipa).getAlter();
        }

        public int getRegelaltersgrenze()
        {
            return kunde.getGrunddatenOutputs().getLebensOutput(vipa).getNormalesRentenbeginnAlter();
        }

        public int getRentenbeginnAlter()
        {
            return kunde.getGrunddatenOutputs().getRentenbeginnAlter(vipa);
        }

        public int getAlterGewuenschterRenteneintrittGRV()
        {
            return gesetzlicheRente.getAlterGewuenschterRenteneintrittGRV();
        }

        public decimal getSteigerungGesetzlicheRente()
        {
            return kunde.getPerson(vipa).getSozialversicherungsdaten().getSteigerungGesetzlicheRente();
        }

        public VorgabeGesetzlicheRente getVorgabeGesetzlicheRente()
        {
            return gesetzlicheRente.getVorgabeGesetzlicheRente();
        }

        public int getAlterFruehestMoeglicherRenteneintrittGRV()
        {
            return kunde.getGrunddatenOutputs().getLebensOutput(vipa).getAlterFruehestMoeglicherRenteneintrittGRV();

        }

        public DateTimeJN getGeburtsdatum()
        {
            return kunde.getPerson(vipa).getGeburtsdatum();
        }

        public DateTimeJN getTodesDatum()
        {
            return kunde.getGrunddatenOutputs().getTodesDatum(vipa);
        }

        public decimal getBekannteGesetzlicheAltersrente()
        {
            // With preset NICHT_VORHANDEN this returns 0 even if the record holds an amount; the
            // other known-pension getters use the same guard.
            if (gesetzlicheRente.getVorgabeGesetzlicheRente() != VorgabeGesetzlicheRente.NICHT_VORHANDEN)
            {
                return gesetzlicheRente.getBekannteGesetzlicheAltersrente();
            }
            else
            {
                return 0;
            }
        }

        public decimal getBekannteGesetzlicheRegelaltersrente()
        {
            if (gesetzlicheRente.getVorgabeGesetzlicheRente() != VorgabeGesetzlicheRente.NICHT_VORHANDEN)
            {
                return gesetzlicheRente.getBekannteGesetzlicheRegelaltersrente();
            }
            else
            {
                return 0;
            }
        }

        public decimal getBekannteGesetzlicheVolleErwerbsminderungsrente()
        {
            if (gesetzlicheRente.getVorgabeGesetzlicheRente() != VorgabeGesetzlicheRente.NICHT_VORHANDEN)
            {
                return gesetzlicheRente.getBekannteGesetzlicheVolleErwerbsminderungsrente();
            }
            else
            {
                return 0;
            }
        }

        public decimal getBekannteGesetzlicheRentenhoeheHalbwaisenrente()
        {
            if (gesetzlicheRente.getVorgabeGesetzlicheRente() != VorgabeGesetzlicheRente.NICHT_VORHANDEN)
            {
                return gesetzlicheRente.getBekannteGesetzlicheRentenhoeheHalbwaisenrente();
            }
            else
            {
                return 0;
            }
        }

        public decimal getAnzahlWaisenrentenberechtigteKinder()
        {
            // Returns the count from construction as a decimal, whereas getAnzahlKinder counts all
            // children at call time.
            return new decimal(anzahlWaisenrentenberechtigteKinder);
        }

        public int getAnzahlKinder()
        {
            return kunde.getKinder().size();
        }

        public bool isGeheiratetVor01012002()
        {
            return kunde.isGeheiratetVor01012002();
        }

        public bool isVerheiratet()
        {
            return kunde.isVerheiratet();
        }

        public DateTimeJN getGeburtsdatumPA()
        {
            // Reads the customer's other person by inverting vipa.
            return kunde.getPerson(CommonUtils.invert(vipa)).getGeburtsdatum();
        }

        public bool isKindUnter18()
        {
            return kunde.isKindUnter18(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
        }

        public decimal getBekannteGesetzlicheRentenhoeheWitwenrente()
        {
            if (gesetzlicheRente.getVorgabeGesetzlicheRente() != VorgabeGesetzlicheRente.NICHT_VORHANDEN)
            {
                return gesetzlicheRente.getBekannteGesetzlicheRentenhoeheWitwenrente();
            }
            else
            {
                return 0;
            }
        }

    }
}
