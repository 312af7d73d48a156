/*
 * Builds a fixed, in-memory catalogue of fourteen scored multiple-choice questions and stores it
 * in the inherited map, keyed by the same number that is set as each question's FrageID. The
 * constructor runs InitFrage2 once, and that method creates the questions one after another. For
 * each question it sets a group heading, an optional longer question text and a FrageVerwendung
 * value, then adds answers that carry an AntwortID counting up from 1, a display text and an
 * integer Punktzahl. All texts and scores are literals, so changing the questionnaire means
 * editing that method. Questions 1–4 and 6 are marked BEIDE, the rest EFA, and the scores run from
 * -30 to 50.
 */
namespace EvnoTo.INVEST.Model.Szenariodaten
{
    using EvnoTo.INVEST.Model.Types.Enums;
    using Common_Core.Util.Fragen;
    using EvraRia.Collection;

    /// <summary>
    /// The catalogue is the map itself: an int key leads to one FrageAnlegertyp, and that question
    /// holds its answers. Callers read the questions through the members inherited from MapJN,
    /// since this class adds no accessors of its own.
    /// </summary>
    public class FragenkatalogAnlegertypbestimmung : MapJN<int, FrageAnlegertyp>
    {
        /// <summary>
        /// The catalogue is filled inside the constructor, so a new instance already holds all
        /// fourteen entries. Each instance builds its own question and answer objects.
        /// </summary>
        public FragenkatalogAnlegertypbestimmung()
        {
            this.InitFrage2();
        }

