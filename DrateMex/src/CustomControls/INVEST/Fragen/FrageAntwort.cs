/*
 * Moves answers to the investment questions between an InvestmentFragen model and up to eight
 * radio buttons, in both directions. fillAntwort writes the stored answer into the buttons.
 * setAntwort reads the checked button back and stores it, but for questions 15 to 17 it may first
 * ask for confirmation through showMessageBox when an existing answer would change. If the user
 * declines, resetAntwort refills the buttons from the model, which is still unchanged. The static
 * checkFrage flag is shared by all callers and is switched off only while such a refill runs.
 */
using System.Windows.Forms;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvraRia.Util;
using Common_UI.ApplicationFrames;

namespace DrateMex.CustomControls.INVEST.Fragen
{
    public class FrageAntwort
    {
        /// <summary>
        /// Shared by every caller because it is static; while it is false, showMessageBox returns
        /// OK without asking. resetAntwort clears it only around its fillAntwort call and sets it
        /// back afterwards.
        /// </summary>
        private static bool checkFrage = true;

        /// <summary>
        /// Checks the button that belongs to the stored answer of question fragenummer. Only
        /// questions 1, 15, 16 and 17 are handled; any other number just unchecks all passed
        /// buttons. Buttons may be null for unused slots, but the button that the stored answer
        /// selects must be passed, because it is used without a null check. versicherungsbeginn is
        /// used only by question 1.
        /// </summary>
        public static void fillAntwort(int fragenummer, InvestmentFragen investmentFragen,
                                       DateTimeJN versicherungsbeginn = null,
                                       MyRadioButton rdbAW1 = null,
                                       MyRadioButton rdbAW2 = null,
                                       MyRadioButton rdbAW3 = null,
                                       MyRadioButton rdbAW4 = null,
                                       MyRadioButton rdbAW5 = null,
                                       MyRadioButton rdbAW6 = null,
                                       MyRadioButton rdbAW7 = null,
                                       MyRadioButton rdbAW8 = null)
        {
            // Collected into an array so the clearing loop and the re-enabling loop can treat all
            // eight slots alike and skip the null ones.
            MyRadioButton[] rdbs = { rdbAW1, rdbAW2, rdbAW3, rdbAW4, rdbAW5, rdbAW6, rdbAW7, rdbAW8 };
            foreach (var rdb in rdbs)
            {
                if (rdb != null)
                {
                    rdb.SuspendCheckedChangedEvent = true; // Beim zurücksetzen kein Eventfeuern
                    // Unchecking first guarantees that at most the one button chosen below is left
                    // checked. If the stored answer matches no case, for example an empty answer,
                    // every button stays unchecked.
                    rdb.Checked = false;
                }
            }

            switch (fragenummer)
            {
                case 1:

                    // The age answer is requested with versicherungsbeginn as input, so question 1
                    // needs the start date passed in.
                    var antwortenFrageAlter = investmentFragen.getAntwortFrageAlter(versicherungsbeginn);
                    switch (antwortenFrageAlter)
                    {
                        case InvestmentFragen.AntwortenFrageAlter.AW1:
                            rdbAW1.Checked = true;
                            break;
                        case InvestmentFragen.AntwortenFrageAlter.AW2:
                            rdbAW2.Checked = true;
                            break;
                        case InvestmentFragen.AntwortenFrageAlter.AW3:
                            rdbAW3.Checked = true;
                            break;
                        case InvestmentFragen.AntwortenFrageAlter.AW4:
                            rdbAW4.Checked = true;
                            break;
                        case InvestmentFragen.AntwortenFrageAlter.AW5:
                            rdbAW5.Checked = true;
                            break;
                        case InvestmentFragen.AntwortenFrageAlter.AW6:
                            rdbAW6.Checked = true;
                            break;
                        case InvestmentFragen.AntwortenFrageAlter.AW7:
                            rdbAW7.Checked = true;
                            break;
                        case InvestmentFragen.AntwortenFrageAlter.AW8:
                            rdbAW8.Checked = true;
                            break;
                    }

                    break;

                case 15:
                    switch (investmentFragen.getFrage15())
                    {
                        case InvestmentFragen.AntwortenFrage15.AW1:
                            rdbAW1.Checked = true;
                            break;
                        case InvestmentFragen.AntwortenFrage15.AW2:
                            rdbAW2.Checked = true;
                            break;
                        case InvestmentFragen.AntwortenFrage15.AW3:
                            rdbAW3.Checked = true;
                            break;
                    }

                    break;
                case 16:
                    switch (investmentFragen.getFrage16())
                    {
                        // Question 16 is mapped in reverse: AW1 checks button 3, AW3 checks button
                        // 1, and AW2 stays on button 2. setAntwort uses the same reversed mapping,
                        // so a stored AW1 that is shown on button 3 is read back as AW1.
                        case InvestmentFragen.AntwortenFrage16.AW1:
                            rdbAW3.Checked = true;
                            break;
                        case InvestmentFragen.AntwortenFrage16.AW2:
                            rdbAW2.Checked = true;
                            break;
                        case InvestmentFragen.AntwortenFrage16.AW3:
                            rdbAW1.Checked = true;
                            break;
                    }
                    break;
                case 17:
                    switch (investmentFragen.getFrage17())
                    {
                        // Button n stands for AWn, as for the other questions.
                        case InvestmentFragen.AntwortenFrage17.AW1:
                            rdbAW1.Checked = true;
                            break;
                        case InvestmentFragen.AntwortenFrage17.AW2:
                            rdbAW2.Checked = true;
                            break;
                        case InvestmentFragen.AntwortenFrage17.AW3:
                            rdbAW3.Checked = true;
                            break;
                    }
                    break;
            }

            foreach (var rdb in rdbs)
            {
                if (rdb != null)
                {
                    // Events are re-enabled only after the selection above, so the new check is
                    // also made without firing; later clicks by the user raise the event again.
                    rdb.SuspendCheckedChangedEvent = false;
                }
            }
        }

