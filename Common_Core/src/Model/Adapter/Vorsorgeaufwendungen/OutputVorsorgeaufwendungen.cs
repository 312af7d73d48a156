/*
 * Computes deductible provision expenses for one input by running four calculations in the
 * constructor and then combining their results through comparison getters. The constructor creates
 * a 2004 output without Basisrente, a 2004 output with Basisrente, a 2009 output and a 2010
 * output. calculate then passes each of these, together with the shared input, to its own
 * calculator, so the getters read finished results. The combined getters take the larger of the
 * totals from the different rule sets. The savings getters multiply the differences between totals
 * by the input's current marginal tax rate. getOutputVorsorgeaufwendungen2004 records which 2004
 * variant won, and getVorsorgeBerechnungsvarianten2004 reports that record, so it must be called
 * first unless the input asks for BASISRENTE_CHECK.
 */
using System;

namespace Common_Core.Model.Adapter.Vorsorgeaufwendungen
{
    /**
     * Datenbereitstellung f_r die Ausgabe der Vorsorgeaufwendungen. Die Typ4-Klasse setzt die hier gekapselten Werte.
     */
    public class OutputVorsorgeaufwendungen
    {
        /// <summary>
        /// Shared by all four calculators and kept for the tax rate, the flag and the contribution
        /// lookups further down.
        /// </summary>
        private readonly InputVorsorgeaufwendungen inputVorsorgeaufwendungen;

        private OutputVorsorgeaufwendungen2004 outputVorsorgeaufwendungen2004_MitBasisrente;

        private OutputVorsorgeaufwendungen2004 outputVorsorgeaufwendungen2004_OhneBasisrente;

        private OutputVorsorgeaufwendungen2009 outputVorsorgeaufwendungen2009;

        private OutputVorsorgeaufwendungen2010 outputVorsorgeaufwendungen2010;

        /// <summary>
        /// Set only as a side effect of getOutputVorsorgeaufwendungen2004; until that runs it holds
        /// the enum's default value.
        /// </summary>
        private ZaldeNor.Vorsorgeaufwendungen.VorsorgeBerechnungsvarianten vorsorgeBerechnungsvarianten2004;


        public OutputVorsorgeaufwendungen(InputVorsorgeaufwendungen inputVorsorgeaufwendungen1)
        {
            inputVorsorgeaufwendungen = inputVorsorgeaufwendungen1;

            outputVorsorgeaufwendungen2004_OhneBasisrente = new OutputVorsorgeaufwendungen2004();
            outputVorsorgeaufwendungen2004_MitBasisrente = new OutputVorsorgeaufwendungen2004();
            outputVorsorgeaufwendungen2009 = new OutputVorsorgeaufwendungen2009();
            outputVorsorgeaufwendungen2010 = new OutputVorsorgeaufwendungen2010();

            // Runs before the constructor returns, so every getter sees output objects that have
            // already been handed to their calculators.
            calculate();
        }


        private void calculate()
        {
            // berechnen 2004
            ZaldeNor.Vorsorgeaufwendungen.AD2004.Calculator2004 calculator2004 =
                new ZaldeNor.Vorsorgeaufwendungen.AD2004.Calculator2004(inputVorsorgeaufwendungen,
                                                                            outputVorsorgeaufwendungen2004_OhneBasisrente
                    );
            // Each 2004 variant gets its own calculator instance bound to its own output object,
            // so the two results stay separate and can be compared later.
            calculator2004.calculateBeitragssummeOhneBasisrente();

            calculator2004 =
                new ZaldeNor.Vorsorgeaufwendungen.AD2004.Calculator2004(inputVorsorgeaufwendungen,
                                                                            outputVorsorgeaufwendungen2004_MitBasisrente
                    );
            calculator2004.calculateBeitragssummeMitBasisrente();

            // berechnen 2009
            ZaldeNor.Vorsorgeaufwendungen.AD2009.Calculator2009 calculator2009 =
                new ZaldeNor.Vorsorgeaufwendungen.AD2009.Calculator2009(inputVorsorgeaufwendungen,
                                                                            outputVorsorgeaufwendungen2009);
            calculator2009.calculate();

            // berechnen 2010
            ZaldeNor.Vorsorgeaufwendungen.AD2010.Calculator2010 calculator2010 =
                new ZaldeNor.Vorsorgeaufwendungen.AD2010.Calculator2010(inputVorsorgeaufwendungen,
                                                                            outputVorsorgeaufwendungen2010);
            calculator2010.calculate();
        }


