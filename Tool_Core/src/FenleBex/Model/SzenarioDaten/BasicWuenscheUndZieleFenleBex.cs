/*
 * Rates four provision products as UNPASSEND, PASSEND or SEHR_PASSEND from questionnaire answers
 * plus eligibility and retirement-age data. berechneErgebnis runs the four checks, and each check
 * sets only its own rating. After any hard exclusion, each check counts the answers that speak
 * against its product: two or more give UNPASSEND, one gives PASSEND, none gives SEHR_PASSEND.
 */
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;

namespace Tool_Core.FenleBex.Model.SzenarioDaten {
    public class BasicWuenscheUndZieleFenleBex : Anlagewuensche {
        override public void berechneErgebnis() {
            checkBasisrente();
            checkBetrieblicheAV();
            checkRiester();
            checkPrivateVersorgung();
        }

        override protected void checkBasisrente() {
            // Hard exclusion first: a retirement start age for VIPA.V below the earliest
            // subsidized start age rules the product out whatever the answers are.
            if (getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.V) < getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente()) {
                //Beginn der Leistungsphase ist an amtliches Renteneintrittsalter gekoppelt
                setBasisrente(Eignung.UNPASSEND);
            } else if (getFrage1() == STATUS.JA && (getFrage4() == STATUS.NEIN || getFrage5() == STATUS.JA || getFrage6() == STATUS.NEIN)) {
                // Together, this branch and the next two catch every pair among Frage1 JA, Frage4
                // NEIN, Frage5 JA and Frage6 NEIN; e.g. Frage4 NEIN with Frage6 NEIN hits the
                // third branch and gives UNPASSEND, while Frage6 NEIN alone reaches PASSEND.
                setBasisrente(Eignung.UNPASSEND);
            } else if (getFrage4() == STATUS.NEIN && (getFrage5() == STATUS.JA || getFrage6() == STATUS.NEIN)) {
                setBasisrente(Eignung.UNPASSEND);
            } else if (getFrage5() == STATUS.JA && getFrage6() == STATUS.NEIN) {
                setBasisrente(Eignung.UNPASSEND);
            } else if (getFrage1() == STATUS.JA || getFrage4() == STATUS.NEIN || getFrage5() == STATUS.JA || getFrage6() == STATUS.NEIN) {
                setBasisrente(Eignung.PASSEND);
            } else {
                setBasisrente(Eignung.SEHR_PASSEND);
            }
        }

        override protected void checkBetrieblicheAV() {
            // Lack of BAV eligibility is a hard exclusion; after it only Frage1 JA and Frage4 NEIN
            // count, so both together give UNPASSEND and one alone gives PASSEND.
            if (!isBAVFoerderfaehig()) {
                setBetrieblichAlterversorgung(Eignung.UNPASSEND);
            } else if (getFrage1() == STATUS.JA && getFrage4() == STATUS.NEIN) {
                setBetrieblichAlterversorgung(Eignung.UNPASSEND);
            } else if (getFrage1() == STATUS.JA || getFrage4() == STATUS.NEIN) {
                setBetrieblichAlterversorgung(Eignung.PASSEND);
            } else {
                setBetrieblichAlterversorgung(Eignung.SEHR_PASSEND);
            }
        }

        override protected void checkRiester() {
            // Excluded only when neither the customer nor the spouse is eligible, so an eligible
            // spouse keeps the product open.
            if (!getKunde().getInteressent().isFoerderfaehig() && !isEhegatteFoerderfaehig()) {
                setRiesterRente(Eignung.UNPASSEND);
            } else if (getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.V) < getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterRiester()) {
                //Beginn der Leistungsphase ist an amtliches Renteneintrittsalter gekoppelt
                setRiesterRente(Eignung.UNPASSEND);    
            } else if (getFrage1() == STATUS.JA && (getFrage4() == STATUS.NEIN || (getFrage5() == STATUS.JA && getFrage6() == STATUS.NEIN))) {
                // Frage5 JA and Frage6 NEIN count only together, as one signal: Frage1 JA and
                // Frage5 JA with Frage6 JA and Frage4 not NEIN ends in PASSEND, not UNPASSEND.
                setRiesterRente(Eignung.UNPASSEND);
            } else if (getFrage4() == STATUS.NEIN && getFrage5() == STATUS.JA && getFrage6() == STATUS.NEIN) {
                setRiesterRente(Eignung.UNPASSEND);
            } else if (getFrage1() == STATUS.JA || getFrage4() == STATUS.NEIN || (getFrage5() == STATUS.JA && getFrage6() == STATUS.NEIN)) {
                setRiesterRente(Eignung.PASSEND);
            } else {
                setRiesterRente(Eignung.SEHR_PASSEND);
            }
        }
            
        override protected void checkPrivateVersorgung() {
            // The signals are reversed here: Frage1 NEIN and Frage3 NEIN count against private
            // provision, so the Frage1 JA that lowers the other ratings helps this one.
            if (getFrage1() == STATUS.NEIN && getFrage3() == STATUS.NEIN) {
                setPrivateVersorgung(Eignung.UNPASSEND);
            } else if (getFrage1() == STATUS.NEIN || getFrage3() == STATUS.NEIN) {
                setPrivateVersorgung(Eignung.PASSEND);
            } else {
                setPrivateVersorgung(Eignung.SEHR_PASSEND);
            }
        }  
    }

}