        /// <summary>
        /// Reads the checked button for question 15, 16 or 17 and stores the matching answer in
        /// investmentFragen; other question numbers are ignored. rdbAW1 to rdbAW3 must be non-null
        /// for these questions. When an answer that is already stored would change, the user may be
        /// asked to confirm. If they refuse, the buttons are restored from the model and nothing is
        /// stored.
        /// </summary>
        public static void setAntwort(int fragenummer, 
                                      bool isStandalone, 
                                      InvestmentFragen investmentFragen, 
                                      int anzahlProdukte,
                                      DateTimeJN versicherungsbeginn = null,
                                      MyRadioButton rdbAW1 = null,
                                      MyRadioButton rdbAW2 = null,
                                      MyRadioButton rdbAW3 = null,
                                      MyRadioButton rdbAW4 = null,
                                      MyRadioButton rdbAW5 = null,
                                      MyRadioButton rdbAW6 = null,
                                      MyRadioButton rdbAW7 = null,
                                      MyRadioButton rdbAW8 = null
                                      )
        {
            switch (fragenummer)
            {
                case 15:
                    // Starts as the empty answer, which is what gets stored if no button is
                    // checked. The checks run in order, so if several buttons were checked the
                    // later one wins.
                    var antwort15 = InvestmentFragen.AntwortenFrage15.AWLEER;
                    if (rdbAW1.Checked)
                    {
                        antwort15 = InvestmentFragen.AntwortenFrage15.AW1;
                    }
                    if (rdbAW2.Checked)
                    {
                        antwort15 = InvestmentFragen.AntwortenFrage15.AW2;
                    }
                    if (rdbAW3.Checked)
                    {
                        antwort15 = InvestmentFragen.AntwortenFrage15.AW3;
                    }

                    // Confirmation is needed only when the answer really changes and an answer was
                    // already given. Example: stored AWLEER and new AW2 are stored without asking;
                    // stored AW1 and new AW2 let showMessageBox decide.
                    if (antwort15 != investmentFragen.getFrage15() && investmentFragen.getFrage15() != InvestmentFragen.AntwortenFrage15.AWLEER)
                    {
                        if (showMessageBox(isStandalone, anzahlProdukte, investmentFragen.isDatenGeaendert()) == DialogResult.OK)
                        {
                            investmentFragen.setFrage15(antwort15);
                        }
                        else
                        {
                            // On refusal the model keeps its old answer and the buttons are put
                            // back to match it, which undoes the user's click.
                            resetAntwort(fragenummer, investmentFragen, versicherungsbeginn, rdbAW1, rdbAW2, rdbAW3, rdbAW4, rdbAW5, rdbAW6, rdbAW7, rdbAW8);
                        }
                    }
                    else
                    {
                        investmentFragen.setFrage15(antwort15);                        
                    }
                    break;
                case 16:
                    var antwort16 = InvestmentFragen.AntwortenFrage16.AWLEER;
                    if (rdbAW1.Checked)
                    {
                        // Reverse mapping that matches fillAntwort: button 1 means AW3 and button
                        // 3 means AW1.
                        antwort16 = InvestmentFragen.AntwortenFrage16.AW3;
                    }
                    if (rdbAW2.Checked)
                    {
                        antwort16 = InvestmentFragen.AntwortenFrage16.AW2;
                    }
                    if (rdbAW3.Checked)
                    {
                        antwort16 = InvestmentFragen.AntwortenFrage16.AW1;
                    }

                    if (antwort16 != investmentFragen.getFrage16() && investmentFragen.getFrage16() != InvestmentFragen.AntwortenFrage16.AWLEER)
                    {
                        if (showMessageBox(isStandalone, anzahlProdukte, investmentFragen.isDatenGeaendert()) == DialogResult.OK)
                        {
                            investmentFragen.setFrage16(antwort16);
                        }
                        else
                        {
                            resetAntwort(fragenummer, investmentFragen, versicherungsbeginn, rdbAW1, rdbAW2, rdbAW3, rdbAW4, rdbAW5, rdbAW6, rdbAW7, rdbAW8);
                        }
                    }
                    else
                    {
                        investmentFragen.setFrage16(antwort16);                        
                    }
                    break;
                case 17:
                    var antwort17 = InvestmentFragen.AntwortenFrage17.AWLEER;
                    if (rdbAW1.Checked)
                    {
                        // Button n becomes AWn, matching fillAntwort.
                        antwort17 = InvestmentFragen.AntwortenFrage17.AW1;
                    }
                    if (rdbAW2.Checked)
                    {
                        antwort17 = InvestmentFragen.AntwortenFrage17.AW2;
                    }
                    if (rdbAW3.Checked)
                    {
                        antwort17 = InvestmentFragen.AntwortenFrage17.AW3;
                    }

                    // Same confirm-or-restore rule as for questions 15 and 16.
                    if (antwort17 != investmentFragen.getFrage17() && investmentFragen.getFrage17() != InvestmentFragen.AntwortenFrage17.AWLEER)
                    {
                        if (showMessageBox(isStandalone, anzahlProdukte, investmentFragen.isDatenGeaendert()) == DialogResult.OK)
                        {
                            investmentFragen.setFrage17(antwort17);
                        }
                        else
                        {
                            resetAntwort(fragenummer, investmentFragen, versicherungsbeginn, rdbAW1, rdbAW2, rdbAW3, rdbAW4, rdbAW5, rdbAW6, rdbAW7, rdbAW8);
                        }
                    }
                    else
                    {
                        investmentFragen.setFrage17(antwort17);                        
                    }
                    break;
            }
        }

