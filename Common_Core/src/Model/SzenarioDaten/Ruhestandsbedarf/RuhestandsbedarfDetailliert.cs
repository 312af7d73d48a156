/*
 * Collects the detailed retirement need of one customer from four expense groups (health,
 * mobility, inheritance, housing) and a care situation. The constructor creates each group and
 * registers doDataChangedEvent on it, so a change inside a group is reported through this object.
 * The setters also raise the event after they replace a group. The expense totals and the overall
 * growth rate are derived from the groups again on every call. Care data is recalculated lazily:
 * getPflegesituationGesamt runs cleanUp, which starts the care calculation only while the object
 * is dirty. setKunde must be called before any total or calculation that needs the customer's
 * dates.
 */
using System;
using System.Runtime.Serialization;
using Common_Base;
using Common_Base.Application;
using Common_Base.Delegates;
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen;
using Common_Core.Model.Adapter.Pflege;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Types;
using EvraRia.Util;
using ZaldeNor.Calc_Financial;
using ZaldeNor.Calc_Pflege;
using ZaldeNor.Calc_Pflege.Input.KernParameter;

namespace Common_Core.Model.SzenarioDaten.Ruhestandsbedarf {
    [Serializable]
    public class RuhestandsbedarfDetailliert : AbstractBaseObject, ICloneable {

              /// <summary>
              /// The care data and the care parameters are excluded from serialization. After
              /// deserialization both fields are rebuilt empty in onDeserialized.
              /// </summary>
              [NonSerialized]
               private PflegesituationGesamt pflegesituationGesamt;
             [NonSerialized]
               private KernParameterPflege parameterPflege;
        private BelastungenGesundheit belastungenGesundheit;
        private BelastungenMobilitaet belastungenMobilitaet;
        private BelastungenVererben belastungenVererben;
        private BelastungenWohnen belastungenWohnen;

        /// <summary>
        /// Every group gets doDataChangedEvent as its change handler. The care data and care
        /// parameters start out as new, empty objects.
        /// </summary>
        public RuhestandsbedarfDetailliert() {
            belastungenGesundheit = new BelastungenGesundheit();
            belastungenGesundheit.registerDataChangedEvent(doDataChangedEvent);

            belastungenMobilitaet = new BelastungenMobilitaet();
            belastungenMobilitaet.registerDataChangedEvent(doDataChangedEvent);

            belastungenVererben = new BelastungenVererben();
            belastungenVererben.registerDataChangedEvent(doDataChangedEvent);

            belastungenWohnen = new BelastungenWohnen();
            belastungenWohnen.registerDataChangedEvent(doDataChangedEvent);

            pflegesituationGesamt = new PflegesituationGesamt();
            parameterPflege = new KernParameterPflege();
        }

        /// <summary>
        /// Needed because formatter deserialization does not run the constructor. Without this
        /// method both non-serialized fields would stay null, and getPflegesituationGesamt or
        /// calculatePflegesituation would fail.
        /// </summary>
        [OnDeserialized]
        private void onDeserialized(StreamingContext context) {
            pflegesituationGesamt = new PflegesituationGesamt();
            parameterPflege = new KernParameterPflege();
        }

        /// <summary>
        /// Passes the customer down to each group so that their yearly sums can use the customer's
        /// data. The care objects do not receive the customer here.
        /// </summary>
        public override void setKunde(Kunde k) {
            base.setKunde(k);
            belastungenGesundheit.setKunde(getKunde());
            belastungenMobilitaet.setKunde(getKunde());
            belastungenVererben.setKunde(getKunde());
            belastungenWohnen.setKunde(getKunde());
        }

        public BelastungenGesundheit BelastungenGesundheit {
            get {
                return getBelastungenGesundheit();
            }
            set {
                setBelastungenGesundheit(value);
            }
        }

        public BelastungenMobilitaet BelastungenMobilitaet {
            get {
                return getBelastungenMobilitaet();
            }
            set {
                setBelastungenMobilitaet(value);
            }
        }

        public BelastungenVererben BelastungenVererben {
            get {
                return getBelastungenVererben();
            }
            set {
                setBelastungenVererben(value);
            }
        }

        public BelastungenWohnen BelastungenWohnen {
            get {
                return getBelastungenWohnen();
            }
            set {
                setBelastungenWohnen(value);
            }
        }

        public void setBelastungenGesundheit(BelastungenGesundheit value) {
            this.belastungenGesundheit = value;
            doDataChangedEvent();
        }

        public BelastungenGesundheit getBelastungenGesundheit() {
            return belastungenGesundheit;
        }

        public void setBelastungenMobilitaet(BelastungenMobilitaet value) {
            this.belastungenMobilitaet = value;
            doDataChangedEvent();
        }

        public BelastungenMobilitaet getBelastungenMobilitaet() {
            return belastungenMobilitaet;
        }

        public void setBelastungenVererben(BelastungenVererben value) {
            this.belastungenVererben = value;
            doDataChangedEvent();
        }

