using System;
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Steuer.ST2019
{

    /// <summary>
    /// Computes the 2019 annual income tax for single persons or couples; results are written to
    /// the output object as it goes.
    /// </summary>
    public class CalculatorSteuer
    {
        private readonly IInputSteuer input;
        private readonly IOutputSteuer output;
        private readonly Abgeltungssteuertarif abgeltungssteuertarif;
        private readonly bool mitRiester;
        private readonly IKernparameterST kernparameter;
        private readonly bool checkVerheiratet;

        /// <summary>
        /// checkVerheiratet decides whether married couples get the splitting tariff; mitRiester
        /// adds Riester amounts to special expenses and to the annual tax.
        /// </summary>
        public CalculatorSteuer(IInputSteuer inputSteuer, IOutputSteuer outputSteuer, Abgeltungssteuertarif abgeltungssteuertarif, bool mitRiester, bool checkVerheiratet)
        {
            input = inputSteuer;
            output = outputSteuer;
            this.abgeltungssteuertarif = abgeltungssteuertarif;
            this.mitRiester = mitRiester;
            this.checkVerheiratet = checkVerheiratet;
            kernparameter = Steuer.Input.Kernparameter.KernparameterST.getKernparameter(2019);
        }

        /// <summary>
        /// Die Methode startet die Berechnung der Steuer
        /// </summary>
        public void calculate()
        {
            if (validateInput())
            {
                decimal zvEinkommen;
                // A known taxable income skips the whole income, relief and deduction chain, so
                // those output fields are not set in that case.
                if (!input.isZVEBekannt())
                {
                    InternalOutput einkuenfte = ermittleEinkuenfte();
                    decimal gesamtbetragEinkuenfte = ermittleEinkuenfteGesamt(einkuenfte.getSummeEinkuenfteVI(), einkuenfte.getSummeEinkuenftePA());
                    // Einkommen anhand der gesamten Einkünfte ermitteln
                    decimal einkommen = ermittleEinkommen(gesamtbetragEinkuenfte);
                    zvEinkommen = ermittleZVE(einkommen);
                }
                else
                {
                    zvEinkommen = input.getZVEBekanntWert();
                }
                output.setZVEinkommen(zvEinkommen);

                // Einkommen versteuern
                decimal tariflicheSteuer = ermittleTariflicheEST(zvEinkommen);

                // Abgeltungsteuer berücksichtigen (ohne KiSt und SolZ)
                // , Kindergeld hinzurechnen sowie Riesterzulage hinzurechnen
                decimal jahressteuer = ermittleJahressteuer(tariflicheSteuer);
                output.setJahressteuer(jahressteuer);

            }
        }

        /// <summary>
        /// Die Methode addiert die Einkünfte des PA und VI
        /// sowie auch die kapitalEinkünfte des PA und VI (die mit Sparerfreibetrag)
        /// </summary>
        /// <returns>Einkommmen, KapitalEinkommen</returns>
        private InternalOutput ermittleEinkuenfte()
        {
            InternalOutput internalOutput = new InternalOutput();

            // VI (VP)
            decimal einkuenfteSelbstaendig = input.getPersonVI().getEinkuenfteSelbstaendig();
            decimal einkuenfteNichtSelbstaendig = input.getPersonVI().getEinkuenfteNichtSelbstaendig();

            // kalkuliert mit Sparerfreibetrag (Abgeltungssteuer-Tarif)
            decimal einkuenfteKapitalVI = getKapitalEinkuenfte(VIPA.VI);

            decimal einkuenfteVermietung = input.getPersonVI().getEinkuenfteVermietung();
            decimal einkuenfteSonstige = input.getPersonVI().getEinkuenfteSonstige();
            decimal einkuenfteAusserordentliche = input.getPersonVI().getAusserordentlicheEinkuenfte();
            // Total per person, including capital income only when the flat-tax option is off.
            decimal summeEinkuenfteVI = einkuenfteSelbstaendig + einkuenfteNichtSelbstaendig + einkuenfteKapitalVI + einkuenfteVermietung + einkuenfteSonstige + einkuenfteAusserordentliche;

            // PA (VP)
            decimal summeEinkuenftePA = 0;
            decimal einkuenfteKapitalPA = 0;
            if (input.isVerheiratet())
            {
                // The first person's variables are reused for the partner; summeEinkuenfteVI has already been
                // summed, so its value stays correct.
                einkuenfteSelbstaendig = input.getPersonPA().getEinkuenfteSelbstaendig();
                einkuenfteNichtSelbstaendig = input.getPersonPA().getEinkuenfteNichtSelbstaendig();

                // kalkuliert mit Sparerfreibetrag (Abgeltungssteuer-Tarif)
                einkuenfteKapitalPA = getKapitalEinkuenfte(VIPA.PA);

                einkuenfteVermietung = input.getPersonPA().getEinkuenfteVermietung();
                einkuenfteSonstige = input.getPersonPA().getEinkuenfteSonstige();
                einkuenfteAusserordentliche = input.getPersonPA().getAusserordentlicheEinkuenfte();
                summeEinkuenftePA = einkuenfteSelbstaendig + einkuenfteNichtSelbstaendig + einkuenfteKapitalPA + einkuenfteVermietung + einkuenfteSonstige + einkuenfteAusserordentliche;
            }

            internalOutput.setSummeEinkuenfteVI(summeEinkuenfteVI);
            internalOutput.setSummeEinkuenftePA(summeEinkuenftePA);
            internalOutput.setKapitalVI(einkuenfteKapitalVI);
            internalOutput.setKapitalPA(einkuenfteKapitalPA);

            // Output receives the sums before age and single-parent relief.
            output.setSummeEinkuenfteVI(summeEinkuenfteVI);
            output.setSummeEinkuenftePA(summeEinkuenftePA);

            return internalOutput;
        }

        /// <summary>
        /// this function returns the the kapital income.
        /// </summary>
        /// <param name="vipa">VI -> Versicherter</param>
        /// <returns>kapital income</returns>
        private decimal getKapitalEinkuenfte(VIPA vipa)
        {
            // Under the flat tax, capital income is taxed separately and its amount is added in
            // ermittleJahressteuer, so it must be 0 here to avoid counting it twice.
            if (abgeltungssteuertarif == Abgeltungssteuertarif.Ja)
            { // Abgeltungssteuer-Tarif
                return 0; // ### don't include kapital income with ABGELTUNGSSTEUER not with GESAMTBETRAG_DER_EINKUENFTE
            }
            decimal einkuenfteKapital;
            if (input.isVerheiratet())
            {
                einkuenfteKapital = getKapitalEinkuenfte(input.isVerheiratet(), vipa, input.getPersonVI().getEinkuenfteKapital(), input.getPersonPA().getEinkuenfteKapital());
            }
            else
            { // Alleinstehende
                einkuenfteKapital = getKapitalEinkuenfte(input.isVerheiratet(), VIPA.VI, input.getPersonVI().getEinkuenfteKapital(), 0M);
            }
            return einkuenfteKapital;
        }

        /// <summary>
        /// this function returns the the kapital income.
        /// </summary>
        /// <param name="isVerheiratet">married</param>
        /// <param name="vipa">PA (Versicherter oder Partner) or VI (ich)</param>
        private decimal getKapitalEinkuenfte(bool isVerheiratet, VIPA vipa, decimal einkuenfteKapitalVI, decimal einkuenfteKapitalPA)
        {
            decimal summeKapEink;
            if (isVerheiratet)
            {

                // hier sollen wieder bis zu 2 x Sparerfreibetrag verteilt werden

                // maximal kann der Sparerfreibetrag komplett auf einmal abgezogen werden
                decimal spfr_vi = kernparameter.getSparerfreibetrag();
                decimal spfr_pa = kernparameter.getSparerfreibetrag();

                // Same allowance split as the flat-tax calculator: the VI check runs last and wins
                // when both are below the allowance.
                if (einkuenfteKapitalPA < kernparameter.getSparerfreibetrag())
                {
                    spfr_pa = einkuenfteKapitalPA;
                    // der andere bekommt dann alles was für den Sparerfreibetrag für den Partner übrig ist
                    spfr_vi = kernparameter.getSparerfreibetrag() + kernparameter.getSparerfreibetrag() - spfr_pa;
                }

                if (einkuenfteKapitalVI < kernparameter.getSparerfreibetrag())
                {
                    spfr_vi = einkuenfteKapitalVI;
                    spfr_pa = kernparameter.getSparerfreibetrag() + kernparameter.getSparerfreibetrag() - spfr_vi;
                }

                if (vipa == VIPA.VI)
                {
                    summeKapEink = Math.Max(einkuenfteKapitalVI - spfr_vi, 0);
                }
                else
                {
                    summeKapEink = Math.Max(einkuenfteKapitalPA - spfr_pa, 0);
                }
            }
            else
            { // Alleinstehende
                // Single: one allowance, clamped at 0.
                summeKapEink = Math.Max(einkuenfteKapitalVI - kernparameter.getSparerfreibetrag(), 0);
            }

            return summeKapEink;
        }

        /// <summary>
        /// addiert die Einkünfte des PA und VI und zieht Alterentlastung für
        /// beide Partner VI und PA ab, falls sie zum Berechungsjahr über 64 Jahre alt sind
        /// </summary>
        /// <returns>einkünfte ohne Abgeltungssteuer und Alterentlastungsbetrag</returns>
        private decimal ermittleEinkuenfteGesamt(decimal summeEinkuenfteVI, decimal summeEinkuenftePA)
        {
            // Alterentlastung VI + PA abziehen falls --> 64 Jahre
            decimal alterentlastung;
            alterentlastung = getAltersentlastung(VIPA.VI);
            if (input.isVerheiratet())
            {
                alterentlastung += getAltersentlastung(VIPA.PA);
            }
            output.setAltersentlastung(alterentlastung);

            // Alleinerziehende -Entlastungsbetrag
            decimal alleinErziehend = getAlleinerziehend();

            // May become negative; only the taxable income is clamped at 0 later.
            return summeEinkuenfteVI + summeEinkuenftePA - alterentlastung - alleinErziehend;
        }


        private decimal getAlleinerziehend()
        {
            decimal entlastungsbetrag = 0;

            // Granted only to unmarried persons with at least one child. Each additional child
            // adds the surcharge, e.g. 3 children give base + 2 * surcharge.
            if (!input.isVerheiratet() && input.getKindergeldberechigteKinder().size() > 0)
            {
                entlastungsbetrag = kernparameter.getEntlastungsbetragAlleinerziehende();

                decimal erhoehung = 0;
                if (input.getKindergeldberechigteKinder().size() > 1)
                {
                    erhoehung = (input.getKindergeldberechigteKinder().size() - 1) * kernparameter.getEntlastungsbetragAlleinerziehendeKinderzuschlag();
                }

                entlastungsbetrag += erhoehung;
            }

            return entlastungsbetrag;
        }

        /// <summary>
        /// returns the Altersentlastungsbetrag
        /// </summary>
        /// <param name="vipa">VI oder PA</param>
        /// <returns>Altersentlastung</returns>
        private decimal getAltersentlastung(VIPA vipa)
        {
            decimal alterentlastung = 0;
            // Rate and cap come from the person's relief reference year, not from 2019.
            decimal altersentlastungsbetragSatz = kernparameter.getAltersentlastungsbetragSatz(input.getPerson(vipa).getAltersentlastungsJahr());
            decimal altersentlastungsbetragHoechst = kernparameter.getAltersentlastungsbetragHoechst(input.getPerson(vipa).getAltersentlastungsJahr());
            // Relief applies only above age 64; rounding up favours the taxpayer.
            if (input.getPerson(vipa).getAlter() > 64)
            {
                alterentlastung = Math.Min(input.getPerson(vipa).getEinkunefteAltersentlastungOhneKapital() * altersentlastungsbetragSatz, altersentlastungsbetragHoechst);
            }
            return Math.Ceiling(alterentlastung);
        }

        /// <summary>
        /// Die Methode zieht Vorsorgeaufwendungen und Sonderausgaben von den gesamten Einkünften ab.
        /// Sonderausgaben (Pauschale+ Riesterbeitrag+RiesterZulage+KirchenSteuer)
        /// </summary>
        /// <returns>Einkommen</returns>
        private decimal ermittleEinkommen(decimal gesamtbeitragEinkuenfte)
        {
            // Einkommen = Gesamtbetrag der Einkünfte (Z2) - Vorsorgeaufwendungen - Sonderausgaben
            return gesamtbeitragEinkuenfte - input.getVorsorgeaufwendungen() - getSonderausgaben();
        }


        /// <summary>
        /// this function is returning the Sonderausgaben Information
        /// </summary>
        private decimal getSonderausgaben()
        {
            decimal sonderausgabenpausch = kernparameter.getSonderausgabenpauschale();
            if (input.isVerheiratet())
            {
                sonderausgabenpausch *= 2;
            }

            // KirchenSteuer
            decimal sonderausgaben = Math.Max(Math.Ceiling(input.getKirchensteuer()), sonderausgabenpausch);

            // Riesterzulage
            if (mitRiester)
            {
                // zusätzlicher Vertrag gilt für VI und PA
                decimal moeglZusatzV_VI = 2100 - input.getPersonVI().getRiesterzulage();
                sonderausgaben += Math.Ceiling(input.getPersonVI().getRiesterzulage() + Math.Min(input.getPersonVI().getRiesterbeitrag(), moeglZusatzV_VI));
                if (input.isVerheiratet())
                {
                    moeglZusatzV_VI = 2100 - input.getPersonPA().getRiesterzulage();
                    sonderausgaben += Math.Ceiling(input.getPersonPA().getRiesterzulage() + Math.Min(input.getPersonPA().getRiesterbeitrag(), moeglZusatzV_VI));
                }
            }
            output.setSonderausgaben(sonderausgaben);
            return sonderausgaben;
        }

        private decimal ermittleZVE(decimal einkommen)
        {
            // Einkommen - Kinzderfreibetrag
            return Math.Max(einkommen - input.getKinderfreibetrag(), 0);
        }

        /// <summary>
        /// Die Methode berechnet die Einkommenssteuer.
        /// Die Steuertarife sind abhängig von Grenzen.
        /// </summary>
        /// <returns>tariflicheSteuer</returns>
        private decimal ermittleTariflicheEST(decimal zuvEinkommen)
        {
            /*Berechnungszeitraum 01.01.2019 - 31.12.2019                  €§32a EStG
            zu versteuerndes               Grundtarif          Splittingtarif
            Einkommen                      Steuer              Steuer
            bis 9.168 €                    0 €                 0 €
            9.169 – 14.254 €               (980,14 · y + 1.400) × y               =(DIV((980,14*ANF$1+1400)*ANF$1;1)/2)*2
            14.255 – 55.960 €             (216,16 · z + 2.397) × z + 965,58     =(DIV((216,16*H10+2397)*H10+965,58;1)/2)*2
            55.961 bis 265.326 €        0,42 · x − 8.780,90                       =DIV(0,42*H11-8780,90;1)*2
            ab 265.327 €                 0,45 · x − 16.740,68                     =DIV(0.45*H12-16740.68;1)*2
            y=            (zu versteuerndes Einkommen – 9.168) / 10.000;
            z              = (zu versteuerndes Einkommen – 14.254) / 10.000;
            x              = zu versteuerndes Einkommen.
            */
            decimal grundfreibetrag = kernparameter.getGrundfreibetrag();
            // Steuerberechnungsgrundlage
            decimal bemgl = zuvEinkommen;
            if (input.isVerheiratet() && checkVerheiratet)
            {
                // Splitting: the tariff is applied to half the income and the floored tax is
                // doubled below.
                bemgl /= 2; // ### Splittingbetrag
            }
            // An increase of the basic allowance is subtracted after halving, so it applies per
            // half, then rounded down to full euros.
            bemgl = Math.Floor(bemgl - input.getErhoehungGrundfreibetrag());
            decimal steuer;
            decimal grenzsteuersatz, y, z;
            // y and z are computed for every branch; only the one matching the bracket is used.
            y = (bemgl - grundfreibetrag) / 10000;
            z = (bemgl - 14254) / 10000;
            if (bemgl <= grundfreibetrag)
            {
                steuer = 0;
                grenzsteuersatz = 0;
            }
            else if (bemgl > grundfreibetrag && bemgl <= 14254)
            {
                steuer = (((decimal)98014 / (decimal)100) * y + 1400) * y;
                decimal koeffizient = (decimal)98014 / (decimal)10000000000;
                decimal einkommenInZone = bemgl - grundfreibetrag;
                // The marginal rate is the derivative of the bracket polynomial: 2 * 980.14e-8 *
                // (income - allowance) + 0.14.
                grenzsteuersatz = 2 * koeffizient * einkommenInZone + ((decimal)14 / (decimal)100);
            }
            else if (bemgl >= 14255 && bemgl <= 55960)
            {
                steuer = (((decimal)21616 / (decimal)100) * z + 2397) * z + ((decimal)96558 / (decimal)100);
                decimal koeffizient = (decimal)21616 / (decimal)10000000000;
                decimal einkommenInZone = bemgl - 14254;
                grenzsteuersatz = 2 * koeffizient * einkommenInZone + ((decimal)2397 / (decimal)10000);
            }
            else if (bemgl >= 55961 && bemgl <= 265326)
            {
                steuer = ((decimal)42 / (decimal)100) * bemgl - ((decimal)87809 / (decimal)10);
                grenzsteuersatz = (decimal)42 / (decimal)100;
            }
            else
            {
                steuer = ((decimal)45 / (decimal)100) * bemgl - ((decimal)1674068 / (decimal)100);
                grenzsteuersatz = (decimal)45 / (decimal)100;
            }
            decimal tariflicheSteuer;
            if (input.isVerheiratet() && checkVerheiratet)
            {
                // Flooring comes before doubling, as the tariff requires.
                tariflicheSteuer = Math.Floor(steuer) * 2; // ### Splittingbetrag
            }
            else
            {
                tariflicheSteuer = Math.Floor(steuer);
            }
            output.setGrenzsteuersatzEinkommensteuer(MathUtilsJN.roundOffPercent(grenzsteuersatz));

            return tariflicheSteuer;
        }

        /// <summary>
        /// addiert Kindergeld und Abgeltungsteuer zur Einkommenssteuer
        /// sowie die Riesterzulage
        /// </summary>
        /// <param name="tariflicheSteuer">Einkommenssteuer</param>
        /// <returns>jahressteuer</returns>
        private decimal ermittleJahressteuer(decimal tariflicheSteuer)
        {
            // Child benefit is added back to the tax; with the flat-tax option the capital tax
            // from the input is added without church tax and surcharge.
            decimal jahressteuer = tariflicheSteuer + input.getKindergeld();

            if (abgeltungssteuertarif == Abgeltungssteuertarif.Ja)
            {
                jahressteuer += input.getAbgeltungsteuer();
            }

            if (mitRiester)
            {
                // Riesterzulage aufaddieren
                jahressteuer += Math.Floor(input.getPersonVI().getRiesterzulage());
                if (input.isVerheiratet())
                {
                    jahressteuer += Math.Floor(input.getPersonPA().getRiesterzulage());
                }
            }
            return jahressteuer;
        }

        private bool validateInput()
        {
            return true;
        }
    }
}
