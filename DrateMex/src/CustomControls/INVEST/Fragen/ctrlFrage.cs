/*
 * Shows one question as a group box with a text label and up to eight radio buttons, and stores
 * the chosen answer in the scenario data. setData keeps the data in fields. If the question
 * catalogue has an entry under Fragennummer, setData fills the buttons from that entry's answers,
 * checks the one already stored, routes their events to rb_CheckedChanged and sizes the label.
 * Otherwise fillGUI lets FrageAntwort fill the buttons, and rdbAW1_CheckedChanged writes the
 * choice through FrageAntwort.setAntwort. Both event paths end in fireUpdateGUI.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using EvnoTo.INVEST.Model;
using Common_UI.ApplicationFrames;
using Common_Core.Util.Fragen;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace DrateMex.CustomControls.INVEST.Fragen {
    public partial class ctrlFrage : Common_UI.ApplicationImplementation.Base.UIBasisControl {
        #region Initialisieren

        /// <summary>
        /// The setter writes both fragennummer1 and fragenummer. setFragenummer changes only
        /// fragenummer, which the FrageAntwort calls use, while the catalogue lookup uses
        /// fragennummer1.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)]
        public int Fragennummer {
            get { return this.fragennummer1; }
            set { this.fragennummer1 = value;
                fragenummer = fragennummer1;
            }
        }

        #endregion

        /// <summary>
        /// Holds rdbAW1 to rdbAW8 in order, so answer i of a catalogue question goes to radios[i].
        /// </summary>
        private readonly MyRadioButton[] radios;
        /// <summary>
        /// While true, rdbAW1_CheckedChanged skips FrageAntwort.setAntwort and only fires the
        /// update.
        /// </summary>
        private bool updating = false;
        private EvnoTo.INVEST.Model.Szenariodaten.InvestmentFragen investmentFragen=null;
        private DateTimeJN versicherungsbeginn=null;
        private bool isStandalone = false;
        private int anzahlProdukte = 1;
        /// <summary>
        /// -1 means no number was set; fillGUI then always takes the FrageAntwort path.
        /// </summary>
        private int fragennummer1 = -1;
        protected Infragistics.Win.Misc.UltraGroupBox grpFrage1;

        protected DrateMex.CustomControls.INVEST.Fragen.MyRadioButton rdbAW8;
        protected DrateMex.CustomControls.INVEST.Fragen.MyRadioButton rdbAW7;
        protected DrateMex.CustomControls.INVEST.Fragen.MyRadioButton rdbAW6;
        protected DrateMex.CustomControls.INVEST.Fragen.MyRadioButton rdbAW5;
        protected DrateMex.CustomControls.INVEST.Fragen.MyRadioButton rdbAW4;
        protected DrateMex.CustomControls.INVEST.Fragen.MyRadioButton rdbAW3;
        protected DrateMex.CustomControls.INVEST.Fragen.MyRadioButton rdbAW2;
        protected DrateMex.CustomControls.INVEST.Fragen.MyRadioButton rdbAW1;
        protected Infragistics.Win.Misc.UltraLabel label1;
        private int fragenummer;
        /// <summary>
        /// Set only on the catalogue path of setData; rb_CheckedChanged reads its question ID.
        /// </summary>
        private FrageAnlegertyp f;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
        /// <summary>
        /// When false, showMessageBox returns OK without asking.
        /// </summary>
        private bool checkFrage = true;

        public ctrlFrage() {
            InitializeComponent();
            // Built after InitializeComponent, because the button fields are null until then.
            radios=new MyRadioButton[] {rdbAW1, rdbAW2, rdbAW3, rdbAW4, rdbAW5, rdbAW6, rdbAW7, rdbAW8};
        }

        public void setFragenummer(int value)
        {
            this.fragenummer = value;
        }
        public virtual void setData(EvnoTo.INVEST.Model.Szenariodaten.InvestmentFragen investmentFragen1,  DateTimeJN versicherungsbeginn1, bool isStandalone1, int anzahlProdukte1, bool isAPM = false)
        {
            this.investmentFragen = investmentFragen1;
            this.versicherungsbeginn = versicherungsbeginn1;
            this.isStandalone = isStandalone1;
            this.anzahlProdukte = anzahlProdukte1;
            EvnoTo.INVEST.Model.Szenariodaten.FragenkatalogAnlegertypbestimmung fd = investmentFragen.getFragenkatalogAnlegertypbestimmung();
                if (fd.containsKey(fragennummer1))
                {
                    // Removing rb_CheckedChanged before adding it keeps repeated setData calls
                    // from attaching it twice, and dropping the designer's rdbAW1_CheckedChanged
                    // keeps the FrageAntwort path out of this question.
                    foreach (MyRadioButton radioButton in radios) {
                        radioButton.CheckedChanged -= this.rdbAW1_CheckedChanged;
                        radioButton.CheckedChanged -= this.rb_CheckedChanged;
                        radioButton.CheckedChanged += this.rb_CheckedChanged;
                    }
                    f = fd[fragennummer1];
                    IListJN<AntwortAnlegertyp> antworten = f.getAntworten();
                    // Buttons beyond the answer count keep their designer visibility: hidden in
                    // ctrlFrage, shown in ctrlFrage1.
                    for (int i = 0, size = antworten.size(); i < size; i++)
                    {
                        AntwortAnlegertyp a = antworten.get(i);
                        radios[i].Visible = true;
                        radios[i].SuspendCheckedChangedEvent = true;
                        radios[i].setAntwortAnlegertyp(a);
                        // A button is checked only if an answer is stored for this question's ID
                        // and equals this answer's ID; otherwise it is cleared.
                        radios[i].Checked = investmentFragen.getMyAntworten().containsKey(f.getFrageID()) &&
                                            investmentFragen.getMyAntworten()[f.getFrageID()] == a.getAntwortID();
                        radios[i].SuspendCheckedChangedEvent = false;
                    }

                    grpFrage1.Text = f.getGroupText();

                    label1.Text = f.getFrageText();
                    // Zeilenumbruch bzw. Höhe ermitteln:
                    Size sz = TextRenderer.MeasureText(label1.Text, label1.Font, label1.Size);
                    // The height starts at 22 and gains 22 for each \r in the text. It gains 22
                    // more if the measured width exceeds the label width, and another 22 if it
                    // exceeds twice that. Example: text with one \r measuring 1300 px on a 616 px
                    // label gives 22+22+22+22 = 88.
                    int hoehe = 22;
                    System.Text.RegularExpressions.Regex regex = new System.Text.RegularExpressions.Regex(@"\r");
                    System.Text.RegularExpressions.MatchCollection matches = regex.Matches(label1.Text);
                    hoehe += 22 * matches.Count;
                    if (label1.Width < sz.Width)
                    {
                        hoehe += 22;
                    }
                    if (label1.Width * 2 < sz.Width)
                    {
                        hoehe += 22;
                    }
                    label1.Height = hoehe;
                    // An empty question text hides the label.
                    label1.Visible = !label1.Text.Equals(String.Empty);
                }
            // Runs on both paths, but it only calls FrageAntwort when the catalogue lacks
            // fragennummer1.
            fillGUI();

        }

        /// <summary>
        /// The event fires for the button losing the check as well, so only the newly checked
        /// button is handled. If an answer is already stored, it is overwritten only when the
        /// prompt returns OK. On any other result the stored answer stays, yet fireUpdateGUI still
        /// runs.
        /// </summary>
        private void rb_CheckedChanged(object sender, EventArgs e)
        {
            MyRadioButton rb = (MyRadioButton) sender;
            if (!rb.Checked)
            {
                return;
            }
            if (this.investmentFragen.getMyAntworten().containsKey(f.getFrageID()))
            { // die Frage wurde bereits beantwortet
                DialogResult answer = showMessageBox(isStandalone, anzahlProdukte, investmentFragen.isDatenGeaendert());
                if (answer == DialogResult.OK)
                {
                   
                    this.investmentFragen.getMyAntworten()[f.getFrageID()] = rb.getAntwortAnlegertyp().getAntwortID();

                }
            }
            else
            {
                this.investmentFragen.getMyAntworten().put(f.getFrageID(), rb.getAntwortAnlegertyp().getAntwortID());
            }

            fireUpdateGUI();
            

        }



        /// <summary>
        /// Example: with fragennummer1 still -1, FrageAntwort.fillAntwort fills all eight buttons
        /// using fragenummer. If investmentFragen is null and a number is set, nothing is filled
        /// here.
        /// </summary>
        public override void fillGUI()
        {
            base.fillGUI();
            if (fragennummer1==-1 || (investmentFragen != null && !investmentFragen.getFragenkatalogAnlegertypbestimmung().containsKey(fragennummer1))) {
                FrageAntwort.fillAntwort(fragenummer, investmentFragen, versicherungsbeginn, rdbAW1, rdbAW2, rdbAW3, rdbAW4, rdbAW5, rdbAW6, rdbAW7, rdbAW8);
            }
        
        }

        #region EVENTHANDLER .............................................................................

        /// <summary>
        /// The designer attaches this to all eight buttons, and no Checked test is made here, so
        /// the check and the uncheck of one click both pass through.
        /// </summary>
        protected void rdbAW1_CheckedChanged(object sender, EventArgs e)
        {
            if (this.updating)
            {
                this.fireUpdateGUI();
                return;
            }

                FrageAntwort.setAntwort(fragenummer, isStandalone, investmentFragen, anzahlProdukte, versicherungsbeginn, rdbAW1, rdbAW2, rdbAW3, rdbAW4,rdbAW5, rdbAW6, rdbAW7, rdbAW8);        
                this.fireUpdateGUI();

        }

        #endregion


        #region eigene Methoden 

        public void setUpdating(bool value)
        {
            this.updating = value;
        }
        #endregion

        #region UTILS


        /// <summary>
        /// Öffnet eine Nachfrage-Meldung
        /// </summary>
        /// <param name="isStandalone1"></param>
        public DialogResult showMessageBox(bool isStandalone1, int anzahlProdukte1, bool isGeaendert)
        {
            // A prompt is shown only when the control is not standalone, checkFrage is set, there
            // is more than one product and the data is marked changed. Example: standalone, or
            // anzahlProdukte of 1, returns OK at once.
            if (!isStandalone1 && this.checkFrage && anzahlProdukte1 > 1) {
                if (isGeaendert)
                {
                    CustomMessageBox messageBox =
                    new CustomMessageBox("Diese Frage wurde bereits beantwortet. Wollen Sie die gegebene Antwort wirklich ändern?\nDies kann Auswirkungen auf den bereits beantworteten Fragebogen haben.",
                                      "Hinweis", true, "Ja", "Nein");
                    return messageBox.ShowDialog();
                }
      
            }
            return DialogResult.OK;
        }

        #endregion

    }

}
