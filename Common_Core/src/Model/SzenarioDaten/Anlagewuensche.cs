/*
 * Holds the seven answers of the investment-wishes questionnaire and turns them into a
 * traffic-light suitability (Eignung) for four kinds of provision: basic pension, company pension,
 * Riester and private provision. Each question setter stores its answer and raises the
 * data-changed event, and each question getter calls cleanUp before it reads. berechneErgebnis
 * runs four check methods, one per kind. Each check first sets ROT when the customer is not
 * eligible, then WEISS when any question is unanswered, and otherwise counts yellow and red points
 * that getEignung(byte, byte) maps to a colour. The overload getEignung(STATUS, Rententyp, int)
 * rates a single answer for a single pension type by the same kind of rules.
 */
using System;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model;

namespace Common_Core.Model.SzenarioDaten
{
    [Serializable]
    public class Anlagewuensche : WuenscheUndZiele
    {
        /**
         * Antwortmöglichkeiten aus SCHICHTENVERGLEICH.java heraus kopiert...
         */
        public const String SCHICHTENVERGLEICH_FRAGE_NICHTGESETZT = "Frage ist unbeantwortet, keine Empfehlung möglich.";

        /// <summary>
        /// Display texts for question 1, one per answer: pension, capital, or both. Questions 2 to
        /// 5 follow with a "very important" and a "less important" text each, and question 6 with a
        /// yes and a no text.
        /// </summary>
        public const String SCHICHTENVERGLEICH_FRAGE1_RENTE = "Ihre bevorzugte Leistung im Ruhestand: Rente";
        public const String SCHICHTENVERGLEICH_FRAGE1_KAPITAL = "Ihre bevorzugte Leistung im Ruhestand: Kapital";
        public const String SCHICHTENVERGLEICH_FRAGE1_KAPITALUNDRENTE = "Ihre bevorzugte Leistung im Ruhestand: Rente und Kapital";

        public const String SCHICHTENVERGLEICH_FRAGE2_SEHRWICHTIG = "Der Kapitalrückfluss im Todesfall ist Ihnen sehr wichtig.";
        public const String SCHICHTENVERGLEICH_FRAGE2_WENIGERWICHTIG = "Der Kapitalrückfluss im Todesfall ist Ihnen weniger wichtig.";

        public const String SCHICHTENVERGLEICH_FRAGE3_SEHRWICHTIG = "Die Vererbbarkeit außerhalb des Familienkreises ist Ihnen sehr wichtig.";
        public const String SCHICHTENVERGLEICH_FRAGE3_WENIGERWICHTIG = "Die Vererbbarkeit außerhalb des Familienkreises ist Ihnen weniger wichtig.";

        public const String SCHICHTENVERGLEICH_FRAGE4_SEHRWICHTIG = "Die freie Verfügbarkeit des Geldes ist Ihnen sehr wichtig.";
        public const String SCHICHTENVERGLEICH_FRAGE4_WENIGERWICHTIG = "Die freie Verfügbarkeit des Geldes ist Ihnen weniger wichtig.";

        public const String SCHICHTENVERGLEICH_FRAGE5_SEHRWICHTIG = "Der Schutz der Altersvorsorge vor Hartz IV ist Ihnen sehr wichtig.";
        public const String SCHICHTENVERGLEICH_FRAGE5_WENIGERWICHTIG = "Der Schutz der Altersvorsorge vor Hartz IV ist Ihnen weniger wichtig.";

        public const String SCHICHTENVERGLEICH_FRAGE6_JA = "Ihnen sind staatliche Förderungen wichtiger als Flexibilität.";
        public const String SCHICHTENVERGLEICH_FRAGE6_NEIN = "Ihnen sind staatliche Förderungen nicht wichtiger als Flexibilität.";

        /// <summary>
        /// Unlike the constants above, the two question 7 texts are instance fields with protected
        /// setters. A subclass can therefore replace them, and the public getters return the
        /// current value.
        /// </summary>
        private String text_SCHICHTENVERGLEICH_FRAGE7_SEHRWICHTIG = "Eine arbeitgeberunabhängige Altersvorsorge ist Ihnen sehr wichtig.";

        public String getText_SCHICHTENVERGLEICH_FRAGE7_SEHRWICHTIG()
        {
            return this.text_SCHICHTENVERGLEICH_FRAGE7_SEHRWICHTIG;
        }

