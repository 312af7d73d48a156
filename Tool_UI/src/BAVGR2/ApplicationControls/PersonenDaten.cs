/*
 * A WinForms person-data page for the BAVGRSzenario2 scenario that extends the common
 * PersonenDaten control. DataUpdated copies customer data into the inherited fields. It shows
 * spouse data only when the customer is married and partner consulting is switched on in the
 * scenario. The "bAV-Beratung für Partner" checkbox writes that flag back to the scenario and
 * reruns DataUpdated. The occupational-group handlers cap navigation at index 1 when nobody in
 * scope qualifies. validateControl checks the same scope, plus birth dates when configured.
 */
using System;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Common_Base.Config;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ApplicationControls;

namespace Tool_UI.BAVGR2.ApplicationControls
{
    public class PersonenDaten : Common_UI.ApplicationControls.PersonenDaten
    {
        private Infragistics.Win.Misc.UltraGroupBox grpEhepartnerBeratung;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkEhepartnerberatung;

        public PersonenDaten()
        {
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);
        }

        public override void DataUpdated()
        {
            // The checkbox and its group are synced before the recursion guard, so they refresh
            // even on a nested call. A changed Checked value can raise CheckedChanged, which
            // re-enters this method through chkEhepartnerberatung_CheckedChanged.
            BAVGRSzenario2 szenario = (BAVGRSzenario2)Kunde.getSzenario();
            this.chkEhepartnerberatung.Checked = szenario.isEhepartnerberatung();
            this.grpEhepartnerBeratung.Visible = this.Kunde.isVerheiratet();

            if (isUpdating())
            {
                return; // Rekursionsschutz
            }

            setUpdating(true);

            fillKundenDaten();

            if (Kunde.isVerheiratet())
                fillPartnerDaten();
            else
                grpPartner.Visible = false;

            // This variant never shows the children group, whatever the data.
            grpKinder.Visible = false;

            checkValidation();

            setFirstStart(false);

            setUpdating(false);
        }

