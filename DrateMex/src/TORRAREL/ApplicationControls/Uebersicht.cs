/*
 * Shows a summary of a client case as a user control with four tabs: advisor data, client data,
 * and the contract data of the applicant and of an optional partner. The constructor builds the
 * designer layout and maps the six contract editors into two arrays of three. DataUpdated is the
 * central refresh: it reads the scenario from the inherited Kunde and the advisor data from the
 * user configuration, fills the sub-controls, and then sets an icon, text, colour and font on each
 * summary hint label. Clicking a hint label opens the matching tab. Editing the client address
 * writes the value to the model and calls DataUpdated again.
 */
using System;
using System.ComponentModel;
using EvnoTo.TORRAREL.Model.SzenarioDaten;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Beraterdaten;
using Common_Core.UserConfig;
using Common_Core.Util;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;
using System.Drawing;
using System.Windows.Forms;
using System.Collections.Generic;
using Infragistics.Win.UltraWinTabControl;
using ZaldeNor;
using BriroBex;
using DrateMex.TORRAREL.CustomControls;

namespace DrateMex.TORRAREL.ApplicationControls
{
    /// <summary>
    /// Kunde, setVisualStyle, registerKeyEventHandler and checkValidation are called here without
    /// being declared, so they come from the UIBasis hierarchy.
    /// </summary>
    public class Uebersicht : UIBasis
    {
        /// <summary>
        /// The maximum number of contracts per person. It sets the size of the control arrays and
        /// the validity flags, and it must match the three tabs for each person.
        /// </summary>
        private const int ANZAHL_SITUATIONEN = 3;

        /// <summary>
        /// Dispose disposes this container only when it is not null.
        /// </summary>
        private IContainer components;

        /// <summary>
        /// The outer tab control. DataUpdated and the click handlers reach its tabs by position 0
        /// to 3 (advisor, client, applicant contracts, partner contracts), so reordering the tabs
        /// changes which tab each of them touches.
        /// </summary>
        private UltraTabControl uTabUebersicht;
        private UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private UltraTabPageControl ultraTabPageControl1;
        private UltraTabPageControl ultraTabPageControl2;
        private UltraTabPageControl ultraTabPageControl3;
        /// <summary>
        /// Holds the applicant's contract tabs with the keys "0", "1" and "2". DataUpdated shows or
        /// hides each tab by that key, depending on how many contracts exist.
        /// </summary>
        private UltraTabControl uTabCtrlVertraege_VI;
        private UltraTabSharedControlsPage ultraTabSharedControlsPage2;
        private UltraTabPageControl ultraTabPageControl4;
        private UltraTabPageControl ultraTabPageControl5;
        private UltraTabPageControl ultraTabPageControl6;
        private VertragTORRAREL vertragTORRAREL1;
        private VertragTORRAREL vertragTORRAREL2;
        private VertragTORRAREL vertragTORRAREL3;
        private ctrlBeraterdaten ctrlBeraterdaten1;
        private UltraLabel lblHinweisBeraterdaten;
        private UltraLabel lblHinweisKundendaten;
        private UltraLabel lblHinweisVetragsdatenVI;
        private UltraLabel label1;
        private UltraLabel label8;
        private UltraLabel lblHinweisVertragVI;
        private UltraGroupBox groupBox1;
        private UltraGroupBox groupBox2;
        private UltraPanel panel6;
        private UltraLabel label6;
        private UltraTextEditor txtStrasseKunde;
        private UltraPanel panel7;
        private UltraLabel label7;
        private UltraTextEditor txtPLZKunde;
        private UltraPanel panel8;
        private UltraLabel label9;
        private UltraTextEditor txtOrtKunde;
        private UltraGroupBox grpEhepartner;
        private ctrlKundendaten ctrlKundendatenPA;
        private ctrlKundendaten ctrlKundendatenVI;
        private ExclamationMark exclamationMarkStrasse;
        private ExclamationMark exclamationMarkPlz;
        private ExclamationMark exclamationMarkOrt;
        private UltraTabPageControl ultraTabPageControl7;
        /// <summary>
        /// The partner's counterpart of uTabCtrlVertraege_VI, with the same three keys. It sits on
        /// the fourth outer tab.
        /// </summary>
        private UltraTabControl uTabCtrlVertraege_PA;
        private UltraTabSharedControlsPage ultraTabSharedControlsPage3;
        private UltraTabPageControl ultraTabPageControl8;
        private VertragTORRAREL vertragTORRAREL4;
        private UltraTabPageControl ultraTabPageControl9;
        private VertragTORRAREL vertragTORRAREL5;
        private UltraTabPageControl ultraTabPageControl10;
        private VertragTORRAREL vertragTORRAREL6;
        private ExclamationMark exclamationMarkBeraterdaten;
        private ExclamationMark exclamationMarkKundendaten;
        private ExclamationMark exclamationMarkVertragsdatenVI;
        private ExclamationMark exclamationMarkVertragsdatenPA;
        private UltraLabel label2;
        private UltraLabel lblHinweisVetragsdatenPA;
        /// <summary>
        /// Holds the partner's summary row: the caption, the icon and lblHinweisVetragsdatenPA.
        /// DataUpdated hides the whole row when the scenario has no partner.
        /// </summary>
        private UltraPanel pnlPA;

        /// <summary>
        /// Index i holds the editor for the applicant's contract i. DataUpdated uses the same index
        /// for the data list, the tab key and the validity flag.
        /// </summary>
        private readonly VertragTORRAREL[] vertragTORRAREL_VI = new VertragTORRAREL[ANZAHL_SITUATIONEN];

        /// <summary>
        /// Filled the same way for the partner's contracts. It is only read when the scenario has a
        /// partner.
        /// </summary>
        private readonly VertragTORRAREL[] vertragTORRAREL_PA = new VertragTORRAREL[ANZAHL_SITUATIONEN];

        /// <summary>
        /// InitializeComponent must run first, because the arrays below are filled with the
        /// controls it creates.
        /// </summary>
        public Uebersicht()
        {
            InitializeComponent();

            //Designer
            if (AppContextProvider.getApplicationContext() == null)
                return;

            // Without an application context the constructor returns before this point, so
            // styling, key handling and both arrays are left out. In that state DataUpdated would
            // find null entries in the arrays.
            setVisualStyle();
            registerKeyEventHandler(this);

            // Maps the designer controls to the contract index. vertragTORRAREL1 to 3 are on the tab
            // page keyed "0" to "2" of the applicant tab control, and vertragTORRAREL4 to 6 are on the
            // partner's.
            vertragTORRAREL_VI[0] = vertragTORRAREL1;
            // The indexes must line up with the tab keys: index 1 is the control on the tab keyed
            // "1".
            vertragTORRAREL_VI[1] = vertragTORRAREL2;
            vertragTORRAREL_VI[2] = vertragTORRAREL3;

            vertragTORRAREL_PA[0] = vertragTORRAREL4;
            vertragTORRAREL_PA[1] = vertragTORRAREL5;
            vertragTORRAREL_PA[2] = vertragTORRAREL6;
        }