        protected void setText_SCHICHTENVERGLEICH_FRAGE7_SEHRWICHTIG(String value)
        {
            this.text_SCHICHTENVERGLEICH_FRAGE7_SEHRWICHTIG = value;
        }
        private String text_SCHICHTENVERGLEICH_FRAGE7_WENIGERWICHTIG = "Eine arbeitgeberunabhängige Altersvorsorge ist Ihnen weniger wichtig.";

        public String getText_SCHICHTENVERGLEICH_FRAGE7_WENIGERWICHTIG()
        {
            return this.text_SCHICHTENVERGLEICH_FRAGE7_WENIGERWICHTIG;
        }

        protected void setText_SCHICHTENVERGLEICH_FRAGE7_WENIGERWICHTIG(String value)
        {
            this.text_SCHICHTENVERGLEICH_FRAGE7_WENIGERWICHTIG = value;
        }

        /// <summary>
        /// One enum serves the answers of all seven questions, and NICHT_GESETZT marks an
        /// unanswered one. The alias names share the numeric values of the names they point to, so
        /// Ja or NIEDRIGE_TOTALVERLUST_MOEGLICH compares equal to JA. .NET does not define which of
        /// several equal names ToString returns, so reading a value back by name can yield a
        /// different alias with the same value.
        /// </summary>
        public enum STATUS
        {
            RENTE, KAPITAL, SEHR_WICHTIG, WENIGER_WICHTIG, JA, NEIN, NICHT_GESETZT, RENTEUNDKAPITAL,

            // Further names for the values above, as the report (Common_Print ReportAnlagewuensche) uses them.
            AUSZAHLUNG_IN_RENTE = RENTE,
            AUSZAHLUNG_IN_KAPITAL = KAPITAL,
            AUSZAHLUNG_IN_RENTE_UND_KAPITAL = RENTEUNDKAPITAL,
            FOERDERUNG_WICHTIGER_ALS_FLEXIBILITAET = JA,
            FOERDERUNG_NICHT_WICHTIGER_ALS_FLEXIBILITAET = NEIN,

            // Further names, as the wishes screen (Common_UI AnlagewuenscheMaske) uses them.
            nichtBeantwortet = NICHT_GESETZT,
            Rente = RENTE,
            Kapital = KAPITAL,
            RenteUndKapital = RENTEUNDKAPITAL,
            SehrWichtig = SEHR_WICHTIG,
            WenigerWichtig = WENIGER_WICHTIG,
            Ja = JA,
            Nein = NEIN,

            // The two answers of each question as the FenleBex report (Tool_Print) names its radio images:
            // questions 1-6 are answered JA/NEIN there, question 7 SEHR_WICHTIG/WENIGER_WICHTIG.
            NIEDRIGE_TOTALVERLUST_MOEGLICH = JA,
            MEDIUM_TEILVERLUST_MOEGLICH = NEIN,
            LEBENSLANGER_ERHALT_WICHTIG = SEHR_WICHTIG,
            MAXIMALE_AUSZHALUNGSLEISTUNG_WICHTIG = WENIGER_WICHTIG
        }

        #region Getter/Setter

        /// <summary>
        /// Stores the answer and raises the data-changed event without old and new values, unlike
        /// setAnlagestrategie, which passes both.
        /// </summary>
        public void setFrage1(STATUS value)
        { 
            this.frage1 = value;
            doDataChangedEvent();
        }
        /// <summary>
        /// cleanUp runs before the field is read, so every read, including reads through the
        /// property below, goes through it.
        /// </summary>
        public STATUS getFrage1()
        {
            cleanUp();
            return this.frage1;
        }
        /// <summary>
        /// The property routes through the get and set methods, so both ways of access raise the
        /// same event and run the same cleanUp.
        /// </summary>
        public STATUS Frage1
        {
            get { return this.getFrage1(); }
            set { this.setFrage1(value); }
        }


        /// <summary>
        /// Questions 2 to 7 follow the same pattern as question 1: the setter raises the event, and
        /// the getter calls cleanUp before it reads.
        /// </summary>
        public void setFrage2(STATUS value) 
        {
            this.frage2 = value;
            doDataChangedEvent();
        }
        public STATUS getFrage2()
        {
            cleanUp();
            return this.frage2;
        }
        public STATUS Frage2
        {
            get { return this.getFrage2(); }
            set { this.setFrage2(value); }
        }

