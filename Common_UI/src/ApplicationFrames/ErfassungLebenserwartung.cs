/*
 * Edits pension start age and life expectancy for the insured person (VI) and, when shown, the
 * partner (PA). Every combo or radio change is written straight into the customer's Grunddaten,
 * and then fillGUI rebuilds the lists and selections from that data. The constructor snapshots the
 * original values before anything can change them. FormClosing writes that snapshot back unless
 * the dialog ends with OK, so Cancel or closing the window undoes every edit. mUpdating keeps the
 * change events raised by fillGUI's own assignments from writing back into the data or starting
 * another refresh.
 */
using System;
using System.Windows.Forms;

using Common_Base.Application;
using Common_Base_Calc.Types.Enums;

namespace Common_UI.ApplicationFrames
{
    public partial class ErfassungLebenserwartung : Common_UI.ApplicationImplementation.Base.UIDetailmasken
    {
        /// <summary>
        /// Stays true until the first fillGUI has finished, so radio buttons set during the initial
        /// fill do not open the info box.
        /// </summary>
        private bool mFirstStart = true;
        private readonly bool mMitPA;
        /// <summary>
        /// These snapshot fields are read once in the constructor and are only used by FormClosing
        /// to restore data. The partner fields keep their defaults (0/false) when the customer is
        /// not married.
        /// </summary>
        private readonly int mRentenbeginnalterVI;
        private readonly int mRentenbeginnalterPA;
        private readonly int mLebenserwartungVI;
        private readonly int mLebenserwartungPA;
        /// <summary>
        /// True while fillGUI is running. The combo handlers return early while it is set, and
        /// fillGUI itself ignores nested calls.
        /// </summary>
        private bool mUpdating = false;
        private readonly bool mLebenserwartungGeaendertVI;
        private readonly bool mLebenserwartungGeaendertPA;
        private readonly bool mRentenbeginnGeaendertPA;

        
        /// <summary>
        /// mitPA decides whether the partner column can be shown at all; being married is checked
        /// separately.
        /// </summary>
        public ErfassungLebenserwartung(bool mitPA): base()
        {
            InitializeComponent();
            
            mMitPA = mitPA;

            // The snapshot has to be taken before fillGUI, because fillGUI can already write
            // defaults into Grunddaten when a stored value is missing.
            mRentenbeginnalterVI = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VERSICHERTE_PERSON);
            mLebenserwartungVI = Kunde.getGrunddatenOutputs().getLebenserwartung(VIPA.VERSICHERTE_PERSON);
            mLebenserwartungGeaendertVI = Kunde.getInteressent().getGrunddaten().isLebenserwartungGeaendert();

            // Partner values are only read when married; otherwise the readonly PA fields stay at
            // their defaults.
            if (Kunde.isVerheiratet())
            {
                mRentenbeginnalterPA = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.PARTNER);
                mLebenserwartungPA = Kunde.getGrunddatenOutputs().getLebenserwartung(VIPA.PARTNER);
                mLebenserwartungGeaendertPA = Kunde.getEhegatte().getGrunddaten().isLebenserwartungGeaendert();
                mRentenbeginnGeaendertPA = Kunde.getEhegatte().getGrunddaten().isRentenbeginnGeaendert();
            }

            fillGUI();

            setVisualStyle();