        /// <summary>
        /// Brings the whole summary up to date from the model. It first fills the advisor, client
        /// and contract sub-controls and records one postcode flag per contract. It then works out
        /// four status rows, each made of completeness checks from the scenario combined with
        /// format checks from ValidationTools. Each row gets either the OK image with black,
        /// regular text, or the red image with red, underlined text naming the first problem. The
        /// method changes only controls and reads the model, so it can be called again after any
        /// edit.
        /// </summary>
        public override void DataUpdated()
        {
            // Every slot starts as valid, so only contracts that really exist can fail the
            // postcode check in the summary.
            bool[] vertragsGuelitg_VI = new bool[ANZAHL_SITUATIONEN] { true, true, true };
            bool[] vertragsGuelitg_PA = new bool[ANZAHL_SITUATIONEN] { true, true, true };

            // Runs before the controls are filled. Its effect is not visible here.
            checkValidation();

            // The scenario held by Kunde must be a TORRARELSzenario, or the cast throws
            // InvalidCastException before any control is touched.
            TORRARELSzenario _szenario = (TORRARELSzenario)Kunde.getSzenario();
            
            //Interessent
            ctrlBeraterdaten1.setData(this, true);
            // VIPA.VI picks the applicant's personal data. The partner control gets VIPA.PA
            // further down.
            ctrlKundendatenVI.setData(VIPA.VI, this);
            // This variable is reused for the partner below, so everything that reads the
            // applicant's contracts has to run before it is reassigned.
            PersonenDatenTORRAREL pers = _szenario.getPersonenDatenTORRAREL_VI();

            // The count of contracts must stay at or below ANZAHL_SITUATIONEN, because
            // vertragTORRAREL_VI and the tab keys only cover indexes 0 to 2.
            for (int i = 0; i < pers.getVertragsdatenTORRAREL().size(); i++)
            {
                // Tabs are looked up by the keys "0" to "2" given in the designer, not by
                // position, so those keys must match the contract index.
                uTabCtrlVertraege_VI.Tabs[i.ToString()].Visible = true;
                // The second argument tells the contract editor whether a partner exists. The
                // partner's editors further down always get true.
                vertragTORRAREL_VI[i].setData(pers.getVertragsdatenTORRAREL().get(i), _szenario.getPersonenDatenTORRAREL_PA() != null, this, true);
                // A contract whose postcode is not a German zip code turns the contract hint red
                // below. Slots without a contract keep their default of true, so they never block
                // the OK state.
                vertragsGuelitg_VI[i] = ValidationTools.isGermanZipcode(pers.getVertragsdatenTORRAREL().get(i).getPLZ());
            }

            // Hides the contract tabs that have no data, counting down from the last one. With 1
            // contract the loop hides tabs "2" and "1"; with 3 contracts the start value 2 is not
            // above 2, so nothing is hidden. With 0 contracts all three tabs are hidden.
            for (int i = 2; i > pers.getVertragsdatenTORRAREL().size() - 1; i--)
            {
                uTabCtrlVertraege_VI.Tabs[i.ToString()].Visible = false;
            }

            //Partner
            if (_szenario.getPersonenDatenTORRAREL_PA() != null)
            {
                lblHinweisVertragVI.Text = "Vertragsdaten Interessent:";
                // The title of tab 2 is changed by index, so the tab order set in
                // InitializeComponent has to stay the same.
                uTabUebersicht.Tabs[2].Text = "Vertragsdaten - Interessent";
                // Tab 3 holds the partner contracts. It is only reachable while a partner exists,
                // and the else branch hides it again, because DataUpdated runs on every address
                // edit.
                uTabUebersicht.Tabs[3].Visible = true;
                // The partner group on the client tab is shown together with the partner's
                // contract tab and summary row. The else branch hides all three.
                grpEhepartner.Visible = true;
                pnlPA.Visible = true;
                ctrlKundendatenPA.setData(VIPA.PA, this);

                // From here on, pers and the loops below refer to the partner, so the applicant's
                // data is no longer reachable through this variable.
                pers = _szenario.getPersonenDatenTORRAREL_PA();

                for (int i = 0; i < pers.getVertragsdatenTORRAREL().size(); i++)
                {
                    uTabCtrlVertraege_PA.Tabs[i.ToString()].Visible = true;
                    // Each partner contract is bound to the editor with the same index in
                    // vertragTORRAREL_PA.
                    vertragTORRAREL_PA[i].setData(pers.getVertragsdatenTORRAREL().get(i), true, this, true);
                    vertragsGuelitg_PA[i] = ValidationTools.isGermanZipcode(pers.getVertragsdatenTORRAREL().get(i).getPLZ());
                }

                // Same countdown as for the applicant. The partner tabs keep the visibility from
                // the last refresh until they are set here.
                for (int i = 2; i > pers.getVertragsdatenTORRAREL().size() - 1; i--)
                {
                    uTabCtrlVertraege_PA.Tabs[i.ToString()].Visible = false;
                }

            }else
            {
                // Restores the captions used when there is only one person. Without this, a
                // partner removed after a refresh would leave the applicant-specific wording
                // behind.
                lblHinweisVertragVI.Text = "Vertragsdaten:";
                uTabUebersicht.Tabs[2].Text = "Vertragsdaten";
                grpEhepartner.Visible = false;

                uTabUebersicht.Tabs[3].Visible = false;
                pnlPA.Visible = false;
            }

            //Kundendaten
            txtStrasseKunde.Value = Kunde.getAdresse().getStrasse();
            // The address fields are loaded from the model on every refresh. This also replaces
            // what the user typed with the stored value after the Validated handlers run.
            txtPLZKunde.Value = Kunde.getAdresse().getPlz();
            txtOrtKunde.Value = Kunde.getAdresse().getOrt();

            // The check reads the text box and not the model. Since the box was just loaded from
            // the model, both hold the same value.
            bool kundenPlzGueltig = ValidationTools.isGermanZipcode(txtPLZKunde.Text);

            // Unlike the summary icons, these field markers are only shown or hidden, never given
            // a different image. When they are visible they show their default look.
            exclamationMarkStrasse.Visible = string.IsNullOrEmpty(txtStrasseKunde.Text);
            // The postcode is flagged both when it is empty and when it is badly formatted. Street
            // and town are only checked for being empty.
            exclamationMarkPlz.Visible = string.IsNullOrEmpty(txtPLZKunde.Text) || !kundenPlzGueltig;
            exclamationMarkOrt.Visible = string.IsNullOrEmpty(txtOrtKunde.Text);

            // Advisor data comes from the user configuration and not from the scenario. The checks
            // below can therefore fail even for a complete case.
            Beraterdaten bd = UserConfigManager.getInstance().getBeraterdaten();
            bool beraterPlzGueltig = ValidationTools.isGermanZipcode(bd.getBerater().getAdresse().getPlz());
            bool beraterTelefonGueltig = ValidationTools.isPhoneNumber(bd.getBerater().getKontaktdaten().getTelefon1());
            bool beraterFaxGueltig = ValidationTools.isPhoneNumber(bd.getBerater().getKontaktdaten().getFax());
            // The register number is checked against its own format rule, just as the phone and
            // fax numbers are checked with isPhoneNumber.
            bool beraterRegisternummerGueltig = ValidationTools.isRegisternummer(bd.getRegisterstelle().getRegistrierungsnummer());

            //###################
            //## Beraterdaten ##
            //###################
            bool beraterdatenVollstaendig = _szenario.checkBeraterdaten();
            // The hint text shows only the first failing check, in this order: completeness, then
            // postcode, phone, fax and register number. The red icon shows up if any of them
            // fails.
            if (beraterdatenVollstaendig && beraterPlzGueltig && beraterTelefonGueltig && beraterFaxGueltig && beraterRegisternummerGueltig)
            {
                // In the OK state the Tag is cleared, in the same way as for the other three rows.
                lblHinweisBeraterdaten.Text = "Die Angaben wurden vollständig erfasst.";
                lblHinweisBeraterdaten.Tag = string.Empty;
                // Images are loaded by resource name: "OK.png" for passed checks and
                // "rotesAusrufezeichen.png" for failed ones, in all four sections.
                exclamationMarkBeraterdaten.setImage(ResourceHelper.getResourceImage("OK.png"));

                lblHinweisBeraterdaten.ForeColor = Color.Black;
                // A new Font is built from the label's current font, so the style switches between
                // regular and underlined, and the family and size carry over.
                lblHinweisBeraterdaten.Font = new Font(lblHinweisBeraterdaten.Font, FontStyle.Regular);
            }
            else
            {
                // The image is set before the message is chosen. All failing cases share the same
                // icon and only the text differs.
                exclamationMarkBeraterdaten.setImage(ResourceHelper.getResourceImage("rotesAusrufezeichen.png"));

                if (!beraterdatenVollstaendig)
                {
                    lblHinweisBeraterdaten.Text = "Bitte fehlende Angaben ergänzen.";
                }
                else if (!beraterPlzGueltig)
                {
                    lblHinweisBeraterdaten.Text = "Bitte überpüfen Sie das Format der PLZ.";
                }
                else if (!beraterTelefonGueltig)
                {
                    lblHinweisBeraterdaten.Text = "Bitte überpüfen Sie das Format der Telefonnummer.";
                }
                else if (!beraterFaxGueltig)
                {
                    lblHinweisBeraterdaten.Text = "Bitte überpüfen Sie das Format der Faxnummer.";
                }
                else if (!beraterRegisternummerGueltig)
                {
                    lblHinweisBeraterdaten.Text = "Bitte überpüfen Sie das Format der Registernummer.";
                }

                // The Tag is set to "ignore" while the hint shows a problem and to an empty string
                // when the data is fine. The Tag is read by code outside this class.
                lblHinweisBeraterdaten.Tag = "ignore";
                // Red colour and underlining mark the label as a clickable problem. Clicking it
                // opens tab 0.
                lblHinweisBeraterdaten.ForeColor = Color.Red;
                lblHinweisBeraterdaten.Font = new Font(lblHinweisBeraterdaten.Font, FontStyle.Underline);
            }

            //#################
            //## Kundendaten ##
            //#################
            bool kundendatenVollstaendig = _szenario.checkKundendaten();
            // The client row passes only if the scenario reports complete client data and the
            // postcode in the text box has a valid German format. Street and town only have their
            // field markers above.
            if (kundendatenVollstaendig && kundenPlzGueltig)
            {
                exclamationMarkKundendaten.setImage(ResourceHelper.getResourceImage("OK.png"));
                lblHinweisKundendaten.Text = "Die Angaben wurden vollständig erfasst.";
                lblHinweisKundendaten.Tag = string.Empty;
                lblHinweisKundendaten.ForeColor = Color.Black;
                // The font is taken from lblHinweisBeraterdaten, not from this label. This only
                // keeps the look consistent while both labels share the same base font. The VI and
                // PA hints below do the same.
                lblHinweisKundendaten.Font = new Font(lblHinweisBeraterdaten.Font, FontStyle.Regular);
            }
            else
            {
                exclamationMarkKundendaten.setImage(ResourceHelper.getResourceImage("rotesAusrufezeichen.png"));

                if (!kundendatenVollstaendig)
                {
                    lblHinweisKundendaten.Text = "Bitte fehlende Angaben ergänzen.";
                }
                else if (!kundenPlzGueltig)
                {
                    lblHinweisKundendaten.Text = "Bitte überpüfen Sie das Format der PLZ.";
                }
                lblHinweisKundendaten.Tag = "ignore";
                lblHinweisKundendaten.ForeColor = Color.Red;
                // In the failing case this label builds its font from its own current font, not
                // from lblHinweisBeraterdaten.
                lblHinweisKundendaten.Font = new Font(lblHinweisKundendaten.Font, FontStyle.Underline);
            }

            //#######################
            //## Vertragsdaten VI  ##
            //#######################
            int vertragVI = _szenario.checkVertragsdaten(VIPA.VI);
            // checkVertragsdaten returns -1 when every contract is complete. Otherwise it returns
            // the zero-based index of the first incomplete contract, shown to the user as index +
            // 1 (index 0 becomes "Vertrag 1").
            if (vertragVI == -1 && vertragsGuelitg_VI[0] && vertragsGuelitg_VI[1] && vertragsGuelitg_VI[2])
            {
                // Passes only when no contract is incomplete and all three postcode flags are
                // true. Because empty slots keep their default of true, one valid contract is
                // enough.
                exclamationMarkVertragsdatenVI.setImage(ResourceHelper.getResourceImage("OK.png"));
                lblHinweisVetragsdatenVI.Text = "Die Angaben wurden vollständig erfasst.";
                lblHinweisVetragsdatenVI.Tag = string.Empty;
                lblHinweisVetragsdatenVI.ForeColor = Color.Black;
                lblHinweisVetragsdatenVI.Font = new Font(lblHinweisBeraterdaten.Font, FontStyle.Regular);
            }
            else
            {
                exclamationMarkVertragsdatenVI.setImage(ResourceHelper.getResourceImage("rotesAusrufezeichen.png"));

                // Missing data takes priority over postcode format. The format messages then name
                // the first contract, in order, whose postcode failed.
                if (vertragVI != -1)
                {
                    // Example: checkVertragsdaten returns 1, which builds "Bitte fehlende Angaben
                    // im Vertrag 2 ergänzen."
                    lblHinweisVetragsdatenVI.Text = "Bitte fehlende Angaben im Vertrag " + (vertragVI + 1) + " ergänzen.";
                }
                else if (!vertragsGuelitg_VI[0])
                {
                    lblHinweisVetragsdatenVI.Text = "Bitte überpüfen Sie das Format der PLZ in Vertrag 1.";
                }
                else if (!vertragsGuelitg_VI[1])
                {
                    lblHinweisVetragsdatenVI.Text = "Bitte überpüfen Sie das Format der PLZ in Vertrag 2.";
                }
                else if (!vertragsGuelitg_VI[2])
                {
                    lblHinweisVetragsdatenVI.Text = "Bitte überpüfen Sie das Format der PLZ in Vertrag 3.";
                }

                lblHinweisVetragsdatenVI.Tag = "ignore";
                lblHinweisVetragsdatenVI.ForeColor = Color.Red;
                lblHinweisVetragsdatenVI.Font = new Font(lblHinweisBeraterdaten.Font, FontStyle.Underline);
            }

            
            
            //#######################
            //## Vertragsdaten PA  ##
            //#######################
            if (_szenario.getPersonenDatenTORRAREL_PA() != null) { 

                // Only evaluated when a partner exists. Otherwise the partner row was already
                // hidden above, and its label keeps whatever state it had before.
                int vertragPA = _szenario.checkVertragsdaten(VIPA.PA);
                // Same rule as the applicant row, applied to the partner's flags and to
                // checkVertragsdaten with VIPA.PA.
                if (vertragPA == -1 && vertragsGuelitg_PA[0] && vertragsGuelitg_PA[1] && vertragsGuelitg_PA[2])
                {
                    exclamationMarkVertragsdatenPA.setImage(ResourceHelper.getResourceImage("OK.png"));
                    lblHinweisVetragsdatenPA.Text = "Die Angaben wurden vollständig erfasst.";
                    lblHinweisVetragsdatenPA.Tag = string.Empty;
                    lblHinweisVetragsdatenPA.ForeColor = Color.Black;
                    lblHinweisVetragsdatenPA.Font = new Font(lblHinweisBeraterdaten.Font, FontStyle.Regular);
                }
                else
                {
                    exclamationMarkVertragsdatenPA.setImage(ResourceHelper.getResourceImage("rotesAusrufezeichen.png"));

                    if (vertragPA != -1)
                    {
                        // Example: a return value of 0 names "Vertrag 1", the first partner
                        // contract.
                        lblHinweisVetragsdatenPA.Text = "Bitte fehlende Angaben im Vertrag " + (vertragPA + 1) + " ergänzen.";
                    }
                    else if (!vertragsGuelitg_PA[0])
                    {
                        lblHinweisVetragsdatenPA.Text = "Bitte überpüfen Sie das Format der PLZ in Vertrag 1.";
                    }
                    else if (!vertragsGuelitg_PA[1])
                    {
                        lblHinweisVetragsdatenPA.Text = "Bitte überpüfen Sie das Format der PLZ in Vertrag 2.";
                    }
                    else if (!vertragsGuelitg_PA[2])
                    {
                        lblHinweisVetragsdatenPA.Text = "Bitte überpüfen Sie das Format der PLZ in Vertrag 3.";
                    }
                    lblHinweisVetragsdatenPA.Tag = "ignore";
                    lblHinweisVetragsdatenPA.ForeColor = Color.Red;
                    lblHinweisVetragsdatenPA.Font = new Font(lblHinweisBeraterdaten.Font, FontStyle.Underline);
                }
            }
        }