        public void setFrage3(STATUS value)
        {
            this.frage3 = value;
            doDataChangedEvent();
        }
        public STATUS getFrage3()
        {
            cleanUp();
            return this.frage3;
        }
        public STATUS Frage3
        {
            get { return this.getFrage3(); }
            set { this.setFrage3(value); }
        }

        public void setFrage4(STATUS value)
        {
            this.frage4 = value;
            doDataChangedEvent();
        }
        public STATUS getFrage4()
        {
            cleanUp();
            return this.frage4;
        }
        public STATUS Frage4
        {
            get { return this.getFrage4(); }
            set { this.setFrage4(value); }
        }

        public void setFrage5(STATUS value)
        {
            this.frage5 = value;
            doDataChangedEvent();
        }
        public STATUS getFrage5()
        {
            cleanUp();
            return this.frage5;
        }
        public STATUS Frage5
        {
            get { return this.getFrage5(); }
            set { this.setFrage5(value); }
        }

        public void setFrage6(STATUS value)
        {
            this.frage6 = value;
            doDataChangedEvent();
        }
        public STATUS getFrage6()
        {
            cleanUp();
            return this.frage6;
        }
        public STATUS Frage6
        {
            get { return this.getFrage6(); }
            set { this.setFrage6(value); }
        }

        public void setFrage7(STATUS value)
        {
            this.frage7 = value;
            doDataChangedEvent();
        }
        public STATUS getFrage7()
        {
            cleanUp();
            return this.frage7;
        }
        public STATUS Frage7
        {
            get { return this.getFrage7(); }
            set { this.setFrage7(value); }
        }

        /// <summary>
        /// The old value is captured before the field is overwritten, so the event receives both
        /// the previous and the new strategy.
        /// </summary>
        public void setAnlagestrategie(Anlagestrategie value)
        {
            var oldValue = this.anlagestrategie;
            this.anlagestrategie = value;
            doDataChangedEvent(oldValue, this.anlagestrategie);
        }
        public Anlagestrategie Anlagestrategie
        {
            get
            {
              return this.getAnlagestrategie();
            }
            set
            {
                this.setAnlagestrategie(value);
            }
        }
        public Anlagestrategie getAnlagestrategie() 
        { 
            return this.anlagestrategie;
        }

        /// <summary>
        /// Unlike the question setters, this one raises no data-changed event.
        /// </summary>
        public void setZweiteSchichtTeilen(Boolean value)
        {
            this.zweiteSchichtTeilen = value;
        }
        public Boolean isZweiteSchichtTeilen()
        {
            return this.zweiteSchichtTeilen;
        }
        public Boolean ZweiteSchichtTeilen
        {
            get
            {
                return this.isZweiteSchichtTeilen();
            }
            set
            {
                this.setZweiteSchichtTeilen(value);
            }
        }
        #endregion

        public Anlagewuensche()
            : base() 
        {
        }

        /// <summary>
        /// Default strategy when nothing has been chosen.
        /// </summary>
        private Anlagestrategie anlagestrategie = Anlagestrategie.BASIS_PLUS;

        /// <summary>
        /// All seven answers start as NICHT_GESETZT, so isAlleFragenBeantwortet is false for a new
        /// object. Each light is then WEISS, unless an eligibility gate in its check makes it ROT
        /// first.
        /// </summary>
        private STATUS frage1 = STATUS.NICHT_GESETZT;

        private STATUS frage2 = STATUS.NICHT_GESETZT;

        private STATUS frage3 = STATUS.NICHT_GESETZT;

        private STATUS frage4 = STATUS.NICHT_GESETZT;

        private STATUS frage5 = STATUS.NICHT_GESETZT;

        private STATUS frage6 = STATUS.NICHT_GESETZT;

        private STATUS frage7 = STATUS.NICHT_GESETZT;

        /// <summary>
        /// Defaults to true for a new object.
        /// </summary>
        private Boolean zweiteSchichtTeilen = true;

        /// <summary>
        /// The four checks are independent: each one sets only its own light from the answers and
        /// the customer data. They are virtual, so a subclass can change a single rule without
        /// touching the others.
        /// </summary>
        public override void berechneErgebnis()
        {
            this.checkBasisrente();
            this.checkBetrieblicheAV();
            this.checkRiester();
            this.checkPrivateVersorgung();
        }