        /// <summary>
        /// Builds every question in one linear pass and puts each into the map under the number it
        /// was given as FrageID. The local variables are reused from one question to the next, but
        /// each question and each answer is created new before its setters run.
        /// </summary>
        private void InitFrage2()
        {
            // Declared without a value because it is first assigned just below. The same holds for
            // antwort2 to antwort5 at the start of the later questions.
            AntwortAnlegertyp antwort;
            // One variable carries every question. It is reassigned to a new object right after
            // each put, so the entry already stored keeps its own settings and its own answer
            // list.
            FrageAnlegertyp fragenWithAnswers = new FrageAnlegertyp();
            fragenWithAnswers.setFrageID(1);
            fragenWithAnswers.setGroupText("1. Alter");
            // Questions 1 to 4 and 6 get BEIDE. Questions 5 and 7 to 14 get EFA. Code that filters
            // by FrageVerwendung sees only one of these two groups at a time.
            fragenWithAnswers.setFrageVerwendung(EvnoTo.INVEST.Model.Types.Enums.FrageVerwendung.BEIDE);
            antwort = new AntwortAnlegertyp();
            antwort.setAntwortID(1);
            antwort.setAntwortText("bis 25 Jahre");
            // The age question is the only one with eight answers, and its scores fall by 5 for
            // each older band. Written in decimal, the hex literals give 50, 45 (0x2d), 40, 35
            // (0x23), 30, 25 (0x19), 20 and 15.
            antwort.setPunktzahl(50);
            AntwortAnlegertyp antwort2 = new AntwortAnlegertyp();
            antwort2.setAntwortID(2);
            antwort2.setAntwortText("26-35 Jahre");
            antwort2.setPunktzahl(0x2d);
            AntwortAnlegertyp antwort3 = new AntwortAnlegertyp();
            antwort3.setAntwortID(3);
            antwort3.setAntwortText("36-45 Jahre");
            antwort3.setPunktzahl(40);
            AntwortAnlegertyp antwort4 = new AntwortAnlegertyp();
            antwort4.setAntwortID(4);
            antwort4.setAntwortText("46-55 Jahre");
            antwort4.setPunktzahl(0x23);
            AntwortAnlegertyp antwort5 = new AntwortAnlegertyp();
            antwort5.setAntwortID(5);
            antwort5.setAntwortText("56-65 Jahre");
            antwort5.setPunktzahl(30);
            // antwort6 to antwort8 exist only for this question. No later question has more than
            // five answers, so later questions reuse only antwort to antwort5.
            AntwortAnlegertyp antwort6 = new AntwortAnlegertyp();
            antwort6.setAntwortID(6);
            antwort6.setAntwortText("66-75 Jahre");
            antwort6.setPunktzahl(0x19);
            AntwortAnlegertyp antwort7 = new AntwortAnlegertyp();
            antwort7.setAntwortID(7);
            antwort7.setAntwortText("76-85 Jahre");
            antwort7.setPunktzahl(20);
            AntwortAnlegertyp antwort8 = new AntwortAnlegertyp();
            antwort8.setAntwortID(8);
            antwort8.setAntwortText("über 85 Jahre");
            antwort8.setPunktzahl(15);
            // Answers are added in ascending AntwortID order, which is also the order they were
            // created above.
            fragenWithAnswers.getAntworten().add(antwort);
            fragenWithAnswers.getAntworten().add(antwort2);
            fragenWithAnswers.getAntworten().add(antwort3);
            fragenWithAnswers.getAntworten().add(antwort4);
            fragenWithAnswers.getAntworten().add(antwort5);
            fragenWithAnswers.getAntworten().add(antwort6);
            fragenWithAnswers.getAntworten().add(antwort7);
            fragenWithAnswers.getAntworten().add(antwort8);
            // The map key repeats the FrageID set above. Any new question must use the same number
            // in both places, because a lookup by key and a read of getFrageID() should agree.
            base.put(1, fragenWithAnswers);
            // Questions 1 to 4 set only a group text and no FrageText, so callers may find that
            // value unset for them. From question 5 on, a FrageText is always set.
            fragenWithAnswers = new FrageAnlegertyp();
            fragenWithAnswers.setFrageID(2);
            fragenWithAnswers.setGroupText("2. Status");
            fragenWithAnswers.setFrageVerwendung(EvnoTo.INVEST.Model.Types.Enums.FrageVerwendung.BEIDE);
            antwort = new AntwortAnlegertyp();
            antwort.setAntwortID(1);
            antwort.setAntwortText("Ich besitze alle langlebigen Konsumgüter, die ich mir derzeit wünsche.");
            antwort.setPunktzahl(30);
            antwort2 = new AntwortAnlegertyp();
            antwort2.setAntwortID(2);
            antwort2.setAntwortText("Ich bin mit meiner Ausstattung an Konsumgütern zufrieden.");
            antwort2.setPunktzahl(20);
            antwort3 = new AntwortAnlegertyp();
            antwort3.setAntwortID(3);
            antwort3.setAntwortText("Ich möchte in den nächsten Jahren einen hohen Anteil meines Vermögens/ Einkommens konsumieren.");
            // This is the first negative score. Punktzahl values are signed, and some answers
            // lower a total instead of raising it.
            antwort3.setPunktzahl(-10);
            fragenWithAnswers.getAntworten().add(antwort);
            fragenWithAnswers.getAntworten().add(antwort2);
            fragenWithAnswers.getAntworten().add(antwort3);
            base.put(2, fragenWithAnswers);
            fragenWithAnswers = new FrageAnlegertyp();
            fragenWithAnswers.setFrageID(3);
            // The asset question uses five bands. Each step up adds 10 points, from 10 for the
            // lowest band to 50 for "ab 101.000 €".
            fragenWithAnswers.setGroupText("3. Vermögen (inkl. Immobilien, Gegenwartswert von Lebensversicherungen)");
            fragenWithAnswers.setFrageVerwendung(EvnoTo.INVEST.Model.Types.Enums.FrageVerwendung.BEIDE);
            antwort = new AntwortAnlegertyp();
            antwort.setAntwortID(1);
            antwort.setAntwortText("bis 13.000 €");
            antwort.setPunktzahl(10);
            antwort2 = new AntwortAnlegertyp();
            antwort2.setAntwortID(2);
            antwort2.setAntwortText("14.000 € - 40.000 €");
            antwort2.setPunktzahl(20);
            antwort3 = new AntwortAnlegertyp();
            antwort3.setAntwortID(3);
            antwort3.setAntwortText("41.000 € - 70.000 €");
            antwort3.setPunktzahl(30);
            antwort4 = new AntwortAnlegertyp();
            antwort4.setAntwortID(4);
            antwort4.setAntwortText("71.000 € - 100.000 €");
            antwort4.setPunktzahl(40);
            antwort5 = new AntwortAnlegertyp();
            antwort5.setAntwortID(5);
            antwort5.setAntwortText("ab 101.000 €");
            antwort5.setPunktzahl(50);
            fragenWithAnswers.getAntworten().add(antwort);
            fragenWithAnswers.getAntworten().add(antwort2);
            fragenWithAnswers.getAntworten().add(antwort3);
            fragenWithAnswers.getAntworten().add(antwort4);
            fragenWithAnswers.getAntworten().add(antwort5);
            base.put(3, fragenWithAnswers);
            fragenWithAnswers = new FrageAnlegertyp();
            fragenWithAnswers.setFrageID(4);
            fragenWithAnswers.setGroupText("4. Haushaltsbruttoeinkommen im Jahr");
            // The income question reuses the asset scale of 10 to 50 points in steps of 10. Only
            // the band limits in the answer texts differ from question 3.
            fragenWithAnswers.setFrageVerwendung(EvnoTo.INVEST.Model.Types.Enums.FrageVerwendung.BEIDE);
            antwort = new AntwortAnlegertyp();
            antwort.setAntwortID(1);
            antwort.setAntwortText("bis 13.000 €");
            antwort.setPunktzahl(10);
            antwort2 = new AntwortAnlegertyp();
            antwort2.setAntwortID(2);
            antwort2.setAntwortText("14.000 € - 30.000 €");
            antwort2.setPunktzahl(20);
            antwort3 = new AntwortAnlegertyp();
            antwort3.setAntwortID(3);
            antwort3.setAntwortText("31.000 € - 60.000 €");
            antwort3.setPunktzahl(30);
            antwort4 = new AntwortAnlegertyp();
            antwort4.setAntwortID(4);
            antwort4.setAntwortText("61.000 € - 100.000 €");
            antwort4.setPunktzahl(40);
            antwort5 = new AntwortAnlegertyp();
            antwort5.setAntwortID(5);
            antwort5.setAntwortText("ab 101.000 €");
            antwort5.setPunktzahl(50);
            fragenWithAnswers.getAntworten().add(antwort);
            fragenWithAnswers.getAntworten().add(antwort2);
            fragenWithAnswers.getAntworten().add(antwort3);
            fragenWithAnswers.getAntworten().add(antwort4);
            fragenWithAnswers.getAntworten().add(antwort5);
            base.put(4, fragenWithAnswers);
            fragenWithAnswers = new FrageAnlegertyp();
            fragenWithAnswers.setFrageID(5);
            fragenWithAnswers.setGroupText("5. Einkommenserwartung");
            // From here on, each question sets a FrageText. That text holds the full wording, and
            // the group text holds only the numbered heading.
            fragenWithAnswers.setFrageText("Wählen Sie bitte aus, welche Aussage zu Ihrer Einkommenssicherheit (beruflich oder Rente) zutrifft.");
            fragenWithAnswers.setFrageVerwendung(EvnoTo.INVEST.Model.Types.Enums.FrageVerwendung.EFA);
            antwort = new AntwortAnlegertyp();
            antwort.setAntwortID(1);
            antwort.setAntwortText("absolut sicher");
            // The scores go down as the stated income security goes down: 50, 40, 30, 20 and 10.
            // The neutral "weiß nicht" sits in the middle with 30.
            antwort.setPunktzahl(50);
            antwort2 = new AntwortAnlegertyp();
            antwort2.setAntwortID(2);
            antwort2.setAntwortText("relativ sicher");
            antwort2.setPunktzahl(40);
            antwort3 = new AntwortAnlegertyp();
            antwort3.setAntwortID(3);
            antwort3.setAntwortText("weiß nicht");
            antwort3.setPunktzahl(30);
            antwort4 = new AntwortAnlegertyp();
            antwort4.setAntwortID(4);
            antwort4.setAntwortText("etwas unsicher");
            antwort4.setPunktzahl(20);
            antwort5 = new AntwortAnlegertyp();
            antwort5.setAntwortID(5);
            antwort5.setAntwortText("extrem unsicher");
            antwort5.setPunktzahl(10);
            fragenWithAnswers.getAntworten().add(antwort);
            fragenWithAnswers.getAntworten().add(antwort2);
            fragenWithAnswers.getAntworten().add(antwort3);
            fragenWithAnswers.getAntworten().add(antwort4);
            fragenWithAnswers.getAntworten().add(antwort5);
            base.put(5, fragenWithAnswers);
            fragenWithAnswers = new FrageAnlegertyp();
            fragenWithAnswers.setFrageID(6);
            fragenWithAnswers.setGroupText("6. Verbindlichkeiten");
            // This is the only question apart from questions 1 to 4 that is marked BEIDE, and it
            // is the only BEIDE question with a FrageText.
            fragenWithAnswers.setFrageText("Der Gegenwert meiner Verbindlichkeiten sind inflationsgeschützte Anlagen wie Immobilien oder Sachwerte.");
            fragenWithAnswers.setFrageVerwendung(EvnoTo.INVEST.Model.Types.Enums.FrageVerwendung.BEIDE);
            antwort = new AntwortAnlegertyp();
            antwort.setAntwortID(1);
            antwort.setAntwortText("stimmt");
            antwort.setPunktzahl(10);
            antwort2 = new AntwortAnlegertyp();
            antwort2.setAntwortID(2);
            antwort2.setAntwortText("stimmt teilweise");
            // The scores do not follow AntwortID order here. IDs 1 to 4 give 10, -10, 0 and -30,
            // so code must read the Punktzahl of the chosen answer and not derive it from the ID
            // or the list position.
            antwort2.setPunktzahl(-10);
            antwort3 = new AntwortAnlegertyp();
            antwort3.setAntwortID(3);
            antwort3.setAntwortText("habe keine Verbindlichkeiten");
            // "habe keine Verbindlichkeiten" scores 0 and sits between the partly and fully
            // negative answers.
            antwort3.setPunktzahl(0);
            antwort4 = new AntwortAnlegertyp();
            antwort4.setAntwortID(4);
            antwort4.setAntwortText("stimmt nicht");
            // At -30 this is the lowest score in the whole catalogue. With the other per-question
            // minimums it makes the total of all minimums -45.
            antwort4.setPunktzahl(-30);
            fragenWithAnswers.getAntworten().add(antwort);
            fragenWithAnswers.getAntworten().add(antwort2);
            fragenWithAnswers.getAntworten().add(antwort3);
            fragenWithAnswers.getAntworten().add(antwort4);
            base.put(6, fragenWithAnswers);
            fragenWithAnswers = new FrageAnlegertyp();
            fragenWithAnswers.setFrageID(7);
            fragenWithAnswers.setGroupText("7. Erfahrungen mit Kapitalanlagen");
            // The embedded \r\n puts a line break into the question text, so the display must keep
            // the break when it shows the text. Questions 10 and 13 also contain one.
            fragenWithAnswers.setFrageText("Es gibt unterschiedliche Erfahrungen, wenn es um eine Kapitalanlage geht.\r\nGeben Sie bitte an, welche Aussage Ihren derzeitigen Erfahrungsstand am besten beschreibt.");
            fragenWithAnswers.setFrageVerwendung(EvnoTo.INVEST.Model.Types.Enums.FrageVerwendung.EFA);
            antwort = new AntwortAnlegertyp();
            antwort.setAntwortID(1);
            antwort.setAntwortText("Ich habe keine Erfahrung mit Kapitalanlagen außer Tagesgeldkonto/Sparbuch.");
            // The experience scale runs -10, 0, 10, 20 and 30 over IDs 1 to 5, so having no
            // experience lowers the score.
            antwort.setPunktzahl(-10);
            antwort2 = new AntwortAnlegertyp();
            antwort2.setAntwortID(2);
            antwort2.setAntwortText("Ich verstehe die Grundsätze von Kapitalanlagen, kann aber daraus keine richtige Investmentstrategie ableiten.");
            antwort2.setPunktzahl(0);
            antwort3 = new AntwortAnlegertyp();
            antwort3.setAntwortID(3);
            antwort3.setAntwortText("Ich habe bereits kleinere Beträge in Investmentfonds oder Wertpapieren investiert.");
            antwort3.setPunktzahl(10);
            antwort4 = new AntwortAnlegertyp();
            antwort4.setAntwortID(4);
            antwort4.setAntwortText("Ich investiere meine langfristigen Ersparnisse in Investmentfonds.");
            antwort4.setPunktzahl(20);
            antwort5 = new AntwortAnlegertyp();
            antwort5.setAntwortID(5);
            antwort5.setAntwortText("Ich verfolge die Finanzmärkte und verwalte aktiv mein Investmentportfolio.");
            antwort5.setPunktzahl(30);
            fragenWithAnswers.getAntworten().add(antwort);
            fragenWithAnswers.getAntworten().add(antwort2);
            fragenWithAnswers.getAntworten().add(antwort3);
            fragenWithAnswers.getAntworten().add(antwort4);
            fragenWithAnswers.getAntworten().add(antwort5);
            base.put(7, fragenWithAnswers);
            fragenWithAnswers = new FrageAnlegertyp();
            fragenWithAnswers.setFrageID(8);
            fragenWithAnswers.setGroupText("8. Allgemeine Sicht auf Chancen und Risiken");
            fragenWithAnswers.setFrageText("Geben Sie bitte an, welche Aussage Ihre generelle Meinung über Kapital-/Geldanlagen am besten beschreibt.");
            fragenWithAnswers.setFrageVerwendung(EvnoTo.INVEST.Model.Types.Enums.FrageVerwendung.EFA);
            antwort = new AntwortAnlegertyp();
            antwort.setAntwortID(1);
            antwort.setAntwortText("Ich bin bereit, auf potenziell höhere langfristige Renditen zu verzichten, um dadurch die Schwankungen in der Wertentwicklung zu vermeiden.");
            // This question has only three answers, and the steps between them are uneven: 0, then
            // 30, then 50. The gap from the first to the second answer is bigger than from the
            // second to the third.
            antwort.setPunktzahl(0);
            antwort2 = new AntwortAnlegertyp();
            antwort2.setAntwortID(2);
            antwort2.setAntwortText("Ich bin bereit, einige Höhen und Tiefen in der Wertentwicklung meines Investments zu tolerieren, um insgesamt langfristig höhere Renditen zu erreichen.");
            // The middle answer already gives 30 of the possible 50 points.
            antwort2.setPunktzahl(30);
            antwort3 = new AntwortAnlegertyp();
            antwort3.setAntwortID(3);
            antwort3.setAntwortText("Mein Hauptinteresse gilt der langfristigen Rendite und ich bin nicht besorgt über kurzfristige Wertrückgänge meiner Investition.");
            antwort3.setPunktzahl(50);
            fragenWithAnswers.getAntworten().add(antwort);
            fragenWithAnswers.getAntworten().add(antwort2);
            fragenWithAnswers.getAntworten().add(antwort3);
            // Question 8 is the last one whose top score is 50. From question 9 on, the top scores
            // are 30, except 40 for question 14.
            base.put(8, fragenWithAnswers);
            fragenWithAnswers = new FrageAnlegertyp();
            fragenWithAnswers.setFrageID(9);
            fragenWithAnswers.setGroupText("9. Bereitschaft, Schwankungen in Kauf zu nehmen");
            fragenWithAnswers.setFrageText("Wie bereit sind Sie, mehr Schwankungen in der Wertentwicklung Ihres Portfolios zu akzeptieren, um dadurch höhere Renditen zu erreichen?");
            fragenWithAnswers.setFrageVerwendung(EvnoTo.INVEST.Model.Types.Enums.FrageVerwendung.EFA);
            antwort = new AntwortAnlegertyp();
            antwort.setAntwortID(1);
            antwort.setAntwortText("sehr bereit");
            // Questions 9 to 12 share one five-step scale: 30, 20, 10, 0 and -10 for IDs 1 to 5.
            // The ID is 1 for the most agreeing answer.
            antwort.setPunktzahl(30);
            antwort2 = new AntwortAnlegertyp();
            antwort2.setAntwortID(2);
            antwort2.setAntwortText("bereit");
            antwort2.setPunktzahl(20);
            antwort3 = new AntwortAnlegertyp();
            antwort3.setAntwortID(3);
            antwort3.setAntwortText("unsicher");
            antwort3.setPunktzahl(10);
            antwort4 = new AntwortAnlegertyp();
            antwort4.setAntwortID(4);
            antwort4.setAntwortText("nicht bereit");
            antwort4.setPunktzahl(0);
            antwort5 = new AntwortAnlegertyp();
            antwort5.setAntwortID(5);
            antwort5.setAntwortText("gar nicht bereit");
            // The least willing answer gives -10, not 0, so this question can lower a total.
            antwort5.setPunktzahl(-10);
            fragenWithAnswers.getAntworten().add(antwort);
            fragenWithAnswers.getAntworten().add(antwort2);
            fragenWithAnswers.getAntworten().add(antwort3);
            fragenWithAnswers.getAntworten().add(antwort4);
            fragenWithAnswers.getAntworten().add(antwort5);
            base.put(9, fragenWithAnswers);
            fragenWithAnswers = new FrageAnlegertyp();
            fragenWithAnswers.setFrageID(10);
            fragenWithAnswers.setGroupText("10. Reaktion auf tägliche Wertschwankungen");
            // The statement is quoted inside the question text with typographic quotation marks,
            // and the text also contains a line break.
            fragenWithAnswers.setFrageText("Welche unten stehende Antwort repräsentiert am besten Ihre Einstellung gegenüber folgender Aussage:\r\n„Tägliche Wertänderungen meiner Kapitalanlage beunruhigen mich nicht.“");
            fragenWithAnswers.setFrageVerwendung(EvnoTo.INVEST.Model.Types.Enums.FrageVerwendung.EFA);
            antwort = new AntwortAnlegertyp();
            antwort.setAntwortID(1);
            antwort.setAntwortText("stimme voll zu");
            // This uses the same scale as question 9: 30 points for full agreement, 10 for "weiß
            // nicht", -10 for full disagreement.
            antwort.setPunktzahl(30);
            antwort2 = new AntwortAnlegertyp();
            antwort2.setAntwortID(2);
            antwort2.setAntwortText("stimme eher zu");
            antwort2.setPunktzahl(20);
            antwort3 = new AntwortAnlegertyp();
            antwort3.setAntwortID(3);
            antwort3.setAntwortText("weiß nicht");
            antwort3.setPunktzahl(10);
            antwort4 = new AntwortAnlegertyp();
            antwort4.setAntwortID(4);
            antwort4.setAntwortText("stimme eher nicht zu");
            antwort4.setPunktzahl(0);
            antwort5 = new AntwortAnlegertyp();
            antwort5.setAntwortID(5);
            antwort5.setAntwortText("stimme überhaupt nicht zu");
            antwort5.setPunktzahl(-10);
            fragenWithAnswers.getAntworten().add(antwort);
            fragenWithAnswers.getAntworten().add(antwort2);
            fragenWithAnswers.getAntworten().add(antwort3);
            fragenWithAnswers.getAntworten().add(antwort4);
            fragenWithAnswers.getAntworten().add(antwort5);
            base.put(10, fragenWithAnswers);
            fragenWithAnswers = new FrageAnlegertyp();
            fragenWithAnswers.setFrageID(11);
            fragenWithAnswers.setGroupText("11. Umgang mit Verlusten");
            // There is no line break inside this longer text. It is stored as one line, unlike
            // questions 7, 10 and 13.
            fragenWithAnswers.setFrageText("Welche unten stehende Antwort repräsentiert am besten Ihre Einstellung gegenüber folgender Aussage: „Verluste bei der Kapitalanlage sind kurzfristig. Ich erwarte, dass alle möglichen Verluste durch die späteren Gewinne übertroffen werden.“");
            fragenWithAnswers.setFrageVerwendung(EvnoTo.INVEST.Model.Types.Enums.FrageVerwendung.EFA);
            antwort = new AntwortAnlegertyp();
            antwort.setAntwortID(1);
            antwort.setAntwortText("definitiv");
            antwort.setPunktzahl(30);
            antwort2 = new AntwortAnlegertyp();
            antwort2.setAntwortID(2);
            antwort2.setAntwortText("wahrscheinlich");
            antwort2.setPunktzahl(20);
            antwort3 = new AntwortAnlegertyp();
            antwort3.setAntwortID(3);
            antwort3.setAntwortText("nicht sicher");
            antwort3.setPunktzahl(10);
            antwort4 = new AntwortAnlegertyp();
            antwort4.setAntwortID(4);
            antwort4.setAntwortText("wahrscheinlich nicht");
            antwort4.setPunktzahl(0);
            antwort5 = new AntwortAnlegertyp();
            antwort5.setAntwortID(5);
            antwort5.setAntwortText("definitiv nicht");
            antwort5.setPunktzahl(-10);
            fragenWithAnswers.getAntworten().add(antwort);
            fragenWithAnswers.getAntworten().add(antwort2);
            fragenWithAnswers.getAntworten().add(antwort3);
            fragenWithAnswers.getAntworten().add(antwort4);
            fragenWithAnswers.getAntworten().add(antwort5);
            // Questions 11 and 12 have the same five answer texts and the same scores. They are
            // still built as separate objects, so changing one does not change the other.
            base.put(11, fragenWithAnswers);
            fragenWithAnswers = new FrageAnlegertyp();
            fragenWithAnswers.setFrageID(12);
            fragenWithAnswers.setGroupText("12. Haltebereitschaft bei Verlusten");
            // This question repeats the answer wording and the 30 to -10 scale of question 11.
            fragenWithAnswers.setFrageText("Ich bin bereit, an meiner Investition festzuhalten, auch wenn ihr Wert plötzlich fallen sollte.");
            fragenWithAnswers.setFrageVerwendung(EvnoTo.INVEST.Model.Types.Enums.FrageVerwendung.EFA);
            antwort = new AntwortAnlegertyp();
            antwort.setAntwortID(1);
            antwort.setAntwortText("definitiv");
            antwort.setPunktzahl(30);
            antwort2 = new AntwortAnlegertyp();
            antwort2.setAntwortID(2);
            antwort2.setAntwortText("wahrscheinlich");
            antwort2.setPunktzahl(20);
            antwort3 = new AntwortAnlegertyp();
            antwort3.setAntwortID(3);
            antwort3.setAntwortText("nicht sicher");
            antwort3.setPunktzahl(10);
            antwort4 = new AntwortAnlegertyp();
            antwort4.setAntwortID(4);
            antwort4.setAntwortText("wahrscheinlich nicht");
            antwort4.setPunktzahl(0);
            antwort5 = new AntwortAnlegertyp();
            antwort5.setAntwortID(5);
            antwort5.setAntwortText("definitiv nicht");
            antwort5.setPunktzahl(-10);
            fragenWithAnswers.getAntworten().add(antwort);
            fragenWithAnswers.getAntworten().add(antwort2);
            fragenWithAnswers.getAntworten().add(antwort3);
            fragenWithAnswers.getAntworten().add(antwort4);
            fragenWithAnswers.getAntworten().add(antwort5);
            base.put(12, fragenWithAnswers);
            fragenWithAnswers = new FrageAnlegertyp();
            fragenWithAnswers.setFrageID(13);
            fragenWithAnswers.setGroupText("13. Blickwinkel: zwischen möglichen Erträgen und Verlusten");
            // Like questions 7 and 10, this text contains a \r\n line break. Here the break comes
            // after a trailing space.
            fragenWithAnswers.setFrageText("Wenn Sie mit einer bedeutenden finanziellen Entscheidung konfrontiert werden, \r\nbeschäftigen Sie sich mehr mit den möglichen Verlusten oder den möglichen Gewinnen?");
            fragenWithAnswers.setFrageVerwendung(EvnoTo.INVEST.Model.Types.Enums.FrageVerwendung.EFA);
            antwort = new AntwortAnlegertyp();
            antwort.setAntwortID(1);
            antwort.setAntwortText("immer mehr mit den möglichen Verlusten");
            // The four answers score 0, 10, 20 and 30. The score rises as the answer moves from
            // losses toward gains, and none of the answers is negative.
            antwort.setPunktzahl(0);
            antwort2 = new AntwortAnlegertyp();
            antwort2.setAntwortID(2);
            antwort2.setAntwortText("normalerweise mehr mit den möglichen Verlusten");
            antwort2.setPunktzahl(10);
            antwort3 = new AntwortAnlegertyp();
            antwort3.setAntwortID(3);
            antwort3.setAntwortText("normalerweise mehr mit den möglichen Gewinnen");
            antwort3.setPunktzahl(20);
            antwort4 = new AntwortAnlegertyp();
            antwort4.setAntwortID(4);
            antwort4.setAntwortText("immer mehr mit den möglichen Gewinnen");
            antwort4.setPunktzahl(30);
            fragenWithAnswers.getAntworten().add(antwort);
            fragenWithAnswers.getAntworten().add(antwort2);
            fragenWithAnswers.getAntworten().add(antwort3);
            fragenWithAnswers.getAntworten().add(antwort4);
            base.put(13, fragenWithAnswers);
            fragenWithAnswers = new FrageAnlegertyp();
            fragenWithAnswers.setFrageID(14);
            fragenWithAnswers.setGroupText("14. Erfahrung mit Aktien und Aktienfonds");
            // The last question has five share bands. The scores go from 0 for "kein" up to 40 for
            // "76 % - 100 %" in steps of 10.
            fragenWithAnswers.setFrageText("Wie viel Prozent Ihrer derzeitigen Kapitalanlage bestehen aus Wertpapieren oder Investmentfonds mit dem Schwerpunkt „Aktien“?");
            fragenWithAnswers.setFrageVerwendung(EvnoTo.INVEST.Model.Types.Enums.FrageVerwendung.EFA);
            antwort = new AntwortAnlegertyp();
            antwort.setAntwortID(1);
            antwort.setAntwortText("kein");
            antwort.setPunktzahl(0);
            antwort2 = new AntwortAnlegertyp();
            antwort2.setAntwortID(2);
            antwort2.setAntwortText("1 % - 25 %");
            antwort2.setPunktzahl(10);
            antwort3 = new AntwortAnlegertyp();
            antwort3.setAntwortID(3);
            antwort3.setAntwortText("26 % - 50 %");
            antwort3.setPunktzahl(20);
            antwort4 = new AntwortAnlegertyp();
            antwort4.setAntwortID(4);
            antwort4.setAntwortText("51 % - 75 %");
            antwort4.setPunktzahl(30);
            antwort5 = new AntwortAnlegertyp();
            antwort5.setAntwortID(5);
            antwort5.setAntwortText("76 % - 100 %");
            // The top score of 40 makes the sum of all per-question maximums 510. The same sum
            // over only the BEIDE questions 1 to 4 and 6 is 190.
            antwort5.setPunktzahl(40);
            fragenWithAnswers.getAntworten().add(antwort);
            fragenWithAnswers.getAntworten().add(antwort2);
            fragenWithAnswers.getAntworten().add(antwort3);
            fragenWithAnswers.getAntworten().add(antwort4);
            fragenWithAnswers.getAntworten().add(antwort5);
            // This is the last entry, so the map ends with keys 1 to 14 in a row and no gaps. A
            // new question needs a new key, a matching FrageID, its own answers and its own put
            // call.
            base.put(14, fragenWithAnswers);
        }
    }
}
