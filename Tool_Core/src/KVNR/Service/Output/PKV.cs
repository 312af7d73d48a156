/*
 * Holds the private health insurance contribution figures as plain decimals. Each figure is set
 * and read through its own getter/setter pair. No method derives one figure from another, so
 * totals such as the overall, KV and PV contributions are only as consistent as the values callers
 * set. One instance is created and owned by OutputKVNRService, which hands it out through getPKV.
 * Every field is 0 until its setter runs.
 */
namespace Tool_Core.KVNR.Service.Output
{
    public class PKV
    {
        private decimal beitragGesamt;
        /// <summary>
        /// Reached through get/setGesamtbeitrag_Kinder. It is a separate field from
        /// gesamtbeitrag_MitKinder and gesamtBeitrag_Kinderoption, and none of the three is
        /// computed from another.
        /// </summary>
        private decimal beitragGesamtKinder;
        private decimal gesamtBeitrag_KV;
        private decimal gesamtBeitrag_PV;
        private decimal gesamtBeitrag_Kinderoption;
        private decimal gesamtbeitrag_MitKinder;
        private decimal gesamtbeitrag_OhneKinder;
        /// <summary>
        /// Set and read through the _Kinderoption pair. It is separate from arbeitgeberanteil, and
        /// neither value is added to the other here.
        /// </summary>
        private decimal arbeitgeberanteil_Kinderoption;
        private decimal arbeitgeberanteil;

        /// <summary>
        /// Returns beitragGesamt as last set. It is not summed from gesamtBeitrag_KV and
        /// gesamtBeitrag_PV.
        /// </summary>
        public decimal getGesamtbeitrag()
        {
            return beitragGesamt;
        }

        public void setGesamtbeitrag(decimal value)
        {
            beitragGesamt = value;
        }

        public decimal getGesamtbeitrag_Kinder()
        {
            return beitragGesamtKinder;
        }

        public void setGesamtbeitrag_Kinder(decimal value)
        {
            beitragGesamtKinder = value;
        }

        public decimal getGesamtbeitrag_MitKinder()
        {
            return gesamtbeitrag_MitKinder;
        }

        public void setGesamtbeitrag_MitKinder(decimal value)
        {
            gesamtbeitrag_MitKinder = value;
        }

        public decimal getGesamtBeitrag_KV()
        {
            return gesamtBeitrag_KV;
        }

        public void setGesamtBeitrag_KV(decimal value)
        {
            gesamtBeitrag_KV = value;
        }

        public decimal getGesamtBeitrag_PV()
        {
            return gesamtBeitrag_PV;
        }

        public void setGesamtBeitrag_PV(decimal value)
        {
            gesamtBeitrag_PV = value;
        }

        public void setGesamtbeitrag_OhneKinder(decimal value)
        {
            gesamtbeitrag_OhneKinder = value;
        }

        public decimal getGesamtbeitrag_OhneKinder()
        {
            return gesamtbeitrag_OhneKinder;
        }

        public void setArbeitgeberanteil_Kinderoption(decimal value)
        {
            arbeitgeberanteil_Kinderoption = value;
        }

        public decimal getArbeitgeberanteil_Kinderoption()
        {
            return arbeitgeberanteil_Kinderoption;
        }

        public void setArbeitgeberanteil(decimal value)
        {
            arbeitgeberanteil = value;
        }

        public decimal getArbeitgeberanteil()
        {
            return arbeitgeberanteil;
        }

        public void setGesamtBeitrag_Kinderoption(decimal value)
        {
            gesamtBeitrag_Kinderoption = value;
        }

        public decimal getGesamtBeitrag_Kinderoption()
        {
            return gesamtBeitrag_Kinderoption;
        }
    }
}
