/*
 * Stores the values of one pension result set in plain decimal fields, each with one setter and
 * one getter, behind IOutputDatenVorsorgeersparnis. Nothing is computed or checked here: each
 * getter returns exactly what its setter last stored. A field that was never set reads as 0, the
 * default for Decimal, so a read made before the matching setter gets 0 rather than an error.
 */
using System;

namespace ZaldeNor.Vorsorgeersparnis.Output
{
    /// <summary>
    /// Each instance is an independent, mutable record, and OutputVorsorgeersparnis keeps three of
    /// them side by side.
    /// </summary>
    public class OutputDatenVorsorgeersparnis : IOutputDatenVorsorgeersparnis
    {
        /// <summary>
        /// Three quantities come in pairs with the suffixes VorAltEinkG and NachAltEinkG: taxable
        /// amount, tax burden and net amount. The first and last fields have no such split.
        /// </summary>
        private Decimal sozialversicherungGesetzlicheAltersrente;
        private Decimal steuerpflichtigeGesetzlicheAltersrenteVorAltEinkG;
        private Decimal steuerpflichtigeGesetzlicheAltersrenteNachAltEinkG;
        private Decimal steuerBelastungGesetzlicheAltersrenteVorAltEinkG;
        private Decimal steuerBelastungGesetzlicheAltersrenteNachAltEinkG;
        private Decimal nettorenteGesetzlicheAltersrenteVorAltEinkG;
        private Decimal nettorenteGesetzlicheAltersrenteNachAltEinkG;
        private Decimal gesetzlicheAltersrente;

        /// <summary>
        /// Setters store the argument as given, with no rounding or sign check, so negative or
        /// unrounded amounts come back unchanged from the getter.
        /// </summary>
        public void setSozialversicherungGesetzlicheAltersrente(Decimal sozialversicherungGesetzlicheAltersrente1)
        {
            sozialversicherungGesetzlicheAltersrente = sozialversicherungGesetzlicheAltersrente1;
        }

        public Decimal getSozialversicherungGesetzlicheAltersrente()
        {
            return sozialversicherungGesetzlicheAltersrente;
        }

        /// <summary>
        /// The method names carry an underscore before VorAltEinkG or NachAltEinkG while the fields
        /// do not, and each pair is matched by that suffix.
        /// </summary>
        public void setSteuerpflichtigeGesetzlicheAltersrente_VorAltEinkG(Decimal steuerpflichtigeGesetzlicheAltersrenteVorAltEinkG1)
        {
            steuerpflichtigeGesetzlicheAltersrenteVorAltEinkG = steuerpflichtigeGesetzlicheAltersrenteVorAltEinkG1;
        }

        public Decimal getSteuerpflichtigeGesetzlicheAltersrente_VorAltEinkG()
        {
            return steuerpflichtigeGesetzlicheAltersrenteVorAltEinkG;
        }

        public void setSteuerpflichtigeGesetzlicheAltersrente_NachAltEinkG(Decimal steuerpflichtigeGesetzlicheAltersrenteNachAltEinkG1)
        {
            steuerpflichtigeGesetzlicheAltersrenteNachAltEinkG = steuerpflichtigeGesetzlicheAltersrenteNachAltEinkG1;
        }

        public Decimal getSteuerpflichtigeGesetzlicheAltersrente_NachAltEinkG()
        {
            return steuerpflichtigeGesetzlicheAltersrenteNachAltEinkG;
        }

        public void setSteuerBelastungGesetzlicheAltersrente_VorAltEinkG(
            Decimal steuerBelastungGesetzlicheAltersrenteVorAltEinkG1)
        {
            steuerBelastungGesetzlicheAltersrenteVorAltEinkG = steuerBelastungGesetzlicheAltersrenteVorAltEinkG1;
        }

        public Decimal getSteuerBelastungGesetzlicheAltersrente_VorAltEinkG()
        {
            return steuerBelastungGesetzlicheAltersrenteVorAltEinkG;
        }

        public void setSteuerBelastungGesetzlicheAltersrente_NachAltEinkG(
            Decimal steuerBelastungGesetzlicheAltersrenteNachAltEinkG1)
        {
            steuerBelastungGesetzlicheAltersrenteNachAltEinkG = steuerBelastungGesetzlicheAltersrenteNachAltEinkG1;
        }

        public Decimal getSteuerBelastungGesetzlicheAltersrente_NachAltEinkG()
        {
            return steuerBelastungGesetzlicheAltersrenteNachAltEinkG;
        }

        public void setNettorenteGesetzlicheAltersrente_VorAltEinkG(
            Decimal nettorenteGesetzlicheAltersrenteVorAltEinkG1)
        {
            nettorenteGesetzlicheAltersrenteVorAltEinkG = nettorenteGesetzlicheAltersrenteVorAltEinkG1;
        }

        public Decimal getNettorenteGesetzlicheAltersrente_VorAltEinkG()
        {
            return nettorenteGesetzlicheAltersrenteVorAltEinkG;
        }

        public void setNettorenteGesetzlicheAltersrente_NachAltEinkG(
            Decimal nettorenteGesetzlicheAltersrenteNachAltEinkG1)
        {
            nettorenteGesetzlicheAltersrenteNachAltEinkG = nettorenteGesetzlicheAltersrenteNachAltEinkG1;
        }

        public Decimal getNettorenteGesetzlicheAltersrente_NachAltEinkG()
        {
            return nettorenteGesetzlicheAltersrenteNachAltEinkG;
        }

        /// <summary>
        /// gesetzlicheAltersrente is kept separately from sozialversicherungGesetzlicheAltersrente,
        /// and this class never derives one from the other.
        /// </summary>
        public void setGesetzlicheAltersrente(Decimal gesetzlicheAltersrente1)
        {
            gesetzlicheAltersrente = gesetzlicheAltersrente1;
        }

        public Decimal getGesetzlicheAltersrente()
        {
            return gesetzlicheAltersrente;
        }
    }
}