        /// <summary>
        /// The four hint labels act as links. Each one opens the matching tab by its index: 0 for
        /// advisor, 1 for client, 2 for applicant contracts, 3 for partner contracts.
        /// </summary>
        private void lblHinweisBeraterdaten_Click(object sender, EventArgs e)
        {
            uTabUebersicht.SelectedTab = uTabUebersicht.Tabs[0];
        }

        /// <summary>
        /// Opens the client tab at position 1.
        /// </summary>
        private void lblHinweisKundendaten_Click(object sender, EventArgs e)
        {
            uTabUebersicht.SelectedTab = uTabUebersicht.Tabs[1];
        }

        private void lblHinweisVetragsdaten_Click(object sender, EventArgs e)
        {
            uTabUebersicht.SelectedTab = uTabUebersicht.Tabs[2];
        }

        private void lblHinweisVetragsdatenPA_Click(object sender, EventArgs e)
        {
            // This label sits inside pnlPA, which DataUpdated only shows when a partner exists, so
            // the click can only happen while tab 3 is visible.
            uTabUebersicht.SelectedTab = uTabUebersicht.Tabs[3];
        }

        /// <summary>
        /// The value is written to the model before DataUpdated, so the check reads the new
        /// address. DataUpdated then writes the model value back into the box.
        /// </summary>
        private void txtStrasseKunde_Validated(object sender, EventArgs e)
        {
            Kunde.getAdresse().setStrasse(txtStrasseKunde.Text);
            DataUpdated();
        }