        /// <summary>
        /// The eligibility test comes before the completeness test, so a retirement age below the
        /// earliest funded one gives ROT even when answers are missing.
        /// </summary>
        protected virtual void checkBasisrente()
        {
            /*
             * Rentenbeginn vor dem frühesten geförderten Rentenbeginn der Basisrente = Rot
             */
            if (this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Kunde) < this.getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente())
            {
                this.setBasisrente(Eignung.ROT);
                return;
            }

            /*
             * Unvollständige Frage = Weiß
             */
            if (!this.isAlleFragenBeantwortet())
            {
                this.setBasisrente(Eignung.WEISS);
                return;
            }

            // Point counters passed to getEignung(byte, byte). Two red points, one red point, or
            // two yellow points decide the colour as described there.
            byte gelb = 0;
            byte rot = 0;

            /*
             * Q1 "Kapital" bringt einen roten Punkt
             */
            if (this.frage1 == STATUS.KAPITAL) rot++;

            /*
             * Q1 "Rente + Kapital" bringt einen gelben Punkt
             */ 
            if (this.frage1 == STATUS.RENTEUNDKAPITAL) gelb++;
            
            /*
             * Q2 "Wichtig" bringt einen gelben Punkt
             */
            if (this.frage2 == STATUS.SEHR_WICHTIG) gelb++;

            /*
             * Q3 "Wichtig" bringt einen roten Punkt
             */
            if (this.frage3 == STATUS.SEHR_WICHTIG) rot++;

            /*
             * Q4 "Wichtig" bringt einen roten Punkt
             */
            if (this.frage4 == STATUS.SEHR_WICHTIG) rot++;

            // Example: Q1 KAPITAL and Q3 SEHR_WICHTIG give rot = 2, so getEignung returns ROT. The
            // rule below then lowers it to GELB because Q1 is KAPITAL.
            this.setBasisrente(getEignung(gelb, rot));

            /*
             * Wenn Q1 "Kapital" war und die Ampelstellung der Basisrente rot ist,
             * wird die Stellung auf Gelb gesetzt.
             */
            if (this.frage1 == STATUS.KAPITAL && this.getBasisrenteWithoutCleanup() == Eignung.ROT)
            {
                // Because this rule reads back the value just set, Q1 KAPITAL caps the basic
                // pension at GELB whatever the other answers are. Example: Q1 KAPITAL, Q3 and Q4
                // SEHR_WICHTIG give rot = 3, and the result is still GELB.
                this.setBasisrente(Eignung.GELB);
            }
            
        }

        protected virtual void checkBetrieblicheAV()
        {
            /*
             * Bav nicht möglich = Rot
             */
            if (!this.isBAVFoerderfaehig())
            {
                // isBAVFoerderfaehig counts a married customer as eligible when either partner is.
                this.setBetrieblichAlterversorgung(Eignung.ROT);
                return;
            }

            /*
             * Unvollständige Frage = Weiß
             */
            if (!this.isAlleFragenBeantwortet())
            {
                this.setBetrieblichAlterversorgung(Eignung.WEISS);
                return;
            }

            byte gelb = 0;
            byte rot = 0;

            /*
             * Q1 "Kapital" bringt einen roten Punkt.
             */
            if (this.frage1 == STATUS.KAPITAL) rot++;

            /*
             * Q3 "Wichtig" bringt einen gelben Punkt.
             */
            if (this.frage3 == STATUS.SEHR_WICHTIG) gelb++;

            /*
             * Q4 "Wichtig" bringt einen roten Punkt.
             */
            if (this.frage4 == STATUS.SEHR_WICHTIG) rot++;

            /*
             * Q7 "Wichtig" bringt einen gelben Punkt.
             */
            if (this.frage7 == STATUS.SEHR_WICHTIG) gelb++;

            // Example: Q1 KAPITAL and Q4 SEHR_WICHTIG give rot = 2, so the light is ROT. If Q7 is
            // also SEHR_WICHTIG, the rule below lowers it to GELB.
            this.setBetrieblichAlterversorgung(getEignung(gelb, rot));

            /*
             * Wenn Frage7 sehr wichtig ist und Eignung der BAV rot ist,
             * dann muss es mindestens gelb sein.
             */
            if (this.frage7 == STATUS.SEHR_WICHTIG && this.getBetrieblichAlterversorgungWithoutCleanup() == Eignung.ROT)
            {
                // Q7 SEHR_WICHTIG caps the company pension at GELB, as long as the eligibility
                // gate above has not already returned ROT.
                this.setBetrieblichAlterversorgung(Eignung.GELB);
            }

        }