        /// <summary>
        /// The setters replace the computed objects, and later getters, including the combined
        /// ones, then use the replacement; calculate is not run again.
        /// </summary>
        public void setOutputVorsorgeaufwendungen2010(OutputVorsorgeaufwendungen2010 value)
        {
            outputVorsorgeaufwendungen2010 = value;
        }


        public OutputVorsorgeaufwendungen2010 getOutputVorsorgeaufwendungen2010()
        {
            return outputVorsorgeaufwendungen2010;
        }


        public void setOutputVorsorgeaufwendungen2009(OutputVorsorgeaufwendungen2009 value)
        {
            outputVorsorgeaufwendungen2009 = value;
        }


        public OutputVorsorgeaufwendungen2009 getOutputVorsorgeaufwendungen2009()
        {
            return outputVorsorgeaufwendungen2009;
        }


        public void setOutputVorsorgeaufwendungen2004_OhneBasisrente(OutputVorsorgeaufwendungen2004 value)
        {
            outputVorsorgeaufwendungen2004_OhneBasisrente = value;
        }


        public OutputVorsorgeaufwendungen2004 getOutputVorsorgeaufwendungen2004_OhneBasisrente()
        {
            return outputVorsorgeaufwendungen2004_OhneBasisrente;
        }


        public void setOutputVorsorgeaufwendungen2004_MitBasisrente(OutputVorsorgeaufwendungen2004 value)
        {
            outputVorsorgeaufwendungen2004_MitBasisrente = value;
        }


        public OutputVorsorgeaufwendungen2004 getOutputVorsorgeaufwendungen2004_MitBasisrente()
        {
            return outputVorsorgeaufwendungen2004_MitBasisrente;
        }


        // Methoden =========================================================
        /**
              * Vorsorgeaufwendungen der Pzb in 2010 
              */

        public decimal getVorsorgeaufwendungen()
        {
            // Example: a 2010 total of 5000, with 2004 totals of 4000 without and 4500 with
            // Basisrente, gives max(5000, 4500) = 5000.
            return Math.Max(outputVorsorgeaufwendungen2010.getIngesamtAbzugsfaehig2010(), getIngesamtAbzugsfaehig2004());
        }


        public decimal getIngesamtAbzugsfaehig2004()
        {
            // Returns the better of the two 2004 variants; with 4000 and 4500 the result is 4500.
            return Math.Max(outputVorsorgeaufwendungen2004_OhneBasisrente.getIngesamtAbzugsfaehig2004(),
                            outputVorsorgeaufwendungen2004_MitBasisrente.getIngesamtAbzugsfaehig2004());
        }


        public OutputVorsorgeaufwendungen2004 getOutputVorsorgeaufwendungen2004()
        {
            // Ties go to the variant without Basisrente because the comparison is >=, and the
            // chosen variant is stored as a side effect.
            vorsorgeBerechnungsvarianten2004 = ZaldeNor.Vorsorgeaufwendungen.VorsorgeBerechnungsvarianten.OHNE_BASISRENTE;
            if (outputVorsorgeaufwendungen2004_OhneBasisrente.getIngesamtAbzugsfaehig2004() >=
                 outputVorsorgeaufwendungen2004_MitBasisrente.getIngesamtAbzugsfaehig2004())
            {
                return outputVorsorgeaufwendungen2004_OhneBasisrente;
            }
            vorsorgeBerechnungsvarianten2004 = ZaldeNor.Vorsorgeaufwendungen.VorsorgeBerechnungsvarianten.MIT_BASISRENTE;
            return outputVorsorgeaufwendungen2004_MitBasisrente;
        }


        public ZaldeNor.Vorsorgeaufwendungen.VorsorgeBerechnungsvarianten getVorsorgeBerechnungsvarianten2004()
        {
            if (inputVorsorgeaufwendungen.getVorsorgeaufwendungenVarianten() ==
                 Common_Base_Calc.Types.Enums.VorsorgeaufwendungenVarianten.BASISRENTE_CHECK)
            {
                // BASISRENTE_CHECK overrides whatever the last getOutputVorsorgeaufwendungen2004
                // call stored.
                return ZaldeNor.Vorsorgeaufwendungen.VorsorgeBerechnungsvarianten.MIT_BASISRENTE_NUR_EINMAL;
            }
            return vorsorgeBerechnungsvarianten2004;
        }


