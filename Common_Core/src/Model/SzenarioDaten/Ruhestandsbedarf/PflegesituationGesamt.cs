/*
 * Holds the care scenario for the retirement need: a preset choice, a care duration in years that
 * starts at 10, one care situation for each care level I, II and III, and an optional federal
 * state. Callers can reach a level's situation by passing the Pflegestufe enum, which the
 * switch-based accessors map onto the three fields, or they can use the per-level getters and
 * setters directly. RuhestandsbedarfDetailliert passes this object to the care calculation. When
 * no state has been entered here, that calculation uses the customer's state instead.
 */
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Types;

namespace Common_Core.Model.SzenarioDaten.Ruhestandsbedarf {
    public class PflegesituationGesamt : IPflegesituationGesamt {

        private VorgabePflegesituation vorgabePflegesituation;
        /// <summary>
        /// Used as the care duration until setPflegedauerJahre replaces it. The setter accepts any
        /// int without a range check.
        /// </summary>
        private int pflegedauerJahre = 10;
        /// <summary>
        /// Each level starts with its own new Pflegesituation, so a getter returns null only after
        /// a setter has stored null.
        /// </summary>
        private IPflegesituation situationPflegestufeI = new Pflegesituation();
        private IPflegesituation situationPflegestufeII = new Pflegesituation();
        private IPflegesituation situationPflegestufeIII = new Pflegesituation();
        /// <summary>
        /// Null means no state has been entered. calculatePflegesituation in
        /// RuhestandsbedarfDetailliert then uses the customer's Bundesland.
        /// </summary>
        private Bundesland? bundeslandPflege;

        public VorgabePflegesituation getVorgabePflegesituation() {
            return vorgabePflegesituation;
        }

        public void setVorgabePflegesituation(VorgabePflegesituation vorgabePflegesituation) {
            this.vorgabePflegesituation = vorgabePflegesituation;
        }

        public int getPflegedauerJahre() {
            return pflegedauerJahre;
        }

        public void setPflegedauerJahre(int pflegedauerJahre) {
            this.pflegedauerJahre = pflegedauerJahre;
        }

        public IPflegesituation getSituationPflegestufe(Pflegestufe pflegestufe) {
            switch (pflegestufe) {
                case Pflegestufe.I:
                    return situationPflegestufeI;
                case Pflegestufe.II:
                    return situationPflegestufeII;
                case Pflegestufe.III:
                    return situationPflegestufeIII;
                default:
                    return situationPflegestufeI;
            }
        }

        public void setSituationPflegestufe(IPflegesituation pflegesituation, Pflegestufe pflegestufe) {
            switch (pflegestufe) {
                case Pflegestufe.I:
                    setSituationPflegestufeI(pflegesituation);
                    break;
                case Pflegestufe.II:
                    setSituationPflegestufeII(pflegesituation);
                    break;
                case Pflegestufe.III:
                    setSituationPflegestufeIII(pflegesituation);
                    break;
                default:
                    setSituationPflegestufeI(pflegesituation);
                    break;
            }
        }

        public IPflegesituation getSituationPflegestufeI() {
            return situationPflegestufeI;
        }

        public void setSituationPflegestufeI(IPflegesituation situationPflegestufeI) {
            this.situationPflegestufeI = situationPflegestufeI;
        }

        public IPflegesituation getSituationPflegestufeII() {
            return situationPflegestufeII;
        }

        public void setSituationPflegestufeII(IPflegesituation situationPflegestufeII) {
            this.situationPflegestufeII = situationPflegestufeII;
        }

        public IPflegesituation getSituationPflegestufeIII() {
            return situationPflegestufeIII;
        }

        public void setSituationPflegestufeIII(IPflegesituation situationPflegestufeIII) {
            this.situationPflegestufeIII = situationPflegestufeIII;
        }

        /// <summary>
        /// Builds a new list on each call, in the order I, II, III. Adding entries to it or
        /// removing them does not change the three fields.
        /// </summary>
        public IListJN<IPflegesituation> getSituationPflegestufeAll() {
            IListJN<IPflegesituation> situationen = new ListJN<IPflegesituation>();
            situationen.add(situationPflegestufeI);
            situationen.add(situationPflegestufeII);
            situationen.add(situationPflegestufeIII);
            return situationen;
        }

        public Bundesland? getBundeslandPflege() {
            return bundeslandPflege;
        }

        public void setBundeslandPflege(Bundesland? bundeslandPflege) {
            this.bundeslandPflege = bundeslandPflege;
        }
    }
}