        protected virtual void checkRiester() 
        {
            /*
             * Ist weder der Kunde noch sein Ehegatte für Riester förderfähig, so
             * ist die Eignung Rot.
             */
            if (!this.getKunde().getInteressent().isFoerderfaehig() && !this.isEhegatteFoerderfaehig())
            {
                // ROT only when both the customer and the spouse are not eligible. An unmarried
                // customer is judged by their own eligibility alone, because
                // isEhegatteFoerderfaehig returns false for them.
                this.setRiesterRente(Eignung.ROT);
                return;
            }

            /*
             * Rentenbeginn vor dem frühesten geförderten Rentenbeginn der Riesterrente = Rot
             */
            if (!this.isRiesterFoerderfaehig()) 
            {
                // The second gate checks the retirement age against the earliest funded Riester
                // age, again letting either spouse qualify.
                this.setRiesterRente(Eignung.ROT);
                return;
            }

            
            // Unvollständige Frage = Weiß
            if (!this.isAlleFragenBeantwortet()) 
            {
                this.setRiesterRente(Eignung.WEISS);
                return;
            }

            // Riester collects only yellow points, so after the gates it can be at most GELB.
            // Example: Q1 KAPITAL and Q2 SEHR_WICHTIG give gelb = 2, so the light is GELB, while a
            // single yellow point stays GRUEN.
            byte gelb = 0;

            /*
             * Q1 "Kapital" bringt einen gelben Punkt.
             */
            if (this.frage1 == STATUS.KAPITAL) gelb++;

            /*
             * Q2 "Wichtig" bringt einen gelben Punkt.
             */
            if (this.frage2 == STATUS.SEHR_WICHTIG) gelb++;

            /*
             * Q3 "Wichtig" bringt einen gelben Punkt.
             */
            if (this.frage3 == STATUS.SEHR_WICHTIG) gelb++;

            /*
             * Q4 "Wichtig" bringt einen gelben Punkt.
             */
            if (this.frage4 == STATUS.SEHR_WICHTIG) gelb++;

            // bei Riester wird kein roter Punkt vergeben
            this.setRiesterRente(getEignung(gelb, 0));
        }