        private void txtPLZKunde_Validated(object sender, EventArgs e)
        {
            // The postcode is stored even when its format is invalid. DataUpdated then flags it
            // with the marker and the client hint instead of rejecting it.
            Kunde.getAdresse().setPlz(txtPLZKunde.Text);
            DataUpdated();
        }

        private void txtOrtKunde_Validated(object sender, EventArgs e)
        {
            // Like the street and postcode handlers, this runs when the box loses focus after
            // validation, not on every keystroke.
            Kunde.getAdresse().setOrt(txtOrtKunde.Text);
            DataUpdated();
        }

        /// <summary>
        /// Disposes the designer container when called with disposing true, then lets the base
        /// class release the rest.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary>
        /// Builds the layout. Tab pages that are not selected start at -10000, -10000, and the tab
        /// control positions them when they are shown. The contract tabs get the keys "0" to "2"
        /// that DataUpdated looks up. The fourth outer tab has no key and is only reached by its
        /// position 3.
        /// </summary>
        private void InitializeComponent()
        {
            UltraTab ultraTab1 = new UltraTab();
            UltraTab ultraTab2 = new UltraTab();
            UltraTab ultraTab3 = new UltraTab();
            UltraTab ultraTab4 = new UltraTab();
            UltraTab ultraTab5 = new UltraTab();
            UltraTab ultraTab6 = new UltraTab();
            UltraTab ultraTab7 = new UltraTab();
            UltraTab ultraTab8 = new UltraTab();
            UltraTab ultraTab9 = new UltraTab();
            UltraTab ultraTab10 = new UltraTab();
            this.ultraTabPageControl4 = new UltraTabPageControl();
            this.vertragTORRAREL1 = new VertragTORRAREL();
            this.ultraTabPageControl5 = new UltraTabPageControl();
            this.vertragTORRAREL2 = new VertragTORRAREL();
            this.ultraTabPageControl6 = new UltraTabPageControl();
            this.vertragTORRAREL3 = new VertragTORRAREL();
            this.ultraTabPageControl8 = new UltraTabPageControl();
            this.vertragTORRAREL4 = new VertragTORRAREL();
            this.ultraTabPageControl9 = new UltraTabPageControl();
            this.vertragTORRAREL5 = new VertragTORRAREL();
            this.ultraTabPageControl10 = new UltraTabPageControl();
            this.vertragTORRAREL6 = new VertragTORRAREL();
            this.ultraTabPageControl1 = new UltraTabPageControl();
            this.ctrlBeraterdaten1 = new ctrlBeraterdaten();
            this.ultraTabPageControl2 = new UltraTabPageControl();
            this.grpEhepartner = new UltraGroupBox();
            this.ctrlKundendatenPA = new ctrlKundendaten();
            this.groupBox2 = new UltraGroupBox();
            this.ctrlKundendatenVI = new ctrlKundendaten();
            this.groupBox1 = new UltraGroupBox();
            this.panel6 = new UltraPanel();
            this.exclamationMarkStrasse = new ExclamationMark();
            this.label6 = new UltraLabel();
            this.txtStrasseKunde = new UltraTextEditor();
            this.panel7 = new UltraPanel();
            this.exclamationMarkPlz = new ExclamationMark();
            this.label7 = new UltraLabel();
            this.txtPLZKunde = new UltraTextEditor();
            this.panel8 = new UltraPanel();
            this.exclamationMarkOrt = new ExclamationMark();
            this.label9 = new UltraLabel();
            this.txtOrtKunde = new UltraTextEditor();
            this.ultraTabPageControl3 = new UltraTabPageControl();
            this.uTabCtrlVertraege_VI = new UltraTabControl();
            this.ultraTabSharedControlsPage2 = new UltraTabSharedControlsPage();
            this.ultraTabPageControl7 = new UltraTabPageControl();
            this.uTabCtrlVertraege_PA = new UltraTabControl();
            this.ultraTabSharedControlsPage3 = new UltraTabSharedControlsPage();
            this.uTabUebersicht = new UltraTabControl();
            this.ultraTabSharedControlsPage1 = new UltraTabSharedControlsPage();
            this.lblHinweisBeraterdaten = new UltraLabel();
            this.lblHinweisKundendaten = new UltraLabel();
            this.lblHinweisVetragsdatenVI = new UltraLabel();
            this.label1 = new UltraLabel();
            this.label8 = new UltraLabel();
            this.lblHinweisVertragVI = new UltraLabel();
            this.label2 = new UltraLabel();
            this.lblHinweisVetragsdatenPA = new UltraLabel();
            this.pnlPA = new UltraPanel();
            this.exclamationMarkVertragsdatenPA = new ExclamationMark();
            this.exclamationMarkVertragsdatenVI = new ExclamationMark();
            this.exclamationMarkKundendaten = new ExclamationMark();
            this.exclamationMarkBeraterdaten = new ExclamationMark();
            this.ultraTabPageControl4.SuspendLayout();
            this.ultraTabPageControl5.SuspendLayout();
            this.ultraTabPageControl6.SuspendLayout();
            this.ultraTabPageControl8.SuspendLayout();
            this.ultraTabPageControl9.SuspendLayout();
            this.ultraTabPageControl10.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            this.grpEhepartner.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.panel6.SuspendLayout();
            ((ISupportInitialize)(this.txtStrasseKunde)).BeginInit();
            this.panel7.SuspendLayout();
            ((ISupportInitialize)(this.txtPLZKunde)).BeginInit();
            this.panel8.SuspendLayout();
            ((ISupportInitialize)(this.txtOrtKunde)).BeginInit();
            this.ultraTabPageControl3.SuspendLayout();
            ((ISupportInitialize)(this.uTabCtrlVertraege_VI)).BeginInit();
            this.uTabCtrlVertraege_VI.SuspendLayout();
            this.ultraTabPageControl7.SuspendLayout();
            ((ISupportInitialize)(this.uTabCtrlVertraege_PA)).BeginInit();
            this.uTabCtrlVertraege_PA.SuspendLayout();
            ((ISupportInitialize)(this.uTabUebersicht)).BeginInit();
            this.uTabUebersicht.SuspendLayout();
            this.pnlPA.SuspendLayout();
            this.SuspendLayout();
            // 
            // ultraTabPageControl4
            // 
            this.ultraTabPageControl4.Controls.Add(this.vertragTORRAREL1);
            this.ultraTabPageControl4.Location = new Point(1, 23);
            this.ultraTabPageControl4.Name = "ultraTabPageControl4";
            this.ultraTabPageControl4.Size = new Size(786, 266);
            // 
            // vertragTORRAREL1
            // 
            this.vertragTORRAREL1.Location = new Point(3, 3);
            this.vertragTORRAREL1.Name = "vertragTORRAREL1";
            this.vertragTORRAREL1.Size = new Size(775, 259);
            this.vertragTORRAREL1.TabIndex = 0;
            // 
            // ultraTabPageControl5
            // 
            this.ultraTabPageControl5.Controls.Add(this.vertragTORRAREL2);
            this.ultraTabPageControl5.Location = new Point(-10000, -10000);
            this.ultraTabPageControl5.Name = "ultraTabPageControl5";
            this.ultraTabPageControl5.Size = new Size(786, 266);
            // 
            // vertragTORRAREL2
            // 
            this.vertragTORRAREL2.Location = new Point(3, 3);
            this.vertragTORRAREL2.Name = "vertragTORRAREL2";
            this.vertragTORRAREL2.Size = new Size(775, 259);
            this.vertragTORRAREL2.TabIndex = 1;
            // 
            // ultraTabPageControl6
            // 
            this.ultraTabPageControl6.Controls.Add(this.vertragTORRAREL3);
            this.ultraTabPageControl6.Location = new Point(-10000, -10000);
            this.ultraTabPageControl6.Name = "ultraTabPageControl6";
            this.ultraTabPageControl6.Size = new Size(786, 266);
            // 
            // vertragTORRAREL3
            // 
            this.vertragTORRAREL3.Location = new Point(3, 3);
            this.vertragTORRAREL3.Name = "vertragTORRAREL3";
            this.vertragTORRAREL3.Size = new Size(775, 259);
            this.vertragTORRAREL3.TabIndex = 1;
            // 
            // ultraTabPageControl8
            // 
            this.ultraTabPageControl8.Controls.Add(this.vertragTORRAREL4);
            this.ultraTabPageControl8.Location = new Point(1, 23);
            this.ultraTabPageControl8.Name = "ultraTabPageControl8";
            this.ultraTabPageControl8.Size = new Size(786, 266);
            // 
            // vertragTORRAREL4
            // 
            this.vertragTORRAREL4.Location = new Point(3, 3);
            this.vertragTORRAREL4.Name = "vertragTORRAREL4";
            this.vertragTORRAREL4.Size = new Size(775, 259);
            this.vertragTORRAREL4.TabIndex = 0;
            // 
            // ultraTabPageControl9
            // 
            this.ultraTabPageControl9.Controls.Add(this.vertragTORRAREL5);
            this.ultraTabPageControl9.Location = new Point(-10000, -10000);
            this.ultraTabPageControl9.Name = "ultraTabPageControl9";
            this.ultraTabPageControl9.Size = new Size(786, 266);
            // 
            // vertragTORRAREL5
            // 
            this.vertragTORRAREL5.Location = new Point(3, 3);
            this.vertragTORRAREL5.Name = "vertragTORRAREL5";
            this.vertragTORRAREL5.Size = new Size(775, 259);
            this.vertragTORRAREL5.TabIndex = 1;
            // 
            // ultraTabPageControl10
            // 
            this.ultraTabPageControl10.Controls.Add(this.vertragTORRAREL6);
            this.ultraTabPageControl10.Location = new Point(-10000, -10000);
            this.ultraTabPageControl10.Name = "ultraTabPageControl10";
            this.ultraTabPageControl10.Size = new Size(786, 266);
            // 
            // vertragTORRAREL6
            // 
            this.vertragTORRAREL6.Location = new Point(3, 3);
            this.vertragTORRAREL6.Name = "vertragTORRAREL6";
            this.vertragTORRAREL6.Size = new Size(775, 259);
            this.vertragTORRAREL6.TabIndex = 1;
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.ctrlBeraterdaten1);
            this.ultraTabPageControl1.Location = new Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new Size(801, 364);
            // 
            // ctrlBeraterdaten1
            // 
            this.ctrlBeraterdaten1.Location = new Point(3, 10);
            this.ctrlBeraterdaten1.Name = "ctrlBeraterdaten1";
            this.ctrlBeraterdaten1.Size = new Size(429, 351);
            this.ctrlBeraterdaten1.TabIndex = 178;
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.grpEhepartner);
            this.ultraTabPageControl2.Controls.Add(this.groupBox2);
            this.ultraTabPageControl2.Controls.Add(this.groupBox1);
            this.ultraTabPageControl2.Location = new Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new Size(801, 319);
            // 
            // grpEhepartner
            // 
            this.grpEhepartner.Controls.Add(this.ctrlKundendatenPA);
            this.grpEhepartner.Location = new Point(406, 3);
            this.grpEhepartner.Name = "grpEhepartner";
            this.grpEhepartner.Size = new Size(388, 137);
            this.grpEhepartner.TabIndex = 1;
            this.grpEhepartner.TabStop = false;
            this.grpEhepartner.Text = "Partner";
            // 
            // ctrlKundendatenPA
            // 
            this.ctrlKundendatenPA.Location = new Point(6, 19);
            this.ctrlKundendatenPA.Name = "ctrlKundendatenPA";
            this.ctrlKundendatenPA.Size = new Size(374, 107);
            this.ctrlKundendatenPA.TabIndex = 1;
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.ctrlKundendatenVI);
            this.groupBox2.Location = new Point(6, 3);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new Size(388, 137);
            this.groupBox2.TabIndex = 0;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Interessent";
            // 
            // ctrlKundendatenVI
            // 
            this.ctrlKundendatenVI.Location = new Point(6, 19);
            this.ctrlKundendatenVI.Name = "ctrlKundendatenVI";
            this.ctrlKundendatenVI.Size = new Size(374, 107);
            this.ctrlKundendatenVI.TabIndex = 0;
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.panel6);
            this.groupBox1.Controls.Add(this.panel7);
            this.groupBox1.Controls.Add(this.panel8);
            this.groupBox1.Location = new Point(6, 146);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new Size(388, 100);
            this.groupBox1.TabIndex = 2;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Adresse";
            // 
            // panel6
            // 
            this.panel6.ClientArea.Controls.Add(this.exclamationMarkStrasse);
            this.panel6.ClientArea.Controls.Add(this.label6);
            this.panel6.ClientArea.Controls.Add(this.txtStrasseKunde);
            this.panel6.Location = new Point(10, 16);
            this.panel6.Margin = new Padding(0, 0, 0, 4);
            this.panel6.Name = "panel6";
            this.panel6.Size = new Size(370, 22);
            this.panel6.TabIndex = 1;
            this.panel6.TabStop = true;
            // 
            // exclamationMarkStrasse
            // 
            this.exclamationMarkStrasse.Location = new Point(342, 2);
            this.exclamationMarkStrasse.Name = "exclamationMarkStrasse";
            this.exclamationMarkStrasse.Size = new Size(18, 18);
            this.exclamationMarkStrasse.TabIndex = 190;
            this.exclamationMarkStrasse.TabStop = false;
            // 
            // label6
            // 
            this.label6.Location = new Point(13, 0);
            this.label6.Margin = new Padding(0);
            this.label6.Name = "label6";
            this.label6.Size = new Size(114, 22);
            this.label6.TabIndex = 10;
            this.label6.Text = "Straße, Nr.";
            // 
            // txtStrasseKunde
            // 
            this.txtStrasseKunde.Location = new Point(141, 0);
            this.txtStrasseKunde.Margin = new Padding(0);
            this.txtStrasseKunde.Name = "txtStrasseKunde";
            this.txtStrasseKunde.Size = new Size(198, 20);
            this.txtStrasseKunde.TabIndex = 1;
            this.txtStrasseKunde.Tag = null;
            this.txtStrasseKunde.Validated += new EventHandler(this.txtStrasseKunde_Validated);
            // 
            // panel7
            // 
            this.panel7.ClientArea.Controls.Add(this.exclamationMarkPlz);
            this.panel7.ClientArea.Controls.Add(this.label7);
            this.panel7.ClientArea.Controls.Add(this.txtPLZKunde);
            this.panel7.Location = new Point(10, 42);
            this.panel7.Margin = new Padding(0, 0, 0, 4);
            this.panel7.Name = "panel7";
            this.panel7.Size = new Size(370, 22);
            this.panel7.TabIndex = 2;
            this.panel7.TabStop = true;
            // 
            // exclamationMarkPlz
            // 
            this.exclamationMarkPlz.Location = new Point(342, 2);
            this.exclamationMarkPlz.Name = "exclamationMarkPlz";
            this.exclamationMarkPlz.Size = new Size(18, 18);
            this.exclamationMarkPlz.TabIndex = 191;
            this.exclamationMarkPlz.TabStop = false;
            // 
            // label7
            // 
            this.label7.Location = new Point(13, 0);
            this.label7.Margin = new Padding(0);
            this.label7.Name = "label7";
            this.label7.Size = new Size(114, 22);
            this.label7.TabIndex = 13;
            this.label7.Text = "PLZ";
            // 
            // txtPLZKunde
            // 
            this.txtPLZKunde.Location = new Point(141, 0);
            this.txtPLZKunde.Margin = new Padding(0);
            this.txtPLZKunde.Name = "txtPLZKunde";
            this.txtPLZKunde.Size = new Size(198, 20);
            this.txtPLZKunde.TabIndex = 2;
            this.txtPLZKunde.Tag = null;
            this.txtPLZKunde.Validated += new EventHandler(this.txtPLZKunde_Validated);
            // 
            // panel8
            // 
            this.panel8.ClientArea.Controls.Add(this.exclamationMarkOrt);
            this.panel8.ClientArea.Controls.Add(this.label9);
            this.panel8.ClientArea.Controls.Add(this.txtOrtKunde);
            this.panel8.Location = new Point(10, 68);
            this.panel8.Margin = new Padding(0, 0, 0, 4);
            this.panel8.Name = "panel8";
            this.panel8.Size = new Size(370, 22);
            this.panel8.TabIndex = 3;
            this.panel8.TabStop = true;
            // 
            // exclamationMarkOrt
            // 
            this.exclamationMarkOrt.Location = new Point(342, 2);
            this.exclamationMarkOrt.Name = "exclamationMarkOrt";
            this.exclamationMarkOrt.Size = new Size(18, 18);
            this.exclamationMarkOrt.TabIndex = 192;
            this.exclamationMarkOrt.TabStop = false;
            // 
            // label9
            // 
            this.label9.Location = new Point(13, 0);
            this.label9.Margin = new Padding(0);
            this.label9.Name = "label9";
            this.label9.Size = new Size(114, 22);
            this.label9.TabIndex = 17;
            this.label9.Text = "Ort";
            // 
            // txtOrtKunde
            // 
            this.txtOrtKunde.Location = new Point(141, 0);
            this.txtOrtKunde.Margin = new Padding(0);
            this.txtOrtKunde.Name = "txtOrtKunde";
            this.txtOrtKunde.Size = new Size(198, 20);
            this.txtOrtKunde.TabIndex = 3;
            this.txtOrtKunde.Tag = null;
            this.txtOrtKunde.Validated += new EventHandler(this.txtOrtKunde_Validated);
            // 
            // ultraTabPageControl3
            // 
            this.ultraTabPageControl3.Controls.Add(this.uTabCtrlVertraege_VI);
            this.ultraTabPageControl3.Location = new Point(-10000, -10000);
            this.ultraTabPageControl3.Name = "ultraTabPageControl3";
            this.ultraTabPageControl3.Size = new Size(801, 319);
            // 
            // uTabCtrlVertraege_VI
            // 
            this.uTabCtrlVertraege_VI.Controls.Add(this.ultraTabSharedControlsPage2);
            this.uTabCtrlVertraege_VI.Controls.Add(this.ultraTabPageControl4);
            this.uTabCtrlVertraege_VI.Controls.Add(this.ultraTabPageControl5);
            this.uTabCtrlVertraege_VI.Controls.Add(this.ultraTabPageControl6);
            this.uTabCtrlVertraege_VI.Location = new Point(3, 3);
            this.uTabCtrlVertraege_VI.Name = "uTabCtrlVertraege_VI";
            this.uTabCtrlVertraege_VI.SharedControlsPage = this.ultraTabSharedControlsPage2;
            this.uTabCtrlVertraege_VI.Size = new Size(790, 292);
            this.uTabCtrlVertraege_VI.TabIndex = 4;
            ultraTab1.Key = "0";
            ultraTab1.TabPage = this.ultraTabPageControl4;
            ultraTab1.Text = "Vertrag 1";
            ultraTab2.Key = "1";
            ultraTab2.TabPage = this.ultraTabPageControl5;
            ultraTab2.Text = "Vertrag 2";
            ultraTab3.Key = "2";
            ultraTab3.TabPage = this.ultraTabPageControl6;
            ultraTab3.Text = "Vertrag 3";
            this.uTabCtrlVertraege_VI.Tabs.AddRange(new UltraTab[] { ultraTab1, ultraTab2, ultraTab3 });
            // 
            // ultraTabSharedControlsPage2
            // 
            this.ultraTabSharedControlsPage2.Location = new Point(-10000, -10000);
            this.ultraTabSharedControlsPage2.Name = "ultraTabSharedControlsPage2";
            this.ultraTabSharedControlsPage2.Size = new Size(786, 266);
            // 
            // ultraTabPageControl7
            // 
            this.ultraTabPageControl7.Controls.Add(this.uTabCtrlVertraege_PA);
            this.ultraTabPageControl7.Location = new Point(-10000, -10000);
            this.ultraTabPageControl7.Name = "ultraTabPageControl7";
            this.ultraTabPageControl7.Size = new Size(801, 319);
            // 
            // uTabCtrlVertraege_PA
            // 
            this.uTabCtrlVertraege_PA.Controls.Add(this.ultraTabSharedControlsPage3);
            this.uTabCtrlVertraege_PA.Controls.Add(this.ultraTabPageControl8);
            this.uTabCtrlVertraege_PA.Controls.Add(this.ultraTabPageControl9);
            this.uTabCtrlVertraege_PA.Controls.Add(this.ultraTabPageControl10);
            this.uTabCtrlVertraege_PA.Location = new Point(3, 3);
            this.uTabCtrlVertraege_PA.Name = "uTabCtrlVertraege_PA";
            this.uTabCtrlVertraege_PA.SharedControlsPage = this.ultraTabSharedControlsPage3;
            this.uTabCtrlVertraege_PA.Size = new Size(790, 292);
            this.uTabCtrlVertraege_PA.TabIndex = 181;
            ultraTab4.Key = "0";
            ultraTab4.TabPage = this.ultraTabPageControl8;
            ultraTab4.Text = "Vertrag 1";
            ultraTab5.Key = "1";
            ultraTab5.TabPage = this.ultraTabPageControl9;
            ultraTab5.Text = "Vertrag 2";
            ultraTab6.Key = "2";
            ultraTab6.TabPage = this.ultraTabPageControl10;
            ultraTab6.Text = "Vertrag 3";
            this.uTabCtrlVertraege_PA.Tabs.AddRange(new UltraTab[] { ultraTab4, ultraTab5, ultraTab6 });
            // 
            // ultraTabSharedControlsPage3
            // 
            this.ultraTabSharedControlsPage3.Location = new Point(-10000, -10000);
            this.ultraTabSharedControlsPage3.Name = "ultraTabSharedControlsPage3";
            this.ultraTabSharedControlsPage3.Size = new Size(786, 266);
            // 
            // uTabUebersicht
            // 
            this.uTabUebersicht.Controls.Add(this.ultraTabSharedControlsPage1);
            this.uTabUebersicht.Controls.Add(this.ultraTabPageControl1);
            this.uTabUebersicht.Controls.Add(this.ultraTabPageControl2);
            this.uTabUebersicht.Controls.Add(this.ultraTabPageControl3);
            this.uTabUebersicht.Controls.Add(this.ultraTabPageControl7);
            this.uTabUebersicht.Location = new Point(10, 3);
            this.uTabUebersicht.Name = "uTabUebersicht";
            this.uTabUebersicht.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.uTabUebersicht.Size = new Size(805, 390);
            this.uTabUebersicht.TabIndex = 4;
            ultraTab7.Key = "0";
            ultraTab7.TabPage = this.ultraTabPageControl1;
            ultraTab7.Text = "Beraterdaten";
            ultraTab8.Key = "1";
            ultraTab8.TabPage = this.ultraTabPageControl2;
            ultraTab8.Text = "Kundendaten";
            ultraTab9.Key = "2";
            ultraTab9.TabPage = this.ultraTabPageControl3;
            ultraTab9.Text = "Vertragsdaten - Interessent";
            ultraTab10.TabPage = this.ultraTabPageControl7;
            ultraTab10.Text = "Vertragsdaten - Partner";
            this.uTabUebersicht.Tabs.AddRange(new UltraTab[] { ultraTab7, ultraTab8, ultraTab9, ultraTab10 });
            this.uTabUebersicht.TabStop = false;
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new Size(801, 364);
            // 
            // lblHinweisBeraterdaten
            // 
            this.lblHinweisBeraterdaten.Cursor = Cursors.Hand;
            this.lblHinweisBeraterdaten.Location = new Point(230, 396);
            this.lblHinweisBeraterdaten.Name = "lblHinweisBeraterdaten";
            this.lblHinweisBeraterdaten.Size = new Size(584, 22);
            this.lblHinweisBeraterdaten.TabIndex = 5;
            this.lblHinweisBeraterdaten.Text = "Die Angaben wurden vollständig erfasst.";
            this.lblHinweisBeraterdaten.Click += new EventHandler(this.lblHinweisBeraterdaten_Click);
            // 
            // lblHinweisKundendaten
            // 
            this.lblHinweisKundendaten.Cursor = Cursors.Hand;
            this.lblHinweisKundendaten.Location = new Point(230, 432);
            this.lblHinweisKundendaten.Name = "lblHinweisKundendaten";
            this.lblHinweisKundendaten.Size = new Size(584, 22);
            this.lblHinweisKundendaten.TabIndex = 6;
            this.lblHinweisKundendaten.Text = "Die Angaben wurden vollständig erfasst.";
            this.lblHinweisKundendaten.Click += new EventHandler(this.lblHinweisKundendaten_Click);
            // 
            // lblHinweisVetragsdatenVI
            // 
            this.lblHinweisVetragsdatenVI.Cursor = Cursors.Hand;
            this.lblHinweisVetragsdatenVI.Location = new Point(230, 468);
            this.lblHinweisVetragsdatenVI.Name = "lblHinweisVetragsdatenVI";
            this.lblHinweisVetragsdatenVI.Size = new Size(584, 22);
            this.lblHinweisVetragsdatenVI.TabIndex = 7;
            this.lblHinweisVetragsdatenVI.Text = "Die Angaben wurden vollständig erfasst.";
            this.lblHinweisVetragsdatenVI.Click += new EventHandler(this.lblHinweisVetragsdaten_Click);
            // 
            // label1
            // 
            this.label1.Location = new Point(12, 396);
            this.label1.Name = "label1";
            this.label1.Size = new Size(112, 22);
            this.label1.TabIndex = 8;
            this.label1.Text = "Beraterdaten:";
            // 
            // label8
            // 
            this.label8.Location = new Point(12, 432);
            this.label8.Name = "label8";
            this.label8.Size = new Size(112, 22);
            this.label8.TabIndex = 9;
            this.label8.Text = "Kundendaten:";
            // 
            // lblHinweisVertragVI
            // 
            this.lblHinweisVertragVI.Location = new Point(12, 468);
            this.lblHinweisVertragVI.Name = "lblHinweisVertragVI";
            this.lblHinweisVertragVI.Size = new Size(188, 22);
            this.lblHinweisVertragVI.TabIndex = 10;
            this.lblHinweisVertragVI.Text = "Vertragsdaten Interessent:";
            // 
            // label2
            // 
            this.label2.Location = new Point(0, 0);
            this.label2.Name = "label2";
            this.label2.Size = new Size(188, 22);
            this.label2.TabIndex = 15;
            this.label2.Text = "Vertragsdaten Partner:";
            // 
            // lblHinweisVetragsdatenPA
            // 
            this.lblHinweisVetragsdatenPA.Cursor = Cursors.Hand;
            this.lblHinweisVetragsdatenPA.Location = new Point(218, 0);
            this.lblHinweisVetragsdatenPA.Name = "lblHinweisVetragsdatenPA";
            this.lblHinweisVetragsdatenPA.Size = new Size(580, 22);
            this.lblHinweisVetragsdatenPA.TabIndex = 14;
            this.lblHinweisVetragsdatenPA.Text = "Die Angaben wurden vollständig erfasst.";
            this.lblHinweisVetragsdatenPA.Click += new EventHandler(this.lblHinweisVetragsdatenPA_Click);
            // 
            // pnlPA
            // 
            this.pnlPA.ClientArea.Controls.Add(this.label2);
            this.pnlPA.ClientArea.Controls.Add(this.exclamationMarkVertragsdatenPA);
            this.pnlPA.ClientArea.Controls.Add(this.lblHinweisVetragsdatenPA);
            this.pnlPA.Location = new Point(12, 504);
            this.pnlPA.Name = "pnlPA";
            this.pnlPA.Size = new Size(801, 22);
            this.pnlPA.TabIndex = 17;
            // 
            // exclamationMarkVertragsdatenPA
            // 
            this.exclamationMarkVertragsdatenPA.Location = new Point(194, 3);
            this.exclamationMarkVertragsdatenPA.Name = "exclamationMarkVertragsdatenPA";
            this.exclamationMarkVertragsdatenPA.Size = new Size(18, 18);
            this.exclamationMarkVertragsdatenPA.TabIndex = 16;
            this.exclamationMarkVertragsdatenPA.TabStop = false;
            // 
            // exclamationMarkVertragsdatenVI
            // 
            this.exclamationMarkVertragsdatenVI.Location = new Point(206, 471);
            this.exclamationMarkVertragsdatenVI.Name = "exclamationMarkVertragsdatenVI";
            this.exclamationMarkVertragsdatenVI.Size = new Size(18, 18);
            this.exclamationMarkVertragsdatenVI.TabIndex = 13;
            this.exclamationMarkVertragsdatenVI.TabStop = false;
            // 
            // exclamationMarkKundendaten
            // 
            this.exclamationMarkKundendaten.Location = new Point(206, 435);
            this.exclamationMarkKundendaten.Name = "exclamationMarkKundendaten";
            this.exclamationMarkKundendaten.Size = new Size(18, 18);
            this.exclamationMarkKundendaten.TabIndex = 12;
            this.exclamationMarkKundendaten.TabStop = false;
            // 
            // exclamationMarkBeraterdaten
            // 
            this.exclamationMarkBeraterdaten.Location = new Point(206, 399);
            this.exclamationMarkBeraterdaten.Name = "exclamationMarkBeraterdaten";
            this.exclamationMarkBeraterdaten.Size = new Size(18, 18);
            this.exclamationMarkBeraterdaten.TabIndex = 11;
            this.exclamationMarkBeraterdaten.TabStop = false;
            // 
            // Uebersicht
            // 
            this.AutoScaleMode = AutoScaleMode.None;
            this.Controls.Add(this.pnlPA);
            this.Controls.Add(this.exclamationMarkVertragsdatenVI);
            this.Controls.Add(this.exclamationMarkKundendaten);
            this.Controls.Add(this.exclamationMarkBeraterdaten);
            this.Controls.Add(this.lblHinweisVertragVI);
            this.Controls.Add(this.label8);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.lblHinweisVetragsdatenVI);
            this.Controls.Add(this.lblHinweisKundendaten);
            this.Controls.Add(this.lblHinweisBeraterdaten);
            this.Controls.Add(this.uTabUebersicht);
            this.Name = "Uebersicht";
            this.Size = new Size(838, 574);
            this.ultraTabPageControl4.ResumeLayout(false);
            this.ultraTabPageControl5.ResumeLayout(false);
            this.ultraTabPageControl6.ResumeLayout(false);
            this.ultraTabPageControl8.ResumeLayout(false);
            this.ultraTabPageControl9.ResumeLayout(false);
            this.ultraTabPageControl10.ResumeLayout(false);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ultraTabPageControl2.ResumeLayout(false);
            this.grpEhepartner.ResumeLayout(false);
            this.groupBox2.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            ((ISupportInitialize)(this.txtStrasseKunde)).EndInit();
            this.panel7.ResumeLayout(false);
            ((ISupportInitialize)(this.txtPLZKunde)).EndInit();
            this.panel8.ResumeLayout(false);
            ((ISupportInitialize)(this.txtOrtKunde)).EndInit();
            this.ultraTabPageControl3.ResumeLayout(false);
            ((ISupportInitialize)(this.uTabCtrlVertraege_VI)).EndInit();
            this.uTabCtrlVertraege_VI.ResumeLayout(false);
            this.ultraTabPageControl7.ResumeLayout(false);
            ((ISupportInitialize)(this.uTabCtrlVertraege_PA)).EndInit();
            this.uTabCtrlVertraege_PA.ResumeLayout(false);
            ((ISupportInitialize)(this.uTabUebersicht)).EndInit();
            this.uTabUebersicht.ResumeLayout(false);
            this.pnlPA.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion
    }
}