        public decimal getIngesamtAbzugsfaehig2009()
        {
            // Example: a best 2004 total of 4500 and a 2009 total of 4800 give 4800.
            return Math.Max(getIngesamtAbzugsfaehig2004(), outputVorsorgeaufwendungen2009.getIngesamtAbzugsfaehig2009());
        }

        /// <summary>
        /// Differenz zwischen Vorsorgeaufwendungen von 2010 und 2009 (letzte in der Zeile 'In Gesamthöhe abzugsfähig').
        /// 
        /// NUR zur Darstellung im Excel-Protokoll, nicht verwendet in der eigentlichen Berechnung.
        /// Wird nur angezeigt im Bereich Prüfung der Steuerersparnis 2010.
        /// </summary>
        public decimal getDifferenzVorsorgeaufwendungen20102009()
        {
            // With 5000 from getVorsorgeaufwendungen and 4800 here, the difference is 200; if the
            // 2009 side were 5200, the resulting -200 is clamped to 0.
            decimal differenz = getVorsorgeaufwendungen() - getIngesamtAbzugsfaehig2009();
            return Math.Max(differenz, 0);
        }

        public decimal getSonstigeVorsorgeaufwenungenAEG()
        {
            decimal sonstigeVorAufwAEG = 0;
            // A 2009 total of zero returns 0 directly, without comparing against 2004.
            if (getOutputVorsorgeaufwendungen2009().getIngesamtAbzugsfaehig2009() != 0)
            {
                // Example: 4800 minus the best 2004 total of 4500 gives 300; a negative difference
                // becomes 0.
                sonstigeVorAufwAEG = Math.Max(getOutputVorsorgeaufwendungen2009().getIngesamtAbzugsfaehig2009() -
                                          getIngesamtAbzugsfaehig2004(), 0);
            }
            return sonstigeVorAufwAEG;
        }


        /**
         * Ersparnis Steuern auf die Einkommensteuer für sonstige Vorsorgeaufwendungen (die schon vorher (laut Anlage
         * AEG), steuerlich abzugsfähig waren).
         * 
         * @return
         */

        public decimal getSteuerersparnisAltEinkG()
        {
            // With 300 and a marginal rate of 0.42, the saving is 126.
            decimal steuerersparnis = getSonstigeVorsorgeaufwenungenAEG()*
                                       inputVorsorgeaufwendungen.getGrenzsteuersatzGesamtHeute();
            return steuerersparnis;
        }


        private decimal getGesamtersparnisVorBelastungGKV()
        {
            decimal gesamtabzugsfaehigVorsorgeaufwend =
                getOutputVorsorgeaufwendungen2010().getIngesamtAbzugsfaehig2010();

            // Calling getOutputVorsorgeaufwendungen2004 here also updates the stored 2004 variant.
            decimal gesamtabzugsfaehigVorsorgeaufwend2004 =
                getOutputVorsorgeaufwendungen2004().getIngesamtAbzugsfaehig2004();

            // Example: 5000 minus the chosen 2004 total of 4500 is 500, which is kept at no less
            // than 0 and, multiplied by 0.42, gives 210.
            decimal diff = gesamtabzugsfaehigVorsorgeaufwend - gesamtabzugsfaehigVorsorgeaufwend2004;
            decimal steuerersparnis = Math.Max(0, diff);
            steuerersparnis *= inputVorsorgeaufwendungen.getGrenzsteuersatzGesamtHeute();

            return steuerersparnis;
        }


        public decimal getSteuerersparnisKVPVBeitraege()
        {
            decimal steuerersparnis = 0;
            if (inputVorsorgeaufwendungen.isBeruecksichtigungSteuerersparnisKVPVBeitraege())
            {
                // Subtracts the saving under the old law so it is not counted twice: 210 minus 126
                // gives 84. When the input flag is off, the result is 0 and no variant is
                // recorded.
                steuerersparnis = getGesamtersparnisVorBelastungGKV() - getSteuerersparnisAltEinkG();
            }

            return steuerersparnis;
        }


        public decimal getBeitragPflichtversorgung(Common_Base_Calc.Types.Enums.VIPA vipa)
        {
            // Delegates to the input; this value does not depend on any of the calculations.
            return inputVorsorgeaufwendungen.getBeitragPflichtversorgung(vipa);
        }


        public InputVorsorgeaufwendungen getInputVorsorgeaufwendungen()
        {
            return inputVorsorgeaufwendungen;
        }
    }
}
