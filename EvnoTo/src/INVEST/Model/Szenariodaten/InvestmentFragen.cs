/*
 * Stores a client's answers to an investor-type questionnaire and turns them into a points total,
 * an investor type (Anlegertyp), display texts, an image name and a recommended share per risk
 * class. Catalog answers live in myAntworten as question ID to answer ID and are scored against
 * the FragenkatalogAnlegertypbestimmung catalog. Three extra enum-valued answers (Frage15 to
 * Frage17) count only in APM mode. getGesamtPunkte feeds calculateAnlagetyp, and getAnlegertyp
 * uses that result unless an individually chosen type overrides it; getEmpfehlungBild and
 * getEmpfehlung then combine the effective type with the whole years of the saving phase. The age
 * answer under key 1 is filled in Kunde_DataChangedEvent, and the set methods and reset raise
 * data-changed events through the base class.
 */
using EvnoTo.INVEST.Model.Types.Enums;
using ZaldeNor.Zeitdaten.Input;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Core.Basisklassen;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Util.Fragen;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using System;
using System.Collections.Generic;
namespace EvnoTo.INVEST.Model.Szenariodaten
{
    /// <summary>
    /// Beyond the catalog answers, the state is the three APM-only answers, an optional
    /// individually chosen type and a change flag. Every calculation reads this state afresh, so
    /// nothing is cached between calls.
    /// </summary>
    public class InvestmentFragen : AbstractBaseObject
    {
        /// <summary>
        /// Answer values double as points: in APM mode getGesamtPunkte adds the underlying number
        /// directly, so AW2 contributes 20. AWLEER (-100) marks the question as unanswered;
        /// isAlleFragenBeantwortet rejects it and reset restores it.
        /// </summary>
        public enum AntwortenFrage15
        {
            AW1 = 10,
            AW2 = 20,
            AW3 = 30,
            AWLEER = -100
        }
        /// <summary>
        /// Ordered the other way round from AntwortenFrage15: AW1 is worth 30 points and AW3 only
        /// 10. Changing a value here changes the score, not just the label.
        /// </summary>
        public enum AntwortenFrage16
        {
            AW1 = 30,
            AW2 = 20,
            AW3 = 10,
            AWLEER = -100
        }
        /// <summary>
        /// AW1 here is worth 0 points, so this answer can leave the APM total resting on the other
        /// answers alone; AWLEER again means unanswered.
        /// </summary>
        public enum AntwortenFrage17
        {
            AW1 = 0,
            AW2 = 10,
            AW3 = 20,
            AWLEER = -100
        }
        /// <summary>
        /// getAntwortFrageAlter chooses a member from the client's age in ten-year bands. The
        /// numbers are not what gets scored: Kunde_DataChangedEvent converts AW1 to AW8 into answer
        /// IDs 1 to 8 for question 1, and the points then come from that catalog answer.
        /// </summary>
        public enum AntwortenFrageAlter
        {
            AW1 = 50,
            AW2 = 45,
            AW3 = 40,
            AW4 = 35,
            AW5 = 30,
            AW6 = 25,
            AW7 = 20,
            AW8 = 15,
            AWLEER = -100
        }
        /// <summary>
        /// Question catalog, iterated as pairs of int key and FrageAnlegertyp and looked up by
        /// question ID. It is created once per instance and the readonly field is never reassigned.
        /// </summary>
        private readonly FragenkatalogAnlegertypbestimmung fragenkatalogAnlegertypbestimmung = new FragenkatalogAnlegertypbestimmung();
        /// <summary>
        /// The three APM-only answers start as AWLEER, so a fresh object counts as not fully
        /// answered in APM mode.
        /// </summary>
        private InvestmentFragen.AntwortenFrage15 frage15 = InvestmentFragen.AntwortenFrage15.AWLEER;
        private InvestmentFragen.AntwortenFrage16 frage16 = InvestmentFragen.AntwortenFrage16.AWLEER;
        private InvestmentFragen.AntwortenFrage17 frage17 = InvestmentFragen.AntwortenFrage17.AWLEER;
        /// <summary>
        /// Maps question ID to chosen answer ID. The presence of a key is what
        /// isAlleFragenBeantwortet treats as answered; the value is matched against getAntwortID in
        /// getGesamtPunkte.
        /// </summary>
        private MapJN<int, int> myAntworten = new MapJN<int, int>();
        /// <summary>
        /// Type picked by the client; null means none was picked, and getAnlegertyp then falls back
        /// to the calculated type.
        /// </summary>
        private Anlegertyp? anlegertypIndividuell;
        /// <summary>
        /// Plain flag with no event and no use inside this class; callers set and read it.
        /// </summary>
        private bool datenGeaendert;
        /// <summary>
        /// Routes through the get/set methods, so assigning here raises the data-changed event.
        /// </summary>
        public Anlegertyp? AnlegertypIndividuell
        {
            get
            {
                return this.getAnlegertypIndividuell();
            }
            set
            {
                this.setAnlegertypIndividuell(value);
            }
        }
        /// <summary>
        /// Goes through setDatenGeaendert, which only stores the flag and raises nothing.
        /// </summary>
        public bool DatenGeaendert
        {
            get
            {
                return this.isDatenGeaendert();
            }
            set
            {
                this.setDatenGeaendert(value);
            }
        }
        /// <summary>
        /// Unlike the AnlegertypIndividuell property, assigning here swaps the map without raising
        /// an event, and setMyAntworten behaves the same way.
        /// </summary>
        public MapJN<int, int> MyAntworten
        {
            get
            {
                return this.myAntworten;
            }
            set
            {
                this.myAntworten = value;
            }
        }
        /// <summary>
        /// This setter writes the field directly and raises no event; setFrage15 is the path that
        /// notifies listeners. The same difference holds for Frage16 and Frage17.
        /// </summary>
        public InvestmentFragen.AntwortenFrage15 Frage15
        {
            get
            {
                return this.frage15;
            }
            set
            {
                this.frage15 = value;
            }
        }
        public InvestmentFragen.AntwortenFrage16 Frage16
        {
            get
            {
                return this.frage16;
            }
            set
            {
                this.frage16 = value;
            }
        }
        public InvestmentFragen.AntwortenFrage17 Frage17
        {
            get
            {
                return this.frage17;
            }
            set
            {
                this.frage17 = value;
            }
        }
        /// <summary>
        /// Maps the exact age at versicherungsbeginn to a band: up to 25 gives AW1, then each ten
        /// years moves one step (26–35 AW2, 36–45 AW3, up to 76–85 AW7), and anything above 85
        /// gives AW8. For example, age 40 fails the first two tests, falls in 36–45 and returns
        /// AW3.
        /// </summary>
        public InvestmentFragen.AntwortenFrageAlter getAntwortFrageAlter(DateTimeJN versicherungsbeginn)
        {
            int alterExakt = base.getKunde().getInteressent().getAlterExakt(versicherungsbeginn);
            InvestmentFragen.AntwortenFrageAlter result;
            if (alterExakt <= 25)
            {
                result = InvestmentFragen.AntwortenFrageAlter.AW1;
            }
            else
            {
                // The lower bounds in these tests repeat what the preceding else already
                // guarantees, so each band is really decided by its upper limit alone.
                if (alterExakt >= 26 && alterExakt <= 35)
                {
                    result = InvestmentFragen.AntwortenFrageAlter.AW2;
                }
                else
                {
                    if (alterExakt >= 36 && alterExakt <= 45)
                    {
                        result = InvestmentFragen.AntwortenFrageAlter.AW3;
                    }
                    else
                    {
                        if (alterExakt >= 46 && alterExakt <= 55)
                        {
                            result = InvestmentFragen.AntwortenFrageAlter.AW4;
                        }
                        else
                        {
                            if (alterExakt >= 56 && alterExakt <= 65)
                            {
                                result = InvestmentFragen.AntwortenFrageAlter.AW5;
                            }
                            else
                            {
                                if (alterExakt >= 66 && alterExakt <= 75)
                                {
                                    result = InvestmentFragen.AntwortenFrageAlter.AW6;
                                }
                                else
                                {
                                    if (alterExakt >= 76 && alterExakt <= 85)
                                    {
                                        result = InvestmentFragen.AntwortenFrageAlter.AW7;
                                    }
                                    else
                                    {
                                        result = InvestmentFragen.AntwortenFrageAlter.AW8;
                                    }
                                }
                            }
                        }
                    }
                }
            }
            return result;
        }
        /// <summary>
        /// Keeps the old value so doDataChangedEvent receives both old and new; the call is made
        /// even when the two are equal.
        /// </summary>
        public void setFrage15(InvestmentFragen.AntwortenFrage15 value)
        {
            InvestmentFragen.AntwortenFrage15 oldValue = this.frage15;
            this.frage15 = value;
            base.doDataChangedEvent(oldValue, this.frage15);
        }
        public InvestmentFragen.AntwortenFrage15 getFrage15()
        {
            return this.frage15;
        }
        /// <summary>
        /// Same pattern as setFrage15: remember the old value, store the new one, then raise the
        /// event with both.
        /// </summary>
        public void setFrage16(InvestmentFragen.AntwortenFrage16 value)
        {
            InvestmentFragen.AntwortenFrage16 oldValue = this.frage16;
            this.frage16 = value;
            base.doDataChangedEvent(oldValue, this.frage16);
        }
        public InvestmentFragen.AntwortenFrage16 getFrage16()
        {
            return this.frage16;
        }
        /// <summary>
        /// Same pattern again; only once all three APM answers differ from AWLEER can the APM
        /// completeness check pass.
        /// </summary>
        public void setFrage17(InvestmentFragen.AntwortenFrage17 value)
        {
            InvestmentFragen.AntwortenFrage17 oldValue = this.frage17;
            this.frage17 = value;
            base.doDataChangedEvent(oldValue, this.frage17);
        }
        public InvestmentFragen.AntwortenFrage17 getFrage17()
        {
            return this.frage17;
        }
        /// <summary>
        /// Sums points over all stored answers. For each entry the question is looked up by its ID,
        /// and every catalog answer whose ID equals the stored answer ID adds its points. This
        /// happens only if the question applies to the mode: BEIDE always, APM only when isAPM, EFA
        /// only when it is false. In APM mode the values of Frage15 to Frage17 are added on top.
        /// </summary>
        public int getGesamtPunkte(bool isAPM, DateTimeJN versicherungsbeginn)
        {
            int summePunkte = 0;
            // An empty map contributes 0 from this loop.
            foreach (KeyValuePair<int, int> current in this.myAntworten)
            {
                FrageAnlegertyp fragenkatalog = this.fragenkatalogAnlegertypbestimmung.get(current.Key);
                IListJN<AntwortAnlegertyp> antworten = fragenkatalog.getAntworten();
                foreach (AntwortAnlegertyp antwort in antworten)
                {
                    // The mode filter sits inside the answer loop, so a question of the other mode
                    // is still looked up but scores nothing. Stored answers of the wrong mode are
                    // ignored rather than rejected.
                    if (antwort.getAntwortID() == current.Value && (fragenkatalog.getFrageVerwendung() == FrageVerwendung.BEIDE || (isAPM && fragenkatalog.getFrageVerwendung() == FrageVerwendung.APM) || (!isAPM && fragenkatalog.getFrageVerwendung() == FrageVerwendung.EFA)))
                    {
                        summePunkte += antwort.getPunktzahl();
                    }
                }
            }
            // Example: catalog answers worth 60, plus Frage15 AW2 (20), Frage16 AW1 (30) and
            // Frage17 AW3 (20), give a total of 130. Any of the three still at AWLEER subtracts
            // 100, which is why calculateAnlagetyp checks completeness before judging the total.
            if (isAPM)
            {
                // The enum sum is cast back to int, so the result is simply the sum of the three
                // underlying numbers.
                summePunkte += (int)(this.getFrage15() + (int)this.getFrage16() + (int)this.getFrage17());
            }
            return summePunkte;
        }
        /// <summary>
        /// The individually chosen type wins whenever it is set, even when it is NONE; only a null
        /// choice makes the type be calculated from the answers.
        /// </summary>
        public Anlegertyp getAnlegertyp(bool isAPM, DateTimeJN versicherungsbeginn)
        {
            Anlegertyp? anlegertypIndividuell = this.getAnlegertypIndividuell();
            Anlegertyp result;
            if (!anlegertypIndividuell.HasValue)
            {
                result = this.calculateAnlagetyp(isAPM, versicherungsbeginn);
            }
            else
            {
                result = anlegertypIndividuell.Value;
            }
            return result;
        }
        /// <summary>
        /// The total is computed first but is ignored when an applicable question is missing, and
        /// the result is then NONE. Otherwise APM uses these bands: below 50 NONE, 50–109
        /// SICHERHEITSORIENTIERT, 110–179 AUSGEWOGEN, 180 and up DYNAMISCH. Non-APM uses: below 55
        /// NONE, 55–214 SICHERHEITSORIENTIERT, 215–344 AUSGEWOGEN, 345 and up DYNAMISCH. The
        /// individually chosen type plays no part here.
        /// </summary>
        public Anlegertyp calculateAnlagetyp(bool isAPM, DateTimeJN versicherungsbeginn)
        {
            int gesamtPunkte = this.getGesamtPunkte(isAPM, versicherungsbeginn);
            Anlegertyp result;
            // The completeness check has to decide first: in APM mode each unanswered extra
            // question counts -100 and would distort the total.
            if (!this.isAlleFragenBeantwortet(isAPM))
            {
                result = Anlegertyp.NONE;
            }
            else
            {
                if (isAPM)
                {
                    // APM example: 130 points fails the below-50 test and the 50–109 test, then
                    // passes 110–179 and yields AUSGEWOGEN.
                    if (gesamtPunkte < 50)
                    {
                        result = Anlegertyp.NONE;
                    }
                    else
                    {
                        if (gesamtPunkte >= 50 && gesamtPunkte < 110)
                        {
                            result = Anlegertyp.SICHERHEITSORIENTIERT;
                        }
                        else
                        {
                            if (gesamtPunkte >= 110 && gesamtPunkte < 180)
                            {
                                result = Anlegertyp.AUSGEWOGEN;
                            }
                            else
                            {
                                if (gesamtPunkte >= 180)
                                {
                                    result = Anlegertyp.DYNAMISCH;
                                }
                                else
                                {
                                    result = Anlegertyp.NONE;
                                }
                            }
                        }
                    }
                }
                else
                {
                    // Non-APM example: 214 points is SICHERHEITSORIENTIERT, and one point more
                    // gives AUSGEWOGEN.
                    if (gesamtPunkte < 55)
                    {
                        result = Anlegertyp.NONE;
                    }
                    else
                    {
                        if (gesamtPunkte >= 55 && gesamtPunkte < 215)
                        {
                            result = Anlegertyp.SICHERHEITSORIENTIERT;
                        }
                        else
                        {
                            if (gesamtPunkte >= 215 && gesamtPunkte < 345)
                            {
                                result = Anlegertyp.AUSGEWOGEN;
                            }
                            else
                            {
                                if (gesamtPunkte >= 345)
                                {
                                    result = Anlegertyp.DYNAMISCH;
                                }
                                else
                                {
                                    result = Anlegertyp.NONE;
                                }
                            }
                        }
                    }
                }
            }
            return result;
        }
        /// <summary>
        /// Text for the result screen. While any applicable question is missing, it asks the client
        /// to answer the questions. Otherwise it describes the calculated type, not the one from
        /// getAnlegertyp, so an individually chosen type never changes the main sentence.
        /// </summary>
        public string getTextAnlegertyp(bool isAPM, DateTimeJN versicherungsbeginn)
        {
            string result;
            if (!this.isAlleFragenBeantwortet(isAPM))
            {
                result = "Zur Bestimmung Ihres Anlegertyps beantworten Sie bitte die Fragen auf dem vorigen Reiter.";
            }
            else
            {
                switch (this.calculateAnlagetyp(isAPM, versicherungsbeginn))
                {
                    case Anlegertyp.SICHERHEITSORIENTIERT:
                        result = "Sie haben sich aufgrund Ihrer Angaben bei der Ermittlung Ihrer Anlegermentalität als sicherheitsorientierten Anlegertyp eingestuft.";
                        // The hint about choosing a different type is appended only while no
                        // individual type is set; once one is chosen, the sentence stands alone.
                        // The same rule repeats for the other two types.
                        if (!this.getAnlegertypIndividuell().HasValue)
                        {
                            result += " Wenn Sie ein davon abweichendes Ergebnis wünschen, müssen Sie einen abweichenden Anlegertyp bestimmen.";
                        }
                        break;
                    case Anlegertyp.AUSGEWOGEN:
                        result = "Sie haben sich aufgrund Ihrer Angaben bei der Ermittlung Ihrer Anlegermentalität als ausgewogenen Anlegertyp eingestuft.";
                        if (!this.getAnlegertypIndividuell().HasValue)
                        {
                            result += " Wenn Sie ein davon abweichendes Ergebnis wünschen, müssen Sie einen abweichenden Anlegertyp bestimmen.";
                        }
                        break;
                    case Anlegertyp.DYNAMISCH:
                        result = "Sie haben sich aufgrund Ihrer Angaben bei der Ermittlung Ihrer Anlegermentalität als dynamischen Anlegertyp eingestuft.";
                        if (!this.getAnlegertypIndividuell().HasValue)
                        {
                            result += " Wenn Sie ein davon abweichendes Ergebnis wünschen, müssen Sie einen abweichenden Anlegertyp bestimmen.";
                        }
                        break;
                    // NONE, and any other value, lands here, which after the completeness check
                    // means a score below the lowest band. The wording differs only in naming
                    // investment profiles (APM) or funds.
                    default:
                        if (isAPM)
                        {
                            result = "Sie haben hier die Möglichkeit, Anlageprofile auszuwählen. Aufgrund Ihrer Angaben bei der Ermittlung Ihrer Anlegermentalität kann der Abschluss einer fondsgebundenen Lebens- bzw. Rentenversicherung nicht empfohlen werden.";
                        }
                        else
                        {
                            result = "Sie haben hier die Möglichkeit, Fonds auszuwählen. Aufgrund Ihrer Angaben bei der Ermittlung Ihrer Anlegermentalität kann der Abschluss einer fondsgebundenen Lebens- bzw. Rentenversicherung nicht empfohlen werden.";
                        }
                        break;
                }
            }
            return result;
        }
        /// <summary>
        /// Builds the summary text from two sources, the calculated profile (anlegertypText) and the profile
        /// picked by the client (anlegertypIndividuellText). ausdruck selects the shorter wording for the printout. For
        /// the screen, isAPM chooses between wording about the APM investment profile and wording
        /// about the selected funds.
        /// </summary>
        public string getTextErgebnis(bool isAPM, DateTimeJN versicherungsbeginn,
            bool ausdruck = false)
        {
            string result;
            // The switch below has no DYNAMISCH case, so this starting value is what DYNAMISCH
            // produces; NONE becomes the literal text NONE.
            string anlegertypText = "dynamischen";
            Anlegertyp anlegertyp = this.calculateAnlagetyp(isAPM, versicherungsbeginn);
            switch (anlegertyp)
            {
                case Anlegertyp.AUSGEWOGEN:
                    anlegertypText = "ausgewogenen";
                    break;
                case Anlegertyp.SICHERHEITSORIENTIERT:
                    anlegertypText = "sicherheitsorientierten";
                    break;
                case Anlegertyp.NONE:
                    anlegertypText = "NONE";
                    break;
            }
            // Same mapping for the individual type; when none is set, the text becomes NULL. Both
            // texts are built before it is known which branch needs them.
            string anlegertypIndividuellText = "dynamischen";
            Anlegertyp? anlegertypIndividuell = this.getAnlegertypIndividuell();
            if (anlegertypIndividuell.HasValue)
            {
                switch (anlegertypIndividuell.GetValueOrDefault())
                {
                    case Anlegertyp.AUSGEWOGEN:
                        anlegertypIndividuellText = "ausgewogenen";
                        break;
                    case Anlegertyp.SICHERHEITSORIENTIERT:
                        anlegertypIndividuellText = "sicherheitsorientierten";
                        break;
                    case Anlegertyp.NONE:
                        anlegertypIndividuellText = "NONE";
                        break;
                }
            }
            else
            {
                anlegertypIndividuellText = "NULL";
            }
            // Nullable Equals is true only when an individual type is set and equals the
            // calculated one. The last sentence therefore says Zusätzlich when they agree, and
            // Abweichend davon when they differ.
            string ueberleitungText = "Abweichend davon";
            if (anlegertypIndividuell.Equals(anlegertyp))
            {
                ueberleitungText = "Zusätzlich";
            }
            // Branches are checked in order and the first match wins. First case: the answers are
            // incomplete and no individual type is set, so there is nothing to report. The
            // printout states that no type was determined, while the screen asks for a choice
            // (APM) or just heads the fund summary.
            if (!this.isAlleFragenBeantwortet(isAPM) && !anlegertypIndividuell.HasValue)
            {
                if (ausdruck)
                {
                    result = "Es wurde kein Anlegertyp bestimmt.";
                }
                else
                {
                    if (isAPM)
                    {
                        result = "Bitte wählen Sie einen Anlegertyp aus.";
                    }
                    else
                    {
                        result = "Zusammenfassung Ihrer ausgewählten Fonds:";
                    }
                }
            }
            else
            {
                // Second case: no individual type and a calculated type other than NONE.
                // calculateAnlagetyp returns NONE for incomplete answers, so reaching here means
                // all applicable questions were answered.
                if (anlegertyp != Anlegertyp.NONE && !anlegertypIndividuell.HasValue)
                {
                    if (ausdruck)
                    {
                        result = string.Format("Sie haben sich als {0} Anlegertyp eingestuft.", anlegertypText);
                    }
                    else
                    {
                        if (isAPM)
                        {
                            result = string.Format("Sie haben sich als {0} Anlegertyp eingestuft. Nachfolgend sehen Sie das zu Ihrem ermittelten Anlegertyp passende Anlageprofil.", anlegertypText);
                        }
                        else
                        {
                            result = string.Format("Sie haben sich als {0} Anlegertyp eingestuft. Nachfolgend sehen Sie nochmals eine Zusammenfassung Ihrer ausgewählten Fonds.", anlegertypText);
                        }
                    }
                }
                else
                {
                    // Third case: no individual type and a calculated NONE. The first case already
                    // took incomplete answers, so here the answers are complete but the score is
                    // below the lowest band, and the text says the contract cannot be recommended.
                    if (anlegertyp == Anlegertyp.NONE && !anlegertypIndividuell.HasValue)
                    {
                        if (ausdruck)
                        {
                            result = "Aufgrund Ihrer Angaben bei der Ermittlung Ihrer Anlegermentalität kann der Abschluss einer fondsgebundenen Lebens- bzw. Rentenversicherung nicht empfohlen werden.";
                        }
                        else
                        {
                            if (isAPM)
                            {
                                result = "Aufgrund Ihrer Angaben bei der Ermittlung Ihrer Anlegermentalität kann der Abschluss einer fondsgebundenen Lebens- bzw. Rentenversicherung nicht empfohlen werden. Nachfolgend sehen Sie noch einmal die möglichen APM-Anlageprofile im Überblick.";
                            }
                            else
                            {
                                result = "Aufgrund Ihrer Angaben bei der Ermittlung Ihrer Anlegermentalität kann der Abschluss einer fondsgebundenen Lebens- bzw. Rentenversicherung nicht empfohlen werden. Eine abweichende Anlegertypeinstufung erfolgte nicht. Nachfolgend sehen Sie nochmals eine Zusammenfassung Ihrer ausgewählten Fonds.";
                            }
                        }
                    }
                    else
                    {
                        // Fourth case: the answers are incomplete but the client picked a type
                        // other than NONE. The sentence names only the chosen type and says it was
                        // set without the software-based assessment.
                        if (!this.isAlleFragenBeantwortet(isAPM) && anlegertypIndividuell.HasValue && anlegertypIndividuell.Value != Anlegertyp.NONE)
                        {
                            if (ausdruck)
                            {
                                result = string.Format("Sie haben sich ohne softwaregestützte Ermittlung Ihrer Anlegermentalität persönlich als {0} Anlegertyp eingestuft.", anlegertypIndividuellText);
                            }
                            else
                            {
                                if (isAPM)
                                {
                                    result = string.Format("Sie haben sich ohne softwaregestützte Ermittlung Ihrer Anlegermentalität persönlich als {0} Anlegertyp eingestuft. Nachfolgend sehen Sie das zu Ihrem selbst gewählten Anlegertyp passende Anlageprofil.", anlegertypIndividuellText);
                                }
                                else
                                {
                                    result = string.Format("Sie haben sich ohne softwaregestützte Ermittlung Ihrer Anlegermentalität persönlich als {0} Anlegertyp eingestuft. Nachfolgend sehen Sie nochmals eine Zusammenfassung Ihrer ausgewählten Fonds.", anlegertypIndividuellText);
                                }
                            }
                        }
                        else
                        {
                            // Fifth case: the answers are complete and the score gives NONE, yet
                            // the client picked a type other than NONE. The text combines the
                            // non-recommendation with the personal choice.
                            if (this.isAlleFragenBeantwortet(isAPM) && anlegertyp == Anlegertyp.NONE && anlegertypIndividuell.HasValue && anlegertypIndividuell.Value != Anlegertyp.NONE)
                            {
                                if (ausdruck)
                                {
                                    result = string.Format("Aufgrund Ihrer Angaben bei der Ermittlung Ihrer Anlegermentalität kann der Abschluss einer fondsgebundenen Lebens- bzw. Rentenversicherung nicht empfohlen werden. Abweichend davon haben Sie sich persönlich als {0} Anlegertyp eingestuft.", anlegertypIndividuellText);
                                }
                                else
                                {
                                    if (isAPM)
                                    {
                                        result = string.Format("Aufgrund Ihrer Angaben bei der Ermittlung Ihrer Anlegermentalität konnte der Abschluss einer fondsgebundenen Lebens- bzw. Rentenversicherung nicht empfohlen werden. Abweichend davon haben Sie sich persönlich als {0} Anlegertyp eingestuft. Nachfolgend sehen Sie nochmals Ihre Portfolioaufteilung sowie das zu Ihrem selbst gewählten Anlegertyp passende Anlageprofil.", anlegertypIndividuellText);
                                    }
                                    else
                                    {
                                        result = string.Format("Aufgrund Ihrer Angaben bei der Ermittlung Ihrer Anlegermentalität konnte der Abschluss einer fondsgebundenen Lebens- bzw. Rentenversicherung nicht empfohlen werden. Abweichend davon haben Sie sich persönlich als {0} Anlegertyp eingestuft. Nachfolgend sehen Sie nochmals eine Zusammenfassung Ihrer ausgewählten Fonds.", anlegertypIndividuellText);
                                    }
                                }
                            }
                            else
                            {
                                // Remaining case: an individual type is set, and either the
                                // calculated type is a real band or the chosen type is NONE.
                                // Example: calculated AUSGEWOGEN and chosen DYNAMISCH give a
                                // sentence with ausgewogenen, then Abweichend davon, then
                                // dynamischen; a chosen AUSGEWOGEN would give Zusätzlich instead.
                                if (ausdruck)
                                {
                                    result = string.Format("Bei der softwaregestützten Ermittlung Ihrer Anlegermentalität haben Sie sich als {0} Anlegertyp eingestuft. {1} haben Sie sich persönlich als {2} Anlegertyp eingeordnet.", new object[]
                                    {
                                        anlegertypText,
                                        ueberleitungText,
                                        anlegertypIndividuellText
                                    });
                                }
                                else
                                {
                                    if (isAPM)
                                    {
                                        result = string.Format("Bei der softwaregestützten Ermittlung Ihrer Anlegermentalität haben Sie sich als {0} Anlegertyp eingestuft. {1} haben Sie sich persönlich als {2} Anlegertyp eingeordnet. Nachfolgend sehen Sie das zu Ihrem selbst gewählten Anlegertyp passende Anlageprofil.", new object[]
                                        {
                                            anlegertypText,
                                            ueberleitungText,
                                            anlegertypIndividuellText
                                        });
                                    }
                                    else
                                    {
                                        result = string.Format("Bei der softwaregestützten Ermittlung Ihrer Anlegermentalität haben Sie sich als {0} Anlegertyp eingestuft. {1} haben Sie sich persönlich als {2} Anlegertyp eingeordnet. Nachfolgend sehen Sie nochmals eine Zusammenfassung Ihrer ausgewählten Fonds.", new object[]
                                        {
                                            anlegertypText,
                                            ueberleitungText,
                                            anlegertypIndividuellText
                                        });
                                    }
                                }
                            }
                        }
                    }
                }
            }
            return result;
        }
        /// <summary>
        /// Picks the image name for the effective type, where the individual choice comes first,
        /// and for the saving-phase length in whole years: up to 17, 18 to 25, or 26 and more. NONE
        /// yields an empty string.
        /// </summary>
        public string getEmpfehlungBild(bool isAPM, DateTimeJN versicherungsbeginn)
        {
            string bildName = string.Empty;
            // The saving phase runs from versicherungsbeginn to the pension start date for
            // KEIN_VORRUHE, with the configured Ansparjahre setting and yearly payment.
            // ZeitdatenService derives the whole years from that input.
            IInputZeitdaten inputZeitdaten = new InputZeitdaten(versicherungsbeginn, this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(new VIPA?(VIPA.KEIN_VORRUHE)), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.JAEHRLICH);
            ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);
            int anzahlGanzeJahreAnsparphase = zeitdatenService.getOutputZeitdaten().getAnzahlGanzeJahreAnsparphase();
            // Wrapped from a non-null value, so the HasValue checks below always pass. The three
            // bands are disjoint, so at most one switch assigns the name.
            Anlegertyp? anlegertyp = new Anlegertyp?(this.getAnlegertyp(isAPM, versicherungsbeginn));
            // Example: 20 whole years skips this block and the last one and picks
            // ausgewogen18-25.PNG for AUSGEWOGEN.
            if (anzahlGanzeJahreAnsparphase <= 17)
            {
                Anlegertyp? anlegertyp2 = anlegertyp;
                if (anlegertyp2.HasValue)
                {
                    switch (anlegertyp2.GetValueOrDefault())
                    {
                        case Anlegertyp.SICHERHEITSORIENTIERT:
                            bildName = "sicher5-17.PNG";
                            break;
                        case Anlegertyp.AUSGEWOGEN:
                            bildName = "ausgewogen5-17.PNG";
                            break;
                        case Anlegertyp.DYNAMISCH:
                            bildName = "dynamsich5-17.PNG";
                            break;
                        default:
                            bildName = string.Empty;
                            break;
                    }
                }
            }
            // The lower bound of 18 keeps this band apart from the one above; 17 years is handled
            // only there.
            if (anzahlGanzeJahreAnsparphase >= 18 && anzahlGanzeJahreAnsparphase <= 25)
            {
                Anlegertyp? anlegertyp3 = anlegertyp;
                if (anlegertyp3.HasValue)
                {
                    switch (anlegertyp3.GetValueOrDefault())
                    {
                        case Anlegertyp.SICHERHEITSORIENTIERT:
                            bildName = "sicher18-25.PNG";
                            break;
                        case Anlegertyp.AUSGEWOGEN:
                            bildName = "ausgewogen18-25.PNG";
                            break;
                        case Anlegertyp.DYNAMISCH:
                            bildName = "dynamisch18-25.PNG";
                            break;
                        default:
                            bildName = string.Empty;
                            break;
                    }
                }
            }
            // 26 years and more, with no upper limit.
            if (anzahlGanzeJahreAnsparphase >= 26)
            {
                Anlegertyp? anlegertyp4 = anlegertyp;
                if (anlegertyp4.HasValue)
                {
                    switch (anlegertyp4.GetValueOrDefault())
                    {
                        case Anlegertyp.SICHERHEITSORIENTIERT:
                            bildName = "sicher26+.PNG";
                            break;
                        case Anlegertyp.AUSGEWOGEN:
                            bildName = "ausgewogen26+.PNG";
                            break;
                        case Anlegertyp.DYNAMISCH:
                            bildName = "dynamsich26+.PNG";
                            break;
                        default:
                            bildName = string.Empty;
                            break;
                    }
                }
            }
            return bildName;
        }
        /// <summary>
        /// Returns the recommended share for the given risk class, from the effective type and the
        /// saving-phase band. PROZENT100 goes to the risk class that fits the type:
        /// SICHERHEITSORIENTIERT with LOW, AUSGEWOGEN with MEDIUM, and DYNAMISCH with MEDIUM or
        /// HIGH up to 17 years, HIGH for 18–25 and VERYHIGH from 26. NONE, and any risk class the
        /// inner switches do not list, keep PROZENT0.
        /// </summary>
        public Empfehlung getEmpfehlung(Risikoklasse risikoklasse, bool isAPM, DateTimeJN versicherungsbeginn, bool isEBT)
        {
            DateTimeJN rentenbeginnDatum = this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(new VIPA?(VIPA.KEIN_VORRUHE));
            // With isEBT, the pension start is recomputed as birth date plus the age from
            // getRentenbeginnAlterVALBEREL, then moved to the first of a month. A date already on
            // the 1st stays; any later day moves to the 1st of the following month, so a date on
            // the 15th becomes the 1st of the next month.
            if (isEBT)
            {
                DateTimeJN dateTimeJN = this.getKunde().getInteressent().getGeburtsdatum().addYears(this.getKunde().getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(new VIPA?(VIPA.KEIN_VORRUHE)));
                rentenbeginnDatum = new DateTimeJN(dateTimeJN.getYear(), dateTimeJN.getMonth(), 1);
                if (dateTimeJN.getDay() > 1)
                {
                    rentenbeginnDatum = rentenbeginnDatum.addMonths(1);
                }
            }
            // Same saving-phase calculation as getEmpfehlungBild, but with the possibly adjusted
            // pension start, so with isEBT the two methods can fall into different bands.
            IInputZeitdaten inputZeitdaten = new InputZeitdaten(versicherungsbeginn, rentenbeginnDatum, ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.JAEHRLICH);
            int anzahlGanzeJahreAnsparphase = new ZeitdatenService(inputZeitdaten).getOutputZeitdaten().getAnzahlGanzeJahreAnsparphase();
            // This starting value is the fallback for NONE, for other types and for any risk class
            // the inner switches do not list.
            Empfehlung empfehlung = Empfehlung.PROZENT0;
            Anlegertyp? anlegertyp = new Anlegertyp?(this.getAnlegertyp(isAPM, versicherungsbeginn));
            // Example: 20 whole years with AUSGEWOGEN and HIGH skips this block and gives
            // PROZENT70 in the next one; with 15 years the same inputs give PROZENT50 here.
            if (anzahlGanzeJahreAnsparphase <= 17)
            {
                Anlegertyp? anlegertyp2 = anlegertyp;
                if (anlegertyp2.HasValue)
                {
                    switch (anlegertyp2.GetValueOrDefault())
                    {
                        case Anlegertyp.NONE:
                            empfehlung = Empfehlung.PROZENT0;
                            break;
                        // Within a type, the inner switch maps each of the five risk classes to a
                        // share. For SICHERHEITSORIENTIERT up to 17 years: VERYLOW 50, LOW 100,
                        // MEDIUM 70, HIGH 50, VERYHIGH 20.
                        case Anlegertyp.SICHERHEITSORIENTIERT:
                            switch (risikoklasse)
                            {
                                case Risikoklasse.VERYLOW:
                                    empfehlung = Empfehlung.PROZENT50;
                                    break;
                                case Risikoklasse.LOW:
                                    empfehlung = Empfehlung.PROZENT100;
                                    break;
                                case Risikoklasse.MEDIUM:
                                    empfehlung = Empfehlung.PROZENT70;
                                    break;
                                case Risikoklasse.HIGH:
                                    empfehlung = Empfehlung.PROZENT50;
                                    break;
                                case Risikoklasse.VERYHIGH:
                                    empfehlung = Empfehlung.PROZENT20;
                                    break;
                            }
                            break;
                        case Anlegertyp.AUSGEWOGEN:
                            switch (risikoklasse)
                            {
                                case Risikoklasse.VERYLOW:
                                    empfehlung = Empfehlung.PROZENT20;
                                    break;
                                case Risikoklasse.LOW:
                                    empfehlung = Empfehlung.PROZENT70;
                                    break;
                                case Risikoklasse.MEDIUM:
                                    empfehlung = Empfehlung.PROZENT100;
                                    break;
                                case Risikoklasse.HIGH:
                                    empfehlung = Empfehlung.PROZENT50;
                                    break;
                                case Risikoklasse.VERYHIGH:
                                    empfehlung = Empfehlung.PROZENT20;
                                    break;
                            }
                            break;
                        case Anlegertyp.DYNAMISCH:
                            // DYNAMISCH up to 17 years recommends PROZENT100 for both MEDIUM and
                            // HIGH.
                            switch (risikoklasse)
                            {
                                case Risikoklasse.VERYLOW:
                                    empfehlung = Empfehlung.PROZENT20;
                                    break;
                                case Risikoklasse.LOW:
                                    empfehlung = Empfehlung.PROZENT50;
                                    break;
                                case Risikoklasse.MEDIUM:
                                    empfehlung = Empfehlung.PROZENT100;
                                    break;
                                case Risikoklasse.HIGH:
                                    empfehlung = Empfehlung.PROZENT100;
                                    break;
                                case Risikoklasse.VERYHIGH:
                                    empfehlung = Empfehlung.PROZENT50;
                                    break;
                            }
                            break;
                        default:
                            empfehlung = Empfehlung.PROZENT0;
                            break;
                    }
                }
            }
            // The 18–25 band differs from the first in AUSGEWOGEN (HIGH 70, VERYHIGH 50) and
            // DYNAMISCH (MEDIUM 70, VERYHIGH 70); SICHERHEITSORIENTIERT is unchanged.
            if (anzahlGanzeJahreAnsparphase >= 18 && anzahlGanzeJahreAnsparphase <= 25)
            {
                Anlegertyp? anlegertyp3 = anlegertyp;
                if (anlegertyp3.HasValue)
                {
                    switch (anlegertyp3.GetValueOrDefault())
                    {
                        case Anlegertyp.NONE:
                            empfehlung = Empfehlung.PROZENT0;
                            break;
                        case Anlegertyp.SICHERHEITSORIENTIERT:
                            switch (risikoklasse)
                            {
                                case Risikoklasse.VERYLOW:
                                    empfehlung = Empfehlung.PROZENT50;
                                    break;
                                case Risikoklasse.LOW:
                                    empfehlung = Empfehlung.PROZENT100;
                                    break;
                                case Risikoklasse.MEDIUM:
                                    empfehlung = Empfehlung.PROZENT70;
                                    break;
                                case Risikoklasse.HIGH:
                                    empfehlung = Empfehlung.PROZENT50;
                                    break;
                                case Risikoklasse.VERYHIGH:
                                    empfehlung = Empfehlung.PROZENT20;
                                    break;
                            }
                            break;
                        case Anlegertyp.AUSGEWOGEN:
                            switch (risikoklasse)
                            {
                                case Risikoklasse.VERYLOW:
                                    empfehlung = Empfehlung.PROZENT20;
                                    break;
                                case Risikoklasse.LOW:
                                    empfehlung = Empfehlung.PROZENT70;
                                    break;
                                case Risikoklasse.MEDIUM:
                                    empfehlung = Empfehlung.PROZENT100;
                                    break;
                                case Risikoklasse.HIGH:
                                    empfehlung = Empfehlung.PROZENT70;
                                    break;
                                case Risikoklasse.VERYHIGH:
                                    empfehlung = Empfehlung.PROZENT50;
                                    break;
                            }
                            break;
                        case Anlegertyp.DYNAMISCH:
                            switch (risikoklasse)
                            {
                                case Risikoklasse.VERYLOW:
                                    empfehlung = Empfehlung.PROZENT20;
                                    break;
                                case Risikoklasse.LOW:
                                    empfehlung = Empfehlung.PROZENT50;
                                    break;
                                case Risikoklasse.MEDIUM:
                                    empfehlung = Empfehlung.PROZENT70;
                                    break;
                                case Risikoklasse.HIGH:
                                    empfehlung = Empfehlung.PROZENT100;
                                    break;
                                case Risikoklasse.VERYHIGH:
                                    empfehlung = Empfehlung.PROZENT70;
                                    break;
                            }
                            break;
                        default:
                            empfehlung = Empfehlung.PROZENT0;
                            break;
                    }
                }
            }
            // From 26 years the tables shift: SICHERHEITSORIENTIERT drops to PROZENT20 for
            // VERYLOW, and DYNAMISCH rises towards the higher risk classes, reaching PROZENT100
            // only at VERYHIGH.
            if (anzahlGanzeJahreAnsparphase >= 26)
            {
                Anlegertyp? anlegertyp4 = anlegertyp;
                if (anlegertyp4.HasValue)
                {
                    switch (anlegertyp4.GetValueOrDefault())
                    {
                        case Anlegertyp.NONE:
                            empfehlung = Empfehlung.PROZENT0;
                            break;
                        case Anlegertyp.SICHERHEITSORIENTIERT:
                            switch (risikoklasse)
                            {
                                case Risikoklasse.VERYLOW:
                                    empfehlung = Empfehlung.PROZENT20;
                                    break;
                                case Risikoklasse.LOW:
                                    empfehlung = Empfehlung.PROZENT100;
                                    break;
                                case Risikoklasse.MEDIUM:
                                    empfehlung = Empfehlung.PROZENT70;
                                    break;
                                case Risikoklasse.HIGH:
                                    empfehlung = Empfehlung.PROZENT50;
                                    break;
                                case Risikoklasse.VERYHIGH:
                                    empfehlung = Empfehlung.PROZENT20;
                                    break;
                            }
                            break;
                        case Anlegertyp.AUSGEWOGEN:
                            switch (risikoklasse)
                            {
                                case Risikoklasse.VERYLOW:
                                    empfehlung = Empfehlung.PROZENT20;
                                    break;
                                case Risikoklasse.LOW:
                                    empfehlung = Empfehlung.PROZENT50;
                                    break;
                                case Risikoklasse.MEDIUM:
                                    empfehlung = Empfehlung.PROZENT100;
                                    break;
                                case Risikoklasse.HIGH:
                                    empfehlung = Empfehlung.PROZENT70;
                                    break;
                                case Risikoklasse.VERYHIGH:
                                    empfehlung = Empfehlung.PROZENT50;
                                    break;
                            }
                            break;
                        case Anlegertyp.DYNAMISCH:
                            switch (risikoklasse)
                            {
                                case Risikoklasse.VERYLOW:
                                    empfehlung = Empfehlung.PROZENT20;
                                    break;
                                case Risikoklasse.LOW:
                                    empfehlung = Empfehlung.PROZENT20;
                                    break;
                                case Risikoklasse.MEDIUM:
                                    empfehlung = Empfehlung.PROZENT50;
                                    break;
                                case Risikoklasse.HIGH:
                                    empfehlung = Empfehlung.PROZENT70;
                                    break;
                                case Risikoklasse.VERYHIGH:
                                    empfehlung = Empfehlung.PROZENT100;
                                    break;
                            }
                            break;
                        default:
                            empfehlung = Empfehlung.PROZENT0;
                            break;
                    }
                }
            }
            return empfehlung;
        }
        /// <summary>
        /// Walks the whole catalog and returns false at the first question that applies to the mode
        /// but has no key in myAntworten. Only presence is checked, not whether the stored answer
        /// ID exists among that question's answers. If no catalog question applies, the non-APM
        /// check is true at once.
        /// </summary>
        public bool isAlleFragenBeantwortet(bool isAPM)
        {
            bool result;
            foreach (KeyValuePair<int, FrageAnlegertyp> current in this.fragenkatalogAnlegertypbestimmung)
            {
                FrageAnlegertyp frage = current.Value;
                if (frage.getFrageVerwendung() == FrageVerwendung.BEIDE || (isAPM && frage.getFrageVerwendung() == FrageVerwendung.APM) || (!isAPM && frage.getFrageVerwendung() == FrageVerwendung.EFA))
                {
                    // Entries in myAntworten for questions outside the catalog or of the other
                    // mode have no effect here.
                    if (!this.myAntworten.containsKey(frage.getFrageID()))
                    {
                        result = false;
                        return result;
                    }
                }
            }
            // Frage15 to Frage17 are held outside myAntworten, so they are tested separately
            // through their AWLEER marker.
            if (isAPM)
            {
                if (this.frage15 == InvestmentFragen.AntwortenFrage15.AWLEER || this.frage16 == InvestmentFragen.AntwortenFrage16.AWLEER || this.frage17 == InvestmentFragen.AntwortenFrage17.AWLEER)
                {
                    result = false;
                    return result;
                }
            }
            result = true;
            return result;
        }
        /// <summary>
        /// Clears all catalog answers, including the automatic age answer under key 1, and sets the
        /// three APM answers back to AWLEER. It then raises one data-changed event without values.
        /// The individual type and the change flag stay untouched, so getAnlegertyp can still
        /// return an earlier choice.
        /// </summary>
        public void reset()
        {
            this.myAntworten.clear();
            this.frage15 = InvestmentFragen.AntwortenFrage15.AWLEER;
            this.frage16 = InvestmentFragen.AntwortenFrage16.AWLEER;
            this.frage17 = InvestmentFragen.AntwortenFrage17.AWLEER;
            base.doDataChangedEvent();
        }
        /// <summary>
        /// Passing null removes the choice and lets getAnlegertyp fall back to the calculated type;
        /// the event carries the old and new value.
        /// </summary>
        public void setAnlegertypIndividuell(Anlegertyp? value)
        {
            Anlegertyp? oldValue = this.anlegertypIndividuell;
            this.anlegertypIndividuell = value;
            base.doDataChangedEvent(oldValue, this.anlegertypIndividuell);
        }
        public Anlegertyp? getAnlegertypIndividuell()
        {
            return this.anlegertypIndividuell;
        }
        public void setDatenGeaendert(bool value)
        {
            this.datenGeaendert = value;
        }
        public bool isDatenGeaendert()
        {
            return this.datenGeaendert;
        }
        public FragenkatalogAnlegertypbestimmung getFragenkatalogAnlegertypbestimmung()
        {
            return this.fragenkatalogAnlegertypbestimmung;
        }
        /// <summary>
        /// Replaces the map without raising an event, unlike the type and Frage set methods.
        /// </summary>
        public void setMyAntworten(MapJN<int, int> value)
        {
            this.myAntworten = value;
        }
        public MapJN<int, int> getMyAntworten()
        {
            return this.myAntworten;
        }
        /// <summary>
        /// Left empty: this class does no cleanup of its own.
        /// </summary>
        protected override void cleanUp()
        {
        }
        /// <summary>
        /// Keeps the age question (ID 1) in step with the client. After the base handling, it
        /// derives versicherungsbeginn, bands the age and stores answer ID 1 to 8 under key 1,
        /// replacing any earlier value.
        /// </summary>
        public override void Kunde_DataChangedEvent()
        {
            base.Kunde_DataChangedEvent();
            // The insurance start is recomputed here from the calculation date in the application
            // context and two config settings, so the age band follows the current calculation
            // date.
            DateTimeJN dateTimeJN = DateUtil.getVersicherungsbeginn(AppContextProvider.getApplicationContext().getBerechnungsdatum(), ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(), ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());
            int content;
            // Example: a client aged 30 falls into AW2, so answer ID 2 is stored; anything other
            // than AW1 to AW7 becomes 8.
            switch (this.getAntwortFrageAlter(dateTimeJN))
            {
                case InvestmentFragen.AntwortenFrageAlter.AW1:
                    content = 1;
                    break;
                case InvestmentFragen.AntwortenFrageAlter.AW2:
                    content = 2;
                    break;
                case InvestmentFragen.AntwortenFrageAlter.AW3:
                    content = 3;
                    break;
                case InvestmentFragen.AntwortenFrageAlter.AW4:
                    content = 4;
                    break;
                case InvestmentFragen.AntwortenFrageAlter.AW5:
                    content = 5;
                    break;
                case InvestmentFragen.AntwortenFrageAlter.AW6:
                    content = 6;
                    break;
                case InvestmentFragen.AntwortenFrageAlter.AW7:
                    content = 7;
                    break;
                default:
                    content = 8;
                    break;
            }
            // Checking the key first updates an existing entry instead of adding a second one
            // under key 1.
            if (this.myAntworten.containsKey(1))
            {
                this.myAntworten[1] = content;
            }
            else
            {
                this.myAntworten.Add(1, content);
            }
        }
    }
}