        /// <summary>
        /// An unmarried customer must reach the earliest funded Riester age at their own
        /// retirement. A married customer qualifies when either their own or the spouse's
        /// retirement age reaches it.
        /// </summary>
        private Boolean isRiesterFoerderfaehig()
        {
            if (!this.getKunde().isVerheiratet())
                return (this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Kunde) >= this.getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterRiester());
            else
                return (this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Kunde) >= this.getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterRiester() ||
                    this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Ehepartner) >= this.getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterRiester());
        }

        protected virtual void checkPrivateVersorgung() 
        {
            /*
             * Unvollständige Frage = Weiß
             */
            if (!this.isAlleFragenBeantwortet())
            {
                // Private provision has no eligibility gate, so WEISS and the point result below
                // are its only outcomes, and it can never be ROT.
                this.setPrivateVersorgung(Eignung.WEISS);
                return;
            }

            byte gelb = 0;

            // frage1 nicht notwendig

            // frage2 nicht notwendig

            // frage3 nicht notwendig

            // frage4 nicht notwendig

            /*
             * Q5 "Wichtig" bringt einen gelben Punkt.
             */
            if (this.frage5 == STATUS.SEHR_WICHTIG) gelb++;

            /*
             * Q6 "Ja" bringt einen gelben Punkt.
             */
            if (this.frage6 == STATUS.JA) gelb++;

            // Only questions 5 and 6 count here. Zero or one point gives GRUEN, and both answers
            // together give gelb = 2 and therefore GELB.
            this.setPrivateVersorgung(getEignung(gelb, 0));
        }

        /**
         * countYellow < 2 und countRed < 1 =GRÜN
         * countRed = 1 oder countYellow >= 2 =GELB
         * countRed >= 2 = ROT
         * 
         * @param countYellow 
         * @param countRed
         * @return 
         */
        protected Eignung getEignung(byte countYellow, byte countRed) 
        {
            // Red points outrank yellow ones. For example, (gelb 0, rot 2) gives ROT, (1, 1) gives
            // GELB, (3, 0) gives GELB and (1, 0) gives GRUEN.
            if (countRed >= 2) return Eignung.ROT;
            if (countRed == 1 || countYellow >= 2) return Eignung.GELB;
            return Eignung.GRUEN;
        }

        public virtual Boolean isBAVFoerderfaehig()
        {
            // An unmarried customer is judged only on their own data, so the spouse's data is
            // never queried.
            if (!this.getKunde().isVerheiratet())
                return this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.Kunde);

            return this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.Kunde)
                    || this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.Ehepartner);
        }

        public virtual Boolean isEhegatteFoerderfaehig()
        {
            if (!this.getKunde().isVerheiratet()) {
                // Returns before getEhegatte is reached, so an unmarried customer's spouse data is
                // never read.
                return false;
            }
            return getKunde().getEhegatte().isFoerderfaehig();
        }

        /**
         * Sammelmethode für alle Unterklassen 
         *  
         * @param status
         * @param rententyp
         * @param nummerFrage
         * @return 
         */
        public virtual Eignung getEignung(STATUS status, Rententyp rententyp, int nummerFrage) 
        {
	
            /*
             * Rentenbeginn effektiv vor den staatlich geförderten Möglichlkeiten = ROT
             */
            Eignung eignung = Eignung.GRUEN;

            // The result starts at GRUEN, and these gates can only raise it to ROT. The BAV and
            // spouse checks go through the scenario's Anlagewuensche object rather than this one,
            // so they use whatever instance the scenario holds.
            if (rententyp == Rententyp.BASISRENTE && getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Kunde) < getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente()) {
                eignung = Eignung.ROT;
            }

            if (rententyp == Rententyp.BAV && !getKunde().getSzenario().getAnlagewuensche().isBAVFoerderfaehig()) {
                eignung = Eignung.ROT;
            }

            if (rententyp == Rententyp.RIESTER) {
                // && binds tighter than ||, so this reads as: neither partner is eligible, or the
                // retirement age that counts for the Riester check is too early.
                if (!getKunde().getInteressent().isFoerderfaehig() && !getKunde().getSzenario().getAnlagewuensche().isEhegatteFoerderfaehig() 
                        || !this.isRiesterFoerderfaehig()) {
                    eignung = Eignung.ROT;
                }
            }

            /*
             * Antworten unvollständig, jedoch nicht in der Ampel "Nicht erfüllt" = WEISS
             */
            if (status == STATUS.NICHT_GESETZT && eignung != Eignung.ROT) {
                // A missing answer turns the result WEISS only when no gate has set ROT, so
                // ineligibility outranks incompleteness here as it does in the check methods.
                eignung = Eignung.WEISS;
            }

            /*
             * 1. +Kapital				Basisrente					Rot
             * 						BAV,Riester					Gelb
             *    +Rente und Kapital		Basisrente					Gelb
             * 2. +sehr wichtiges Todesfallkapital	Basisrente,Riester			Gelb
             * 3. +vererbbar Fam. extern		Basisrente,BAV				Rot
             * 						Riester						Gelb
             * 4. +freie Verfügbarkeit		Basisrente					Rot
             * 						BAV,Riester					Gelb
             * 5. +Schutz vor Hartz IV			Private Versorgung			Gelb
             * 6. +Förder vor Flex			Private Versorgung			Gelb
             * 7. +Arbeitgeberunabhängigkeit	BAV							Rot
             */
            if (eignung != Eignung.ROT && eignung != Eignung.WEISS) {
                // The question rules apply only to a result that is still GRUEN, and each case
                // sets at most one colour. A question number outside 1 to 7, or a pension type a
                // case does not list, leaves GRUEN. Example: KAPITAL for question 1 with an
                // eligible BASISRENTE gives ROT, while the same answer with PRIVAT stays GRUEN.
                switch (nummerFrage) {
                case 1:
                    if (status == STATUS.KAPITAL) {
                        switch (rententyp) {
                            case Rententyp.BASISRENTE:
                                eignung = Eignung.ROT;
                                break;
                            case Rententyp.BAV:
                                eignung = Eignung.GELB;
                                break;
                            case Rententyp.RIESTER:
                                eignung = Eignung.GELB;
                                break;
                            default:
                                break;
                        }
                    }
                    // The mixed answer to question 1 lowers only the basic pension to GELB and
                    // leaves the other types unchanged.
                    if ((status == STATUS.RENTEUNDKAPITAL) && (rententyp == Rententyp.BASISRENTE)) {
						eignung = Eignung.GELB;
					}
                    break;
                case 2:
                    if (status == STATUS.SEHR_WICHTIG) {
                        switch (rententyp) {
                            case Rententyp.BASISRENTE:
                                eignung = Eignung.GELB;
                                break;
                            case Rententyp.RIESTER:
                                eignung = Eignung.GELB;
                                break;
                            default:
                                break;
                        }
                    }
                    break;
                case 3:
                    if (status == STATUS.SEHR_WICHTIG)  {
                        switch (rententyp) {
                            case Rententyp.BASISRENTE:
                                eignung = Eignung.ROT;
                                break;
                            case Rententyp.BAV:
                                eignung = Eignung.ROT;
                                break;
                            case Rententyp.RIESTER:
                                eignung = Eignung.GELB;
                                break;
                            default:
                                break;
                        }
                    }
                    break;
                case 4:
                    if (status == STATUS.SEHR_WICHTIG)  {
                        switch (rententyp) {
                            case Rententyp.BASISRENTE:
                                eignung = Eignung.ROT;
                                break;
                            case Rententyp.BAV:
                                eignung = Eignung.GELB;
                                break;
                            case Rententyp.RIESTER:
                                eignung = Eignung.GELB;
                                break;
                            default:
                                break;
                        }
                    }
                    break;
                case 5:
                    // Questions 5 and 6 affect only Rententyp.PRIVAT, the same two questions that
                    // checkPrivateVersorgung counts.
                    if (status == STATUS.SEHR_WICHTIG && rententyp == Rententyp.PRIVAT) {
                        eignung = Eignung.GELB;
                    }
                    break;
                case 6:
                    if (status == STATUS.JA && rententyp == Rententyp.PRIVAT) {
                        eignung = Eignung.GELB;
                    }
                    break;
                case 7:
                    // For question 7 this rule gives the company pension ROT, whereas
                    // checkBetrieblicheAV counts the same answer only as a yellow point.
                    if (status == STATUS.SEHR_WICHTIG && rententyp == Rententyp.BAV) {
                        eignung = Eignung.ROT;
                    }
                    break;
                default:
                    break;
                }
			}
		// Returns GRUEN, GELB, ROT or WEISS for this single answer, independent of the other six
		// questions.
		return eignung;
        }

        /**
         * @returns true wenn alle Fragen beantwortet sind
         */
        public Boolean isAlleFragenBeantwortet() {
            Boolean returnBool = false;

            // The non-short-circuit & evaluates all seven comparisons. The result is true only
            // when no answer is NICHT_GESETZT.
            if (frage1 != STATUS.NICHT_GESETZT & frage2 != STATUS.NICHT_GESETZT & frage3 != STATUS.NICHT_GESETZT & frage4 != STATUS.NICHT_GESETZT & frage5 != STATUS.NICHT_GESETZT & frage6 != STATUS.NICHT_GESETZT & frage7 != STATUS.NICHT_GESETZT)
                returnBool = true;
            else
                returnBool = false;

            return returnBool;
        }

        /**
         * @returns true wenn eine Frage beantwortet ist
         */
        public Boolean isEineFrageBeantwortet() {
            Boolean returnBool = false;

            // The non-short-circuit | is true as soon as at least one of the seven answers differs
            // from NICHT_GESETZT, so it is false only for a fully unanswered questionnaire.
            if (frage1 != STATUS.NICHT_GESETZT | frage2 != STATUS.NICHT_GESETZT | frage3 != STATUS.NICHT_GESETZT | frage4 != STATUS.NICHT_GESETZT | frage5 != STATUS.NICHT_GESETZT | frage6 != STATUS.NICHT_GESETZT | frage7 != STATUS.NICHT_GESETZT)
                returnBool = true;
            else
                returnBool = false;

            return returnBool;
        }
    }
}
