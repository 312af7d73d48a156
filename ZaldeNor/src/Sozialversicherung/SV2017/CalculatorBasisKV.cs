using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using Common_Base_Calc;
using EvraRia.Util;
using System;

namespace ZaldeNor.Sozialversicherung.SV2017
{
    /// Die Klasse kapselt die Berechnung der Kranken- und Pfegeversicherung
    /// für den Basistarif.
    public class CalculatorBasisKV
    {
        /// Input für die Berechnung des Kranken- und Pflegeversicherungsbasistarifs.
        private readonly IInputBasisKV input;   
        /// Output für die Berechnung des Basistarifs.
        private readonly IOutputBasisKV output; 
        /// Kernparameter "Sozialversicherung".
        private readonly IKernparameterSV kernparameter;

        /// Konstruktor
        /// SV-Input-Objekt
        /// SV-Output-Objekt
        public CalculatorBasisKV(IInputBasisKV input1, IOutputBasisKV output1)
        {
            // The input and output objects are stored by reference, so results are written
            // straight into the caller's output object.
            input = input1;
            output = output1;
            // The parameter year is fixed at 2017, whatever year the input may carry.
            kernparameter = KernparameterSV.getKernparameter(2017);
        }

        /// Methode zum Starten der Berechnung.
        public void calculate()
        {
            // A negative KV contribution throws, so nothing is written to the output in that case.
            if (validateInput())
            {
                decimal nettobeitrag, faktor;
                //Berechnung im priv. Krankenversicherungsbereich
                if (input.isIstPrivat())
                {
                    //Basistarif wird vom Anbieter vorgegeben
                    if (input.isIstBasistarifBekannt())
                    {
                        // A tariff supplied by the insurer replaces the whole calculation, and no
                        // separate PV share is added on top of it.
                        nettobeitrag = input.getBasisTarifVorgegeben();
                    } else
                    {
                        //Beitrag KV absetzbar -> bei PV100 den gesamten Beitrag abziehen
                        nettobeitrag = MathUtilsJN.roundDefault(input.getBeitragKV() * input.getSatzAbsetzbarerBeitrag());
                        // With PV100 the full care premium is deductible. Otherwise it is cut by
                        // the same deductible rate as KV. Example: KV 400 and PV 50 at rate 0.8
                        // give 320 + 40 = 360, or 320 + 50 with PV100.
                        if (input.isPV100())
                        {
                            nettobeitrag += input.getBeitragPV();
                        } else
                        {
                            nettobeitrag += MathUtilsJN.roundDefault(input.getBeitragPV() * input.getSatzAbsetzbarerBeitrag());
                        }
                    }
                } else
                {
                    //GKV- und SPV-Beitrag können einfach angerechnet werden
                    faktor = 1;
                    // A sick-pay entitlement lowers the deductible KV share, because that part of
                    // the premium pays for sick pay. Without the entitlement, the factor 1 takes
                    // the full premium.
                    if (input.isIstAnspruchKrankengeld())
                    {
                        faktor = kernparameter.getAnteilGKVBasistarif();
                    }
                    // Only the KV part is rounded after scaling; the PV contribution is always
                    // added in full.
                    nettobeitrag = MathUtilsJN.roundDefault(input.getBeitragKV() * faktor) + input.getBeitragPV();
                }

                //Ausgabe
                output.setBasistarifOhneZuschuss(nettobeitrag - input.getZuschussPKV());
                // The value named "MitZuschuss" is the untouched net premium, and the subsidy is
                // subtracted only in the "OhneZuschuss" value on the line above.
                output.setBasistarifMitZuschuss(nettobeitrag);

                //Nicht absetzbar
                decimal nichtabzugsfaehig = input.getBeitragKVGesamt() + input.getBeitragPV() - nettobeitrag;
                // Uses the total KV premium, not the KV premium that was scaled. Example: total
                // 400 + PV 50 − net 360 = 90 not deductible.
                output.setNichtabzugsfaehig(nichtabzugsfaehig);
            }
        }

        /// Eingaben prüfen.
        /// Wenn der KV-Beitrag negativ ist.
        private Boolean validateInput()
        {
            if (input.getBeitragKV() < 0)
            {
                throw new Exception("BeitragKV < 0");
            }
            return true;
        }
    }
}