        /// <summary>
        /// After the base handling, navigation is capped at index 1 when the people in scope cannot
        /// qualify. With a married customer and partner consulting on, both people must fail
        /// together: neither is wage-tax liable, or neither is bAV-eligible. For example, an
        /// insured person who is not liable but has a liable, eligible spouse does not trigger the
        /// cap. Otherwise only the insured person is checked.
        /// </summary>
        protected override void BerufsgruppeVI_SelectedIndexChanged(object sender, EventArgs e)
        {
            base.BerufsgruppeVI_SelectedIndexChanged(sender, e);

            if (Kunde == null || this.BerufsgruppeVI.Value == null)
                return;

            if (Kunde.isVerheiratet() && ((BAVGRSzenario2)Kunde.getSzenario()).isEhepartnerberatung())
            {
                if ((!Kunde.getInteressent().isLohnsteuerpflichtig() && !Kunde.getEhegatte().isLohnsteuerpflichtig()) || ((Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.Versicherter) == false) && (Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.Ehegatte) == false)))
                {
                    doValidIndexChanged(1, new ValidationErgebnis());
                    Kunde.getSzenario().setMaxValidNavigationIndex(1);
                }
            }
            else if (!Kunde.getInteressent().isLohnsteuerpflichtig() || ((Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.Versicherter) == false)))
            {
                doValidIndexChanged(1, new ValidationErgebnis());
                Kunde.getSzenario().setMaxValidNavigationIndex(1);
            }
        }

        /// <summary>
        /// Same rule as for the insured person's group, except that the stricter two-person test
        /// applies whenever the customer is married, regardless of the partner-consulting flag.
        /// </summary>
        protected override void BerufsgruppePA_SelectedIndexChanged(object sender, EventArgs e)
        {
            base.BerufsgruppePA_SelectedIndexChanged(sender, e);

            if (Kunde == null || this.BerufsgruppePA.Value == null)
                return;

            if (Kunde.isVerheiratet())
            {
                if ((!Kunde.getInteressent().isLohnsteuerpflichtig() && !Kunde.getEhegatte().isLohnsteuerpflichtig()) || ((Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.Versicherter) == false) && (Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.Ehegatte) == false)))
                {
                    doValidIndexChanged(1, new ValidationErgebnis());
                    Kunde.getSzenario().setMaxValidNavigationIndex(1);
                }
            }
            else if (!Kunde.getInteressent().isLohnsteuerpflichtig() || ((Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.Versicherter) == false)))
            {
                doValidIndexChanged(1, new ValidationErgebnis());
                Kunde.getSzenario().setMaxValidNavigationIndex(1);
            }
        }

        /// <summary>
        /// Here a person counts as valid whenever it exists. Field-level checks are limited to the
        /// birth-date rule in validateControl.
        /// </summary>
        protected override bool checkDaten(IPerson p)
        {
            if (p == null)
                return false;

            return true;
        }

        protected override void fillKundenDaten()
        {
            base.fillKundenDaten();

            this.GeburtsdatumVI.Value = Kunde.getInteressent().getGeburtsdatum().getDateTime();
        }

        protected override void fillPartnerDaten()
        {
            // The partner group is shown only while partner consulting is enabled. The fields
            // below are filled either way.
            grpPartner.Visible = ((BAVGRSzenario2)Kunde.getSzenario()).isEhepartnerberatung();
            AnredePA.Value = Kunde.getEhegatte().getAnrede();
            this.VornamePA.Text = Kunde.getEhegatte().getVorname();
            txTitel_PA.Text = Kunde.getEhegatte().getTitel();

            // An empty spouse surname falls back to the customer's surname, so a blank entry shows
            // the shared family name.
            if (Kunde.getEhegatte().getName().Length == 0)
            {
                this.NamePA.Text = Kunde.getInteressent().getName();
            }
            else
            {
                this.NamePA.Text = Kunde.getEhegatte().getName();
            }

            if ((Kunde.getEhegatte().getVorname().Length > 0) && (Kunde.getEhegatte().getName().Length > 0))
            {
                this.GeburtsdatumPA.Value = Kunde.getEhegatte().getGeburtsdatum().getDateTime();
            }

            BerufsgruppePA.Value = Kunde.getEhegatte().getBerufsgruppe();
            PflichtversorgungPA.Value = Kunde.getEhegatte().getPflichtversorgung();
            KirchensteuerpflichtigPA.Checked = Kunde.getEhegatte().isKirchensteuerpflichtig();
            cbgeheiratetVor01012002.Checked = Kunde.isGeheiratetVor01012002();
            GeburtsdatumPA.Value = Kunde.getEhegatte().getGeburtsdatum().getDateTime();
        }

        /// <summary>
        /// Writing the flag before DataUpdated matters, because DataUpdated reads it back to decide
        /// partner visibility and validation.
        /// </summary>
        private void chkEhepartnerberatung_CheckedChanged(object sender, EventArgs e)
        {
            ((BAVGRSzenario2)Kunde.getSzenario()).setEhepartnerberatung(chkEhepartnerberatung.Checked);
            DataUpdated();
        }

        /// <summary>
        /// The result is valid only when both the customer and, if in scope, the partner pass. A
        /// null Kunde leaves both flags false, so the page is invalid.
        /// </summary>
        public override ValidationErgebnis validateControl()
        {
            bool hasValidInteressent = false;
            bool hasValidPartner = false;
            bool isValid = false;

            if (Kunde != null)
            {
                hasValidInteressent = checkDaten(Kunde.getInteressent());

                // When the UI settings require birth dates, an empty date field fails the person
                // even though checkDaten passed.
                if ((ConfigManager.getInstance().getApplicationSettings().getUiSettings().isKundenanzeigeMitGeburtsdatum() == true)
                     && (GeburtsdatumVI.Text.Equals(String.Empty)))
                    hasValidInteressent = false;

                if (Kunde.isVerheiratet() && ((BAVGRSzenario2)Kunde.getSzenario()).isEhepartnerberatung())
                {
                    hasValidPartner = checkDaten(Kunde.getEhegatte());
                    if ((ConfigManager.getInstance().getApplicationSettings().getUiSettings().isKundenanzeigeMitGeburtsdatum() == true)
                         && (GeburtsdatumPA.Text.Equals(String.Empty)))
                        hasValidPartner = false;
                }
                else
                {
                    // The partner is not checked when the customer is unmarried or partner
                    // consulting is off.
                    hasValidPartner = true;
                }
            }

            if (hasValidInteressent)
            {
                if (hasValidPartner)
                {
                    isValid = true;
                }
            }

            ValidationErgebnis valE = new ValidationErgebnis();

            valE.setIsValid(isValid);

            return valE;
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Resizes and moves inherited controls and hides the child info button and the children
        /// checkbox. It then adds the new partner-consulting group with its checkbox. The
        /// SetChildIndex calls run last-to-front, so grpEhepartnerBeratung ends up topmost in
        /// z-order.
        /// </summary>
        private void InitializeComponent()
        {
            this.grpEhepartnerBeratung = new Infragistics.Win.Misc.UltraGroupBox();
            this.chkEhepartnerberatung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpPartner.SuspendLayout();
            this.grpEhepartnerBeratung.SuspendLayout();
            this.SuspendLayout();

            this.grpPartner.Size = new System.Drawing.Size(385, 340);
            this.GRPInteressent.Size = new System.Drawing.Size(385, 340);
            this.cbKindervorhanden.Visible = false;
            this.grpKinder.Location = new System.Drawing.Point(416, 406);
            this.btnAdressdaten.Appearance.BorderColor = System.Drawing.SystemColors.Control;
            this.btnAdressdaten.PressedAppearance.BackColor = System.Drawing.Color.Transparent;
            this.btnAdressdaten.HotTrackAppearance.BackColor = System.Drawing.Color.Transparent;
            this.btnAdressdaten.Location = new System.Drawing.Point(159, 306);
            this.label3.Location = new System.Drawing.Point(12, 305);
            this.cbBundesland.Location = new System.Drawing.Point(187, 305);
            this.btnInfoKind.Location = new System.Drawing.Point(335, 270);
            this.btnInfoKind.Visible = false;

            this.grpEhepartnerBeratung.Controls.Add(this.chkEhepartnerberatung);
            this.grpEhepartnerBeratung.Location = new System.Drawing.Point(21, 356);
            this.grpEhepartnerBeratung.Name = "grpEhepartnerBeratung";
            this.grpEhepartnerBeratung.Size = new System.Drawing.Size(383, 62);
            this.grpEhepartnerBeratung.TabIndex = 4;
            this.grpEhepartnerBeratung.TabStop = false;
            this.grpEhepartnerBeratung.Text = "Partnerberatung";

            this.chkEhepartnerberatung.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkEhepartnerberatung.Location = new System.Drawing.Point(10, 25);
            this.chkEhepartnerberatung.Name = "chkEhepartnerberatung";
            this.chkEhepartnerberatung.Size = new System.Drawing.Size(190, 22);
            this.chkEhepartnerberatung.TabIndex = 0;
            this.chkEhepartnerberatung.Text = "bAV-Beratung für Partner";
            this.chkEhepartnerberatung.CheckedChanged += new System.EventHandler(this.chkEhepartnerberatung_CheckedChanged);

            this.Controls.Add(this.grpEhepartnerBeratung);
            this.Name = "PersonenDaten";
            this.ZeigeAdressdatenButtonAn = true;
            this.Controls.SetChildIndex(this.grpKinder, 0);
            this.Controls.SetChildIndex(this.grpPartner, 0);
            this.Controls.SetChildIndex(this.GRPInteressent, 0);
            this.Controls.SetChildIndex(this.grpEhepartnerBeratung, 0);
            this.grpPartner.ResumeLayout(false);
            this.GRPInteressent.ResumeLayout(false);
            this.grpKinder.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumPA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumVI)).EndInit();
            this.grpEhepartnerBeratung.ResumeLayout(false);
            this.ResumeLayout(false);
        }
        #endregion
    }
}