        public BelastungenVererben getBelastungenVererben() {
            return belastungenVererben;
        }

        public void setBelastungenWohnen(BelastungenWohnen value) {
            this.belastungenWohnen = value;
            doDataChangedEvent();
        }

        public BelastungenWohnen getBelastungenWohnen() {
            return belastungenWohnen;
        }

        /// <summary>
        /// Today's recurring yearly costs are the sum of housing, mobility and health. Inheritance
        /// is left out here and counts only in getAusgabenEinmalig.
        /// </summary>
        public decimal getAusgabenLaufendHeute() {
            return getBelastungenWohnen().getSummeLaufendeAusgabenProJahrHeute() +
                   getBelastungenMobilitaet().getSummeLaufendeAusgabenProJahrHeute() +
                   getBelastungenGesundheit().getSummeLaufendeAusgabenProJahrHeute();
        }

        public decimal getAusgabenLaufendRuhestandsbeginn() {
            return getBelastungenWohnen().getSummeLaufendeAusgabenProJahrRuhestandsbeginn() +
                   getBelastungenMobilitaet().getSummeLaufendeAusgabenProJahrRuhestandsbeginn() +
                   getBelastungenGesundheit().getSummeLaufendeAusgabenProJahrRuhestandsbeginn();
        }

        /// <summary>
        /// One-off costs are the one-off amounts of housing and mobility plus the inheritance
        /// total. Health is not part of this sum.
        /// </summary>
        public decimal getAusgabenEinmalig() {
            return getBelastungenWohnen().getSummeEinmaligeAusgaben() +
                   getBelastungenMobilitaet().getSummeEinmaligeAusgaben() +
                   getBelastungenVererben().getSumme();
        }

        /// <summary>
        /// Returns the average yearly growth as (retirementStart / today)^(1/n) - 1, where n is
        /// getLaufzeit. Example: today 10000, at retirement start 12100, n = 2 gives sqrt(1.21) - 1
        /// = 0.10. If n is zero or negative, the exponent is 1, so the result is just the ratio
        /// minus one. If today's costs are not positive, the result is 0, which also avoids
        /// dividing by zero.
        /// </summary>
        public decimal getSteigerungGesamt() {
            decimal steigtungsfaktor = 0;

            double dauer = getLaufzeit() > 0 ? 1d / getLaufzeit() : 1;

            if (getAusgabenLaufendHeute() > 0) {
                steigtungsfaktor = (decimal)Math.Pow((double)(getAusgabenLaufendRuhestandsbeginn() / getAusgabenLaufendHeute()), dauer) - 1.0m;
            }

            return steigtungsfaktor;
        }

        /// <summary>
        /// cleanUp runs first, so the returned care data reflects any pending change.
        /// </summary>
        public PflegesituationGesamt getPflegesituationGesamt() {
            cleanUp();
            return pflegesituationGesamt;
        }

        /// <summary>
        /// Unlike getPflegesituationGesamt, this getter does not run cleanUp, so it triggers no
        /// recalculation.
        /// </summary>
        public KernParameterPflege getParameterPflege() {
            return parameterPflege;
        }

        /// <summary>
        /// The dirty flag is cleared after the optional recalculation, so the next call does
        /// nothing until something marks the object dirty again.
        /// </summary>
        protected override void cleanUp() {

            if (isDirty()) {
                calculatePflegesituation();
            }

            setDirty(false);
        }

        public object Clone() {
            return ObjectUtilsJN.shallowCopy(this);
        }

        /// <summary>
        /// Uses the entered state, or falls back to the customer's state. It then wraps the care
        /// data, the care parameters and the calculation year in a PflegeAdapter and lets
        /// CalculatorPflegesituation compute the result. The fallback needs a customer to be set.
        /// </summary>
        public void calculatePflegesituation() {
            Common_Base_Calc.Types.Enums.Bundesland? bundeslandPflege = pflegesituationGesamt.getBundeslandPflege();
            //Fallback falls noch nichts eingegeben
            if (!bundeslandPflege.HasValue) {
                bundeslandPflege = getKunde().getBundesland();
            }

            PflegeAdapter pflegeAdapter = new PflegeAdapter(pflegesituationGesamt, bundeslandPflege.Value, parameterPflege, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
            CalculatorPflegesituation calculatorPflegesituation = new CalculatorPflegesituation(pflegeAdapter);
            calculatorPflegesituation.calculatePflegesituation();
        }

        /// <summary>
        /// Counts whole calendar years from the calculation date to the retirement start at
        /// VIPA.ERSTENTOD. A retirement year six later than the calculation year gives 6. A
        /// retirement that has already started gives zero or a negative value.
        /// </summary>
        private int getLaufzeit() {
            int dauer;
            dauer = getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.ERSTENTOD).getYear() - AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();
            return dauer;
        }

        /// <summary>
        /// Typed convenience wrapper that casts the result of Clone.
        /// </summary>
        public RuhestandsbedarfDetailliert clone() {
            return (RuhestandsbedarfDetailliert)Clone();
        }
    }
}
