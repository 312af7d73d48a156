/*
 * Stores five independent boolean flags, each reachable through a get/set method pair and a
 * property that forwards to that pair. There is no logic beyond keeping the values.
 */
using Common_Core.Basisklassen;

namespace EvnoTo.Model.Einstellungen {
    public class ArbeitskraftabsicherungEinstellungen : AbstractBaseObject {
        private bool verlustGFV_Erwerbsminderungsrente;
        private bool verlustGFV_Berufsunfaehigkeitsrente;
        private bool bu_GFV;
        private bool ewb_GFV;
        private bool verlustGFV_Erwerbsunfaehigkeitsrente;
        
        /// <summary>
        /// Left empty because the object holds only value-type booleans and nothing needs
        /// releasing.
        /// </summary>
        protected override void cleanUp() {
        }

        public bool getVerlustGFV_Erwerbsminderungsrente() {
            return verlustGFV_Erwerbsminderungsrente;
        }

        public void setVerlustGFV_Erwerbsminderungsrente(bool b) {
            this.verlustGFV_Erwerbsminderungsrente = b;
        }

        public bool getVerlustGFV_Berufsunfaehigkeitsrente() {
            return verlustGFV_Berufsunfaehigkeitsrente;
        }

        public void setVerlustGFV_Berufsunfaehigkeitsrente(bool b) {
            this.verlustGFV_Berufsunfaehigkeitsrente = b;
        }

        public bool getBU_GFV() {
            return bu_GFV;
        }

        public void setBU_GFV(bool b) {
            this.bu_GFV = b;
        }

        public bool getEWB_GFV() {
            return ewb_GFV;
        }

        public void setEWB_GFV(bool b) {
            this.ewb_GFV = b;
        }

        public bool getVerlustGFV_Erwerbsunfaehigkeitsrente() {
            return verlustGFV_Erwerbsunfaehigkeitsrente;
        }

        public void setVerlustGFV_Erwerbsunfaehigkeitsrente(bool b) {
            this.verlustGFV_Erwerbsunfaehigkeitsrente = b;
        }

        /// <summary>
        /// Each property calls the matching get/set method, so a change to one of those methods
        /// also affects every property access.
        /// </summary>
        public bool VerlustGFV_Erwerbsminderungsrente { get { return getVerlustGFV_Erwerbsminderungsrente(); } set { setVerlustGFV_Erwerbsminderungsrente(value); } }
        public bool Bu_GFV { get { return getBU_GFV(); } set { setBU_GFV(value); } }
        public bool VerlustGFV_Berufsunfaehigkeitsrente { get { return getVerlustGFV_Berufsunfaehigkeitsrente(); } set { setVerlustGFV_Berufsunfaehigkeitsrente(value); } }
        public bool Ewb_GFV { get { return getEWB_GFV(); } set { setEWB_GFV(value); } }
        public bool VerlustGFV_Erwerbsunfaehigkeitsrente { get { return getVerlustGFV_Erwerbsunfaehigkeitsrente(); } set { setVerlustGFV_Erwerbsunfaehigkeitsrente(value); } }
    }
}