            registerKeyEventHandler(this); // Register on all childs, too
        }


        /// <summary>
        /// Runs after every user change and rebuilds both columns from the current customer data.
        /// When it is reached again during its own run, it returns at once.
        /// </summary>
        private void fillGUI()
        {
            if (mUpdating) return;
            mUpdating = true;

            // Partner
            if (mMitPA == true)
            {
                if (Kunde.isVerheiratet())
                    fillEhepartner();
                else // Kunde verheiratet aber kein Ehepartner
                {
                    // Without a partner, the partner column, the column headers and the
                    // "Rentenbeginn anpassen?" row are hidden, since that row only belongs to the
                    // partner.
                    this.pnlUeberschrift.Visible = false;
                    this.pnlPA.Visible = false;
                    this.lblRentenbeginnAendern.Visible = false;
                }
            }
            else
            {
                this.pnlUeberschrift.Visible = false;
                this.pnlPA.Visible = false;
                this.lblRentenbeginnAendern.Visible = false;
            }
            
            // Interessent
            fillInteressent();

            mUpdating = false;

            // Set only here, after the first full fill, so later radio changes by the user can
            // show the info box.
            this.mFirstStart = false; // Ab jetzt koennen Werteaenderungen in den Combobox zu InfoButton-Anzeige fuehren
        }


        /// <summary>
        /// Both partner ranges are derived from the partner's age in the calculation year, taken
        /// from the birth year only.
        /// </summary>
        private void fillEhepartner()
        {
            // Rentenbeginn Partner
            cbRentenbeginnPA.Items.Clear();
            // The lowest age is the larger of the program minimum and the partner's age next year.
            // Example: program minimum 60, year difference 62 gives 63.
            int minAlter = Math.Max(Kunde.getAktuellesProgramm().getMindestRentenbeginnalter(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - Kunde.getEhegatte().getGeburtsdatum().getYear() + 1);
            // The highest age is capped by the program maximum and by the partner's age in the
            // year of the insured person's death date.
            int maxAlter = Math.Min(Kunde.getGrunddatenOutputs().getTodesDatum(VIPA.VERSICHERTE_PERSON).getYear() - Kunde.getEhegatte().getGeburtsdatum().getYear(), Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter());
            // Math.Max keeps at least one item in the list even when maxAlter is below minAlter.
            for (int i = minAlter; i <= Math.Max(maxAlter, minAlter); i++)
            {
                cbRentenbeginnPA.Items.Add(i);
            }
            cbRentenbeginnPA.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.PARTNER);
            // When no stored value could be selected, the first (lowest) age is chosen and written
            // back, so the data matches the display.
            if (cbRentenbeginnPA.Value == null)
            {
                cbRentenbeginnPA.SelectedIndex = 0;
                Kunde.getEhegatte().getGrunddaten().setRentenbeginnAlter((int)cbRentenbeginnPA.Value);
            }
            
            // Lebens-/Todesalter Partner
            int minSchaetzalter = Math.Max(80, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - Kunde.getEhegatte().getGeburtsdatum().getYear() + 2);
            // Ages run from the larger of 80 and (year difference + 2) up to 105. Example: a year
            // difference of 90 gives 92 to 105.
            cbLebenserwartungPA.Items.Clear();
            for (int i = minSchaetzalter; i <= 105; i++)
            {
                cbLebenserwartungPA.Items.Add(i);
            }
            cbLebenserwartungPA.Value = Kunde.getGrunddatenOutputs().getLebenserwartung(VIPA.PARTNER);
            if (cbLebenserwartungPA.Value == null)
            {
                cbLebenserwartungPA.SelectedIndex = 0;
                Kunde.getEhegatte().getGrunddaten().setLebenserwartung((int)cbLebenserwartungPA.Value);
            }
            // The ja/nein pair mirrors the LebenserwartungGeaendert flag. The combo can only be
            // edited while ja is checked.
            rdbLebenserwartungPAJa.Checked = Kunde.getEhegatte().getGrunddaten().isLebenserwartungGeaendert();
            rdbLebenserwartungPANein.Checked = !Kunde.getEhegatte().getGrunddaten().isLebenserwartungGeaendert();
            if (rdbLebenserwartungPAJa.Checked == true)
                cbLebenserwartungPA.Enabled = true;
            else
                cbLebenserwartungPA.Enabled = false;

            // Rentenbeginn anpassen
            rdbRentenbeginnPAJa.Checked = Kunde.getEhegatte().getGrunddaten().isRentenbeginnGeaendert();
            // Same for the partner's start age: while nein is checked, the combo stays disabled
            // and the age follows the insured person.
            rdbRentenbeginnPANein.Checked = !Kunde.getEhegatte().getGrunddaten().isRentenbeginnGeaendert();
            if (rdbRentenbeginnPAJa.Checked == true)
                cbRentenbeginnPA.Enabled = true;
            else
                cbRentenbeginnPA.Enabled = false;
        }


        private void fillInteressent()
        {
            // Rentenbeginn VP (VI)
            cbRentenbeginnVI.Items.Clear();
            // Same lower bound as for the partner. The upper bound, however, is just the program
            // maximum.
            int minAlter = Math.Max(Kunde.getAktuellesProgramm().getMindestRentenbeginnalter(), Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - Kunde.getInteressent().getGeburtsdatum().getYear() + 1);
            int maxAlter = Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();
            for (int i = minAlter; i <= maxAlter; i++)
            {
                cbRentenbeginnVI.Items.Add(i);
            }
            cbRentenbeginnVI.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VERSICHERTE_PERSON);
            if (cbRentenbeginnVI.Value == null)
            {
                // With no usable start age, the program maximum is stored first, and the combo
                // then shows the value read back from the outputs.
                Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter(Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter());
                cbRentenbeginnVI.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VERSICHERTE_PERSON);
            }

            // Lebens-/Todesalter VP (VI)
            cbLebenserwartungVI.Items.Clear();
            int minSchaetzalter = Math.Max(80, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - Kunde.getInteressent().getGeburtsdatum().getYear() + 2);
            for (int i = minSchaetzalter; i <= 105; i++)
            {
                cbLebenserwartungVI.Items.Add(i);
            }
            // Unlike the partner column, there is no fallback to the first item when this value
            // cannot be selected.
            cbLebenserwartungVI.Value = Kunde.getGrunddatenOutputs().getLebenserwartung(VIPA.VERSICHERTE_PERSON);
            rdbLebenserwartungVIJa.Checked = Kunde.getInteressent().getGrunddaten().isLebenserwartungGeaendert();
            rdbLebenserwartungVINein.Checked = !Kunde.getInteressent().getGrunddaten().isLebenserwartungGeaendert();
            if (rdbLebenserwartungVIJa.Checked == true)
                cbLebenserwartungVI.Enabled = true;
            else
                cbLebenserwartungVI.Enabled = false;
        }


        private void btnOk_Click(object sender, EventArgs e)
        {
            // DialogResult is set before Close so that FormClosing keeps the edits.
            DialogResult = DialogResult.OK;
            this.Close();
        }


        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // Setting Cancel makes FormClosing restore the snapshot.
            DialogResult = DialogResult.Cancel;
            this.Close();
        }


        /// <summary>
        /// The nein button has no handler of its own. Since both buttons share panel1, checking
        /// nein unchecks ja, and this handler runs with Checked false.
        /// </summary>
        private void rdbLebenserwartungPAJa_CheckedChanged(object sender, EventArgs e)
        {
            // The info box opens only when switching to ja after the initial fill.
            if (this.rdbLebenserwartungPAJa.Checked == true && mFirstStart == false) showInfoButton();
            Kunde.getEhegatte().getGrunddaten().setLebenserwartungGeaendert(this.rdbLebenserwartungPAJa.Checked);
            fillGUI();
        }


        private void rdbLebenserwartungVIJa_CheckedChanged(object sender, EventArgs e)
        {
            if (this.rdbLebenserwartungVIJa.Checked == true && mFirstStart == false) showInfoButton();
            Kunde.getInteressent().getGrunddaten().setLebenserwartungGeaendert(this.rdbLebenserwartungVIJa.Checked);
            fillGUI();
        }


        private void cbLebenserwartungPA_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (mUpdating) return;
            // The cast assumes an item is selected. This is reached only on user changes, since
            // mUpdating is false then.
            Kunde.getEhegatte().getGrunddaten().setLebenserwartung((int)cbLebenserwartungPA.Value);
            fillGUI();
        }


        private void cbLebenserwartungVI_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (mUpdating) return;
            Kunde.getInteressent().getGrunddaten().setLebenserwartung((int)cbLebenserwartungVI.Value);
            fillGUI();
        }


        private void cbRentenbeginnPA_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (mUpdating) return;
            Kunde.getEhegatte().getGrunddaten().setRentenbeginnAlter((int)cbRentenbeginnPA.Value);
            fillGUI();
        }


        private void cbRentenbeginnVI_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (mUpdating) return;
            // The new age is stored for the insured person, and then copied to the partner unless
            // the partner's start age is flagged as changed.
            Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter((int)cbRentenbeginnVI.Value);

            // Ist der Partner noch nicht geaendert, so wird der Rentenbeginn angepasst
            if (Kunde.isVerheiratet() && !Kunde.getEhegatte().getGrunddaten().isRentenbeginnGeaendert())
            {
                Kunde.getEhegatte().getGrunddaten().setRentenbeginnAlter(Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VERSICHERTE_PERSON));
            }

            fillGUI();
        }


        private void ErfassungLebenserwartung_FormClosing(object sender, FormClosingEventArgs e)
        {
            // OK keeps everything that was written during the dialog. Any other result restores
            // the constructor snapshot.
            if (DialogResult == DialogResult.OK) return;

            Kunde.getInteressent().getGrunddaten().setLebenserwartungGeaendert(mLebenserwartungGeaendertVI);
            // The stored start age is only reset when the current output is not -1.
            if (Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VERSICHERTE_PERSON) != -1)
            {
                Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter(mRentenbeginnalterVI);
            }
            // Life expectancy is restored only if the restored flag marks it as changed.
            if (Kunde.getInteressent().getGrunddaten().isLebenserwartungGeaendert())
                Kunde.getInteressent().getGrunddaten().setLebenserwartung(mLebenserwartungVI);
            if (Kunde.isVerheiratet())
            {
                Kunde.getEhegatte().getGrunddaten().setLebenserwartungGeaendert(mLebenserwartungGeaendertPA);
                Kunde.getEhegatte().getGrunddaten().setRentenbeginnGeaendert(mRentenbeginnGeaendertPA);
                if (Kunde.getEhegatte().getGrunddaten().isLebenserwartungGeaendert())
                    Kunde.getEhegatte().getGrunddaten().setLebenserwartung(mLebenserwartungPA);
                // A partner flagged as changed gets back its own start age. Otherwise it gets the
                // insured person's original age, matching the rule that an unflagged partner
                // follows the insured person.
                if (Kunde.getEhegatte().getGrunddaten().isRentenbeginnGeaendert())
                {
                    if (Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.PARTNER) != -1)
                        Kunde.getEhegatte().getGrunddaten().setRentenbeginnAlter(mRentenbeginnalterPA);
                }
                else
                {
                    if (Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VERSICHERTE_PERSON) != -1)
                        Kunde.getEhegatte().getGrunddaten().setRentenbeginnAlter(mRentenbeginnalterVI);
                }
            }
        }

        private void infoLebenserwartungVI_Click(object sender, EventArgs e)
        {
            showInfoButton();
        }

        private void infoLebenserwartungPA_Click(object sender, EventArgs e)
        {
            showInfoButton();
        }

        /// <summary>
        /// Both info buttons and both ja selections open the same info box, with fixed key and
        /// titles.
        /// </summary>
        private void showInfoButton()
        {
            openInfoBox("InfoStatistischeLebenserwartung", "Statistische Lebenserwartung", "Info statistische Lebenserwartung");
        }

        private void rdbRentenbeginnPAJa_CheckedChanged(object sender, EventArgs e)
        {
            // The flag is written first, so the check below already sees the new state.
            Kunde.getEhegatte().getGrunddaten().setRentenbeginnGeaendert(this.rdbRentenbeginnPAJa.Checked);

            // Falls der Partner auf Nein gesetzt wird und noch nicht geaendert ist, dann passe den Partner-Rentenbeginn an.
            if (rdbRentenbeginnPAJa.Checked == false)
            {
                // When switching to nein, the partner's start age goes back to the insured
                // person's current one.
                if (Kunde.isVerheiratet() && !Kunde.getEhegatte().getGrunddaten().isRentenbeginnGeaendert())
                {
                    Kunde.getEhegatte().getGrunddaten().setRentenbeginnAlter(Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VERSICHERTE_PERSON));
                }
            }

            fillGUI();
        }
    }
}