        /// <summary>
        /// Refills the buttons from the model with checkFrage off, so any confirmation request made
        /// during the refill is answered OK without a dialog. The flag is set back to true
        /// afterwards.
        /// </summary>
        private static void resetAntwort(int fragenummer, InvestmentFragen investmentFragen,
                                         DateTimeJN versicherungsbeginn = null,
                                         MyRadioButton rdbAW1 = null,
                                         MyRadioButton rdbAW2 = null,
                                         MyRadioButton rdbAW3 = null,
                                         MyRadioButton rdbAW4 = null,
                                         MyRadioButton rdbAW5 = null,
                                         MyRadioButton rdbAW6 = null,
                                         MyRadioButton rdbAW7 = null,
                                         MyRadioButton rdbAW8 = null)
        {
            checkFrage = false;
            fillAntwort(fragenummer, investmentFragen, versicherungsbeginn, rdbAW1, rdbAW2, rdbAW3, rdbAW4, rdbAW5, rdbAW6, rdbAW7, rdbAW8);
            checkFrage = true;
        }

        /// <summary>
        /// Returns OK without a dialog unless all four conditions hold: not standalone, checkFrage
        /// set, more than one product, and the data already changed. Example: isStandalone false,
        /// anzahlProdukte 2 and isGeaendert true show the Ja/Nein dialog and return its result;
        /// with anzahlProdukte 1 it returns OK directly.
        /// </summary>
        private static DialogResult showMessageBox(bool isStandalone, int anzahlProdukte, bool isGeaendert)
        {
            if (!isStandalone)
            {
                if (checkFrage)
                {
                    if (anzahlProdukte > 1)
                    {
                        if (isGeaendert)
                        {
                            CustomMessageBox msgBox = new CustomMessageBox("Diese Frage wurde bereits beantwortet. Wollen Sie die gegebene Antwort wirklich ändern?\nDies kann Auswirkungen auf den bereits beantworteten Fragebogen haben.", "Hinweis", true, "Ja", "Nein");
                            // The dialog's result is returned as it is; setAntwort treats anything
                            // other than OK as a refusal.
                            return msgBox.ShowDialog();
                        }
                    }
                }
            }

            return DialogResult.OK;
        }
    }
}
