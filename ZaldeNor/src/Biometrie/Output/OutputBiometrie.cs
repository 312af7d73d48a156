/*
 * Holds the results of the biometric needs analysis as decimal fields behind getter and setter
 * pairs for IOutputBiometrie. The fields fall into an occupational and earning incapacity group
 * and a survivors' provision group. CalculatorBiometrie.calculate sets every field once per run.
 * The class does no computing and keeps no link between fields, so a value read before calculate
 * is the field default: 0, except hibliBedarfProzent.
 */
namespace ZaldeNor.Biometrie.Output
{
    public class OutputBiometrie : IOutputBiometrie
    {
        // BU
        private decimal buBedarfProzent;
        /// <summary>
        /// Absolute need amount: net income times the percentage in percent mode, otherwise the
        /// amount taken unchanged from the input.
        /// </summary>
        private decimal buBedarf;
        /// <summary>
        /// The calculator floors every gap at 0, so existing cover larger than the need is stored
        /// as 0 rather than as a negative value.
        /// </summary>
        private decimal lueckeBU;
        private decimal lueckeTeilweiseEU;
        private decimal lueckeVolleEU;
        /// <summary>
        /// Uses the full reduced-earning pension like lueckeVolleEU and also subtracts the existing
        /// basic-abilities cover.
        /// </summary>
        private decimal lueckeGrundfaehigkeit;
        /// <summary>
        /// The OhneGrv fields repeat the gaps without subtracting any statutory reduced-earning
        /// pension; this is the calculator's mitGrv false case.
        /// </summary>
        private decimal lueckeOhneGrvBU;
        private decimal lueckeOhneGrvTeilweiseEU;
        private decimal lueckeOhneGrvVolleEU;
        private decimal lueckeOhneGrvGrundfaehigkeit;
        // Hinterbliebenenversorgung
        private decimal hibliBedarfProzent = 0.70M;
        /// <summary>
        /// Survivors' need: net income times the survivors' percentage in percent mode, otherwise
        /// the input amount.
        /// </summary>
        private decimal hibliBedarf;
        private decimal hibliLuecke;
        /// <summary>
        /// The gap multiplied by the coverage period and then passed through
        /// MathUtilsJN.roundWithValue; the recommended sum is built from this value.
        /// </summary>
        private decimal hibliNoetigesKapitalLuecke;
        /// <summary>
        /// Required capital plus the loan to be covered, minus existing cover, floored at 0.
        /// </summary>
        private decimal hibliEmpfohleneVersicherungssumme;

        // BU

        public void setBuBedarfProzent(decimal value) // NOSONAR
        {
            this.buBedarfProzent = value;
        }

        /// <summary>
        /// Stored as a fraction of net income, e.g. 0.75. When the need is given as an amount, the
        /// value is that amount divided by net income, or 0 when net income is 0.
        /// </summary>
        public decimal getBuBedarfProzent() // NOSONAR
        {
            return this.buBedarfProzent;
        }

        public void setBuBedarf(decimal value) // NOSONAR
        {
            this.buBedarf = value;
        }

        public decimal getBuBedarf()
        {
            return this.buBedarf;
        }

        public void setLueckeBU(decimal value) // NOSONAR
        {
            this.lueckeBU = value;
        }

        public decimal getLueckeBU()
        {
            return this.lueckeBU;
        }

        public void setLueckeTeilweiseEU(decimal value) // NOSONAR
        {
            this.lueckeTeilweiseEU = value;
        }

        public decimal getLueckeTeilweiseEU()
        {
            return this.lueckeTeilweiseEU;
        }

        public void setLueckeVolleEU(decimal value) // NOSONAR
        {
            this.lueckeVolleEU = value;
        }

        public decimal getLueckeVolleEU()
        {
            return this.lueckeVolleEU;
        }

        public void setLueckeGrundfaehigkeit(decimal value) // NOSONAR
        {
            this.lueckeGrundfaehigkeit = value;
        }

        public decimal getLueckeGrundfaehigkeit()
        {
            return this.lueckeGrundfaehigkeit;
        }

        public void setLueckeOhneGrvBU(decimal value) // NOSONAR
        {
            this.lueckeOhneGrvBU = value;
        }

        public decimal getLueckeOhneGrvBU()
        {
            return this.lueckeOhneGrvBU;
        }

        public void setLueckeOhneGrvTeilweiseEU(decimal value) // NOSONAR
        {
            this.lueckeOhneGrvTeilweiseEU = value;
        }

        public decimal getLueckeOhneGrvTeilweiseEU()
        {
            return this.lueckeOhneGrvTeilweiseEU;
        }

        public void setLueckeOhneGrvVolleEU(decimal value) // NOSONAR
        {
            this.lueckeOhneGrvVolleEU = value;
        }

        public decimal getLueckeOhneGrvVolleEU()
        {
            return this.lueckeOhneGrvVolleEU;
        }

        public void setLueckeOhneGrvGrundfaehigkeit(decimal value) // NOSONAR
        {
            this.lueckeOhneGrvGrundfaehigkeit = value;
        }

        public decimal getLueckeOhneGrvGrundfaehigkeit()
        {
            return this.lueckeOhneGrvGrundfaehigkeit;
        }

        // Hinterbliebenenversorgung

        public void setHibliBedarfProzent(decimal value) // NOSONAR
        {
            this.hibliBedarfProzent = value;
        }

        /// <summary>
        /// Returns 0.70 until the setter is called. Each calculator run replaces it with the input
        /// percentage or the derived ratio.
        /// </summary>
        public decimal getHibliBedarfProzent() // NOSONAR
        {
            return this.hibliBedarfProzent;
        }

        public void setHibliBedarf(decimal value) // NOSONAR
        {
            this.hibliBedarf = value;
        }

        public decimal getHibliBedarf()
        {
            return this.hibliBedarf;
        }

        public void setHibliLuecke(decimal value) // NOSONAR
        {
            this.hibliLuecke = value;
        }

        public decimal getHibliLuecke()
        {
            return this.hibliLuecke;
        }

        public void setHibliNoetigesKapitalLuecke(decimal value) // NOSONAR
        {
            this.hibliNoetigesKapitalLuecke = value;
        }

        public decimal getHibliNoetigesKapitalLuecke()
        {
            return this.hibliNoetigesKapitalLuecke;
        }

        public void setHibliEmpfohleneVersicherungssumme(decimal value) // NOSONAR
        {
            this.hibliEmpfohleneVersicherungssumme = value;
        }

        public decimal getHibliEmpfohleneVersicherungssumme()
        {
            return this.hibliEmpfohleneVersicherungssumme;
        }
    }
}
