/*
 * Builds the form in InitializeComponent, then fills the country, nationality and salutation
 * combos from application-context parameters. setData(kunde, vipa) must run before the check-box
 * handler or saveData, because it stores the vipa value and the bankverbindung object that both of
 * them read. While loading, the updating flag keeps the check-box handler from touching the model.
 * After loading, a user toggle rewrites the holder fields and can blank them in the model at once.
 * saveData copies the controls back into the model and ends with Kunde.doDataChangedEvent.
 * setBankdatenFromKunde and saveData read the Kunde member, while setData reads its kunde
 * argument.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using EvraRia.Collection;
using Common_UI.ApplicationImplementation.Base;
using Common_Core.ApplicationContext;
using Common_Core.Model.Kundendaten;
using Common_Base.Application;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Util;
using Common_UI.Util;

namespace Common_UI.CustomControls
{
 
    /// <summary>
    /// Edits a client's address, contact data, notes and bank details. setData fills the controls
    /// from the model and saveData writes them back. Country and nationality rows appear only when
    /// the application context supplies their lists.
    /// </summary>
    public class AdressdatenUndBankdaten : UIBasisControl
    {
        /// <summary>
        /// Country list from the context parameter "CountryList", or null when it is absent. A null
        /// or empty list makes setData and both setBankdaten methods skip every country selection.
        /// </summary>
        private List<string> laender;
        /// <summary>
        /// Raw nationality list, duplicates included. It is used only for Contains checks in
        /// setData, while the combo shows a de-duplicated copy.
        /// </summary>
        private List<string> nationalitaeten;
        /// <summary>
        /// True only while setData is running. It is the guard that checkBox1_CheckedChanged and a
        /// nested setData call test before doing anything.
        /// </summary>
        private bool updating;
        /// <summary>
        /// Set only by setData. It is read and written by the check-box handler, clearBankdaten and
        /// saveData, so those need setData to have run first, or they dereference null.
        /// </summary>
        private IBankverbindung bankverbindung;
        /// <summary>
        /// Stored by setData. saveData reads it to decide whether address and contact fields are
        /// written and whose birth country and nationality are set.
        /// </summary>
        private VIPA vipa;
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.Misc.UltraLabel label10;
        private Infragistics.Win.Misc.UltraLabel label9;
        private System.Windows.Forms.RichTextBox rtbNotiz;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label1;
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbNationalitaet;
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbGeburtsland;
        private Infragistics.Win.Misc.UltraGroupBox groupBox2;
        private Infragistics.Win.Misc.UltraLabel label18;
        private Infragistics.Win.Misc.UltraLabel label20;
        private Infragistics.Win.Misc.UltraLabel label11;
        private Infragistics.Win.Misc.UltraLabel label13;
        private Infragistics.Win.Misc.UltraLabel label14;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAbweichenderKontoinhaber;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtKontoinhaber;
        protected Infragistics.Win.Misc.UltraLabel lblVorname;
        private Infragistics.Win.Misc.UltraGroupBox groupBox3;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtEmail;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtFax;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtTelefon2;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtTelefon1;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtORT;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtPLZ;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtStrasse;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtBankBankname;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtBankBIC;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtBankIBAN;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtBankOrt;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtBankPLZ;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtBankStrasse;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Infragistics.Win.Misc.UltraPanel panel4;
        private Infragistics.Win.Misc.UltraPanel panel3;
        private Infragistics.Win.Misc.UltraPanel panel10;
        private Infragistics.Win.Misc.UltraPanel panel9;
        private Infragistics.Win.Misc.UltraPanel panel8;
        private Infragistics.Win.Misc.UltraPanel panel7;
        private Infragistics.Win.Misc.UltraPanel pnlNationalitaet;
        private Infragistics.Win.Misc.UltraPanel pnlGeburtsland;
        private Infragistics.Win.Misc.UltraPanel panel20;
        private Infragistics.Win.Misc.UltraPanel panel19;
        private Infragistics.Win.Misc.UltraPanel panel18;
        private Infragistics.Win.Misc.UltraPanel panel16;
        private Infragistics.Win.Misc.UltraPanel panel15;
        private Infragistics.Win.Misc.UltraPanel panel14;
        private Infragistics.Win.Misc.UltraPanel panel12;
        private Infragistics.Win.Misc.UltraPanel panel11;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtHausnummer;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtBankHausnr;
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbBankAnrede;
        protected Infragistics.Win.Misc.UltraLabel label15;
        private Infragistics.Win.Misc.UltraPanel pnlLand;
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbLand;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Common_UI.ButtonControls.InfoButton infoLand;
        private Infragistics.Win.Misc.UltraPanel pnlBankLand;
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbLandBank;
        private Infragistics.Win.Misc.UltraLabel label12;

        public AdressdatenUndBankdaten()
        {
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();

            // Must follow InitializeComponent, since it adds items to combos and sets limits on
            // editors that InitializeComponent creates.
            CustomInitialization();
            registerKeyEventHandler(this);
        }

        /// <summary>
        /// Fills the combo boxes from context parameters. When there is no application context, for
        /// example in the designer, the lists stay null and every list-dependent step later is
        /// skipped. A parameter that is missing or is not a List&lt;string&gt; hides its rows.
        /// </summary>
        private void CustomInitialization()
        {
            if (AppContextProvider.getApplicationContext() != null)
            {
                IAppContextData coreAppContext = AppContextProvider.getApplicationContext() as IAppContextData;

                // Each list is read as its own parameter, so countries and nationalities can be
                // present or hidden independently of each other.
                object genericCountries = coreAppContext.getGenericParameter("CountryList");
                if (genericCountries != null && genericCountries is List<string>)
                {
                    // The cast keeps a reference to the list object the context returned, so later
                    // Contains checks run against that same object.
                    laender = genericCountries as List<string>;
                    foreach (string s in laender)
                    {
                        // All three combos receive the same entries in the same order, so index 0,
                        // the fallback used in setData and both setBankdaten methods, is the same
                        // first country in each.
                        cbGeburtsland.Items.Add(s);
                        cbLand.Items.Add(s);
                        cbLandBank.Items.Add(s);
                    }
                }
                else
                {
                    pnlGeburtsland.Visible = false;
                    pnlLand.Visible = false;
                    pnlBankLand.Visible = false;
                }

                // Same pattern as the countries: a missing parameter or a wrong type hides only
                // the nationality row.
                object genericNationalitaeten = coreAppContext.getGenericParameter("NationalityList");
                if (genericNationalitaeten != null && genericNationalitaeten is List<string>)
                {
                    nationalitaeten = genericNationalitaeten as List<string>;

                    //first remove duplicates
                    List<string> distinctNats = new List<string>( );

                    // Keeps the first occurrence of each entry in its original order, for example
                    // "A", "B", "A" becomes "A", "B". Contains makes this quadratic in the list
                    // length.
                    foreach( string s in nationalitaeten )
                        if( !distinctNats.Contains( s ) ) distinctNats.Add( s );

                    // Unlike the country combos, which get Items.Add, this combo is bound through
                    // DataSource to the de-duplicated copy.
                    cbNationalitaet.DataSource = distinctNats;
                }
                else
                {
                    pnlNationalitaet.Visible = false;
                }

                EvraRia.Collection.Interfaces.IListJN<KeyValuePairJN<Enum, string>> anreden = EnumTextPairProvider.getAvailableEnumsWithText(typeof(Anrede));
                foreach (KeyValuePairJN<Enum, string> anrede in anreden)
                {
                    // Only the display text of each pair is added, so the salutation is stored and
                    // selected as text, not as the enum value.
                    cbBankAnrede.Items.Add(anrede.Value);
                }
                // "Firma" is added after the salutation texts, so index 0 is always the first
                // salutation text whenever the enum provides any.
                cbBankAnrede.Items.Add("Firma");


                // The client and bank postal code fields share the same length limit from the
                // context.
                txtPLZ.MaxLength = coreAppContext.getMaxLengthForString("PLZ");
                txtBankPLZ.MaxLength = coreAppContext.getMaxLengthForString("PLZ");
            }
        }
        /// <summary>
        /// Runs only for user clicks, because setData raises updating while it sets the check box.
        /// Checking the box first blanks the holder fields in the model and then shows them, so the
        /// user starts from empty fields with the bank country set to "Deutschland". Unchecking
        /// shows the client's own name and address again.
        /// </summary>
        private void checkBox1_CheckedChanged(object sender, System.EventArgs e)
        {
            if (updating)
                return;

            if (chkAbweichenderKontoinhaber.Checked)
            {
                // clearBankdaten runs first, so the fields then show blanks. The bank country
                // shows "Deutschland" if the country list contains it, otherwise the list's first
                // entry.
                clearBankdaten();
                setBankdatenFromBankverbindung();
            }
            else
                setBankdatenFromKunde();
            // Runs after the values are set in both branches, so the editable state always follows
            // the new check state.
            setFieldStatesBankdaten();
        }

        /// <summary>
        /// The holder name, address, salutation and country become editable only while the check
        /// box is checked. IBAN, BIC and bank name stay editable in both cases.
        /// </summary>
        private void setFieldStatesBankdaten()
        {
            txtKontoinhaber.ReadOnly = !chkAbweichenderKontoinhaber.Checked;
            txtBankStrasse.ReadOnly = !chkAbweichenderKontoinhaber.Checked;
            txtBankHausnr.ReadOnly = !chkAbweichenderKontoinhaber.Checked;
            txtBankPLZ.ReadOnly = !chkAbweichenderKontoinhaber.Checked;
            txtBankOrt.ReadOnly = !chkAbweichenderKontoinhaber.Checked;
            cbBankAnrede.Enabled = chkAbweichenderKontoinhaber.Checked;
            cbLandBank.Enabled = chkAbweichenderKontoinhaber.Checked;
        }

        /// <summary>
        /// Loads the controls from the given client. The updating flag is raised for the whole load
        /// because setting chkAbweichenderKontoinhaber.Checked fires checkBox1_CheckedChanged.
        /// Without the flag, loading would clear the stored account holder and address through
        /// clearBankdaten. A nested call during a load returns at once and does nothing.
        /// </summary>
        internal void setData(Kunde kunde, VIPA vipa)
        {
            if (updating)
                return;

            // Stored before anything else, because setBankdatenFromKunde and saveData read this
            // field, not the argument.
            this.vipa = vipa;
            // Raised before any control is set, so change events fired by the assignments below
            // are ignored by the check-box handler.
            updating = true;

            #region add databinding for laender and nationalitaeten

            // A stored country that is not in the list falls back to the first entry. Saving then
            // writes that first entry into the model.
            if (laender != null && laender.Count > 0)
            {
                string geburtsland = kunde.getPerson( vipa ).getGeburtsland( );
                string land = kunde.getAdresse().getLand();

                // Example: a stored birth country "X" that is absent from the list makes the combo
                // show entry 0. The next saveData then writes entry 0 back.
                if (laender.Contains(geburtsland))   
                    cbGeburtsland.Value = geburtsland;
                else
                    cbGeburtsland.SelectedIndex = 0;

                if (laender.Contains(land))
                    cbLand.Value = land;
                else
                    cbLand.SelectedIndex = 0;
            }

            if (nationalitaeten != null && nationalitaeten.Count > 0)
            {
                // Looks up the person selected by vipa, the same person saveData later writes the
                // nationality to.
                string nationalitaet = kunde.getPerson( vipa ).getNationalitaet();
                if (nationalitaeten.Contains(nationalitaet))
                    cbNationalitaet.Value = nationalitaet;
                else
                    cbNationalitaet.SelectedIndex = 0;
            }
            #endregion

            #region Present the data
            // The client's own address, contact and note values come from the kunde argument, not
            // from the Kunde member.
            txtStrasse.Value = kunde.getAdresse().getStrasse();
            txtHausnummer.Value = kunde.getAdresse().getHausnummer();
            txtPLZ.Value = kunde.getAdresse().getPlz();
            txtORT.Value = kunde.getAdresse().getOrt();
            txtTelefon1.Value = kunde.getKontaktdaten().getTelefon1();
            txtTelefon2.Value = kunde.getKontaktdaten().getTelefon2();
            txtFax.Value = kunde.getKontaktdaten().getFax();
            txtEmail.Value = kunde.getKontaktdaten().getEmail();
            rtbNotiz.Text = kunde.getNotiz();
            // For VIPA.VPa the bank data comes from getInteressent. For every other value it comes
            // from getEhegatte, and the client's address and contact fields are made read-only.
            if (vipa == VIPA.VPa)
                bankverbindung = kunde.getInteressent().getBankverbindung();
            else
            {
                txtStrasse.ReadOnly = true;
                txtPLZ.ReadOnly = true;
                txtORT.ReadOnly = true;
                txtHausnummer.ReadOnly = true;
                txtTelefon1.ReadOnly = true;
                txtTelefon2.ReadOnly = true;
                txtFax.ReadOnly = true;
                txtEmail.ReadOnly = true;
                rtbNotiz.ReadOnly = true;
                bankverbindung = kunde.getEhegatte().getBankverbindung();
            }

            // bankverbindung must be assigned above before this point, because every bank field
            // and both setBankdaten methods read it.
            txtBankBIC.Value = bankverbindung.getBic();
            txtBankIBAN.Value = bankverbindung.getIban();
            txtBankBankname.Value = bankverbindung.getBankName();
            // Setting Checked can raise CheckedChanged. The handler returns at once because
            // updating is still true, so the model is not cleared.
            chkAbweichenderKontoinhaber.Checked = bankverbindung.isAbweichenderKontoinhaber();
            #endregion

            // Since the handler was suppressed, the holder fields are filled here explicitly from
            // the stored holder or from the client.
            if (chkAbweichenderKontoinhaber.Checked)
                setBankdatenFromBankverbindung();
            else
                setBankdatenFromKunde();
            setFieldStatesBankdaten();
            // Lowered only at the end, so from here on check-box toggles are treated as user
            // actions again.
            updating = false;
        }

        /// <summary>
        /// Shows the stored holder data. A salutation that is empty or only blanks selects the
        /// first entry instead.
        /// </summary>
        private void setBankdatenFromBankverbindung()
        {
            // Reads the stored holder values without changing them, so an unchecked-then-checked
            // sequence shows whatever clearBankdaten left in the model.
            txtKontoinhaber.Value = bankverbindung.getKontoinhaber();
            txtBankOrt.Value = bankverbindung.getAdresse().getOrt();
            txtBankPLZ.Value = bankverbindung.getAdresse().getPlz();
            txtBankStrasse.Value = bankverbindung.getAdresse().getStrasse();
            txtBankHausnr.Value = bankverbindung.getAdresse().getHausnummer();
            if (bankverbindung.getAnrede().Trim().Length > 0)
                cbBankAnrede.Value = bankverbindung.getAnrede();
            else
                cbBankAnrede.SelectedIndex = 0;

            // Same fallback as in setData: a country missing from the list selects entry 0, and no
            // list means the combo is left untouched.
            if (laender != null && laender.Count > 0)
            {
                string land = bankverbindung.getAdresse().getLand();
                if (laender.Contains(land))
                    cbLandBank.Value = land;
                else
                    cbLandBank.SelectedIndex = 0;
            }
        }

        /// <summary>
        /// Shows the client's own data as the account holder. The name is first name, a space, then
        /// last name, for example "Anna" and "Muster" give "Anna Muster".
        /// </summary>
        private void setBankdatenFromKunde()
        {
            txtKontoinhaber.Value = Kunde.getPerson(vipa).getVorname() + " " + Kunde.getPerson(vipa).getName();
            txtBankOrt.Value = Kunde.getAdresse().getOrt();
            txtBankPLZ.Value = Kunde.getAdresse().getPlz();
            txtBankStrasse.Value = Kunde.getAdresse().getStrasse();
            txtBankHausnr.Value = Kunde.getAdresse().getHausnummer();
            // Sets the combo to the person's salutation value. Only items added in
            // CustomInitialization can be selected.
            cbBankAnrede.Value = Kunde.getPerson(vipa).getAnrede();
            if (laender != null && laender.Count > 0)
            {
                string land = Kunde.getAdresse().getLand();
                if (laender.Contains(land))
                    cbLandBank.Value = land;
                else
                    cbLandBank.SelectedIndex = 0;
            }
        }

        /// <summary>
        /// Resets the holder name, salutation and bank address in the model itself, not only in the
        /// controls, and sets the bank country back to "Deutschland". saveData calls this whenever
        /// the box is unchecked, so no separate holder data is kept unless the box is checked.
        /// </summary>
        private void clearBankdaten()
        {
            // Writes the model directly. Unlike the other bank methods, it does not change any
            // control.
            IAdresse bankadresse = bankverbindung.getAdresse();
            bankverbindung.setKontoinhaber(string.Empty);
            bankverbindung.setAnrede(string.Empty);
            bankadresse.setOrt(string.Empty);
            bankadresse.setPlz(string.Empty);
            bankadresse.setStrasse(string.Empty);
            bankadresse.setHausnummer(string.Empty);
            // The country is reset to this fixed value and not to an empty string. This differs
            // from the other cleared fields.
            bankadresse.setLand("Deutschland");
        }

        /// <summary>
        /// Writes the controls back to the model and then raises the data-changed event, so
        /// listeners only ever see the finished state. For any vipa other than VIPA.VPa, the
        /// address, contact and note fields are read-only and are not written back. Country, birth
        /// country and nationality are still written in that case.
        /// </summary>
        internal void saveData()
        {
            #region Save The Data back to the Model
            // Uses the vipa stored by the last setData call. For other values, the read-only
            // client fields are skipped entirely.
            if (vipa == VIPA.VPa)
            {
                Kunde.getAdresse().setStrasse(txtStrasse.Text);
                Kunde.getAdresse().setHausnummer(txtHausnummer.Text);
                Kunde.getAdresse().setPlz(txtPLZ.Text);
                Kunde.getAdresse().setOrt(txtORT.Text);

                Kunde.getKontaktdaten().setTelefon1(txtTelefon1.Text);
                Kunde.getKontaktdaten().setTelefon2(txtTelefon2.Text);
                Kunde.getKontaktdaten().setFax(txtFax.Text);
                Kunde.getKontaktdaten().setEmail(txtEmail.Text);
                Kunde.setNotiz(rtbNotiz.Text);
            }

            // SelectedIndex is -1 when the list was missing and the row is hidden. In that case
            // the model value is left unchanged instead of calling ToString on a null Value.
            if (cbLand.SelectedIndex >= 0)
                Kunde.getAdresse().setLand(cbLand.Value.ToString());
            if (cbGeburtsland.SelectedIndex >= 0)
                Kunde.getPerson(vipa).setGeburtsland(cbGeburtsland.Value.ToString());
            if (cbNationalitaet.SelectedIndex >= 0)
                Kunde.getPerson(vipa).setNationalitaet(cbNationalitaet.Value.ToString());

            // The bank address object is fetched once and shared by the holder branch and by
            // clearBankdaten.
            IAdresse bankadresse = bankverbindung.getAdresse();
            // IBAN, BIC and bank name are saved trimmed whether or not the holder differs from the
            // client.
            bankverbindung.setIban(txtBankIBAN.Text.Trim());
            bankverbindung.setBic(txtBankBIC.Text.Trim());
            bankverbindung.setBankName(txtBankBankname.Text.Trim());
            // The flag is written before the branch, so it matches the check box even when the
            // holder fields are cleared below.
            bankverbindung.setAbweichenderKontoinhaber(chkAbweichenderKontoinhaber.Checked);
            if (chkAbweichenderKontoinhaber.Checked)
            {
                // cbBankAnrede always has at least the "Firma" entry, and
                // setBankdatenFromBankverbindung selects index 0 when no salutation is stored.
                bankverbindung.setAnrede(cbBankAnrede.Value.ToString());
                // Holder text values are trimmed before storing, like IBAN, BIC and bank name
                // above.
                bankverbindung.setKontoinhaber(txtKontoinhaber.Text.Trim());
                bankadresse.setOrt(txtBankOrt.Text.Trim());
                bankadresse.setPlz(txtBankPLZ.Text.Trim());
                bankadresse.setStrasse(txtBankStrasse.Text.Trim());
                bankadresse.setHausnummer(txtBankHausnr.Text.Trim());
                // Same guard as for the client's country: with no country list, the stored bank
                // country stays as it was.
                if (cbLandBank.SelectedIndex >= 0)
                    bankadresse.setLand(cbLandBank.Value.ToString());
            }
            else
                clearBankdaten();
            #endregion save data to model
            // Raised last, after all model writes, including any clearing.
            Kunde.doDataChangedEvent();
        }

        private void txtPLZ_TextChanged(object sender, EventArgs e)
        {
        }

        private void txtStrasse_TextChanged(object sender, EventArgs e)
        {
        }

        private void txtORT_TextChanged(object sender, EventArgs e)
        {
        }

        private void txtHausnummer_TextChanged(object sender, EventArgs e)
        {
        }

        private void txtBankIBAN_Validating( object sender, CancelEventArgs e )
        {
        }

        /// <summary>
        /// An entry shorter than 2 characters after trimming is replaced by an empty string, so a
        /// lone "D" or blanks are never stored. Longer entries must start with "DE" and pass
        /// IbanUtil.isIban. A failed check only shows a message: the text stays in the field and
        /// focus is not held.
        /// </summary>
        private void txtBankIBAN_Validated(object sender, EventArgs e)
        {
            // Trimmed before the checks. Example: " D " becomes "D", length 1, and the field is
            // emptied below.
            string iban = txtBankIBAN.Text.Trim();

            //only check, if something was inserted
            if (iban.Length >= 2)
            {
                // The comparison is case-sensitive, so an entry starting with "de" gets the
                // country-code message and not the validity message.
                if (!iban.Substring(0, 2).Equals("DE"))
                {
                    MessageBox.Show("Bitte erfassen Sie nur IBAN Nummern mit der Länderkennung \"DE\"");
                }
                else if ( !IbanUtil.isIban( iban ) )
                {
                    MessageBox.Show("Die eingegebene IBAN ist ungültig. Bitte überprüfen Sie Ihre Eingabe.");
                }
            }
            else
                //wenn der Eintrag ungültig ist, dann auf jeden Fall leeren String zurückliefern
                this.txtBankIBAN.Value = string.Empty;
        }

        private void infoLand_Click(object sender, EventArgs e)
        {
            // Passes the key "InfoAdressdatenLand" and the text "Land" twice to the inherited
            // openInfoBox.
            openInfoBox( "InfoAdressdatenLand", "Land", "Land" );
        }

        private void cbLandBank_SelectedIndexChanged(object sender, EventArgs e)
        {
        }

        #region Component Designer generated code
        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            // components may be null when the designer added no container-owned components, hence
            // the null check before disposing.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.panel10 = new Infragistics.Win.Misc.UltraPanel();
            this.txtEmail = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.panel9 = new Infragistics.Win.Misc.UltraPanel();
            this.txtFax = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.panel8 = new Infragistics.Win.Misc.UltraPanel();
            this.txtTelefon2 = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.panel7 = new Infragistics.Win.Misc.UltraPanel();
            this.txtTelefon1 = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlNationalitaet = new Infragistics.Win.Misc.UltraPanel();
            this.cbNationalitaet = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlGeburtsland = new Infragistics.Win.Misc.UltraPanel();
            this.cbGeburtsland = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlLand = new Infragistics.Win.Misc.UltraPanel();
            this.infoLand = new Common_UI.ButtonControls.InfoButton();
            this.cbLand = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.panel4 = new Infragistics.Win.Misc.UltraPanel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.txtORT = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.panel3 = new Infragistics.Win.Misc.UltraPanel();
            this.txtPLZ = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.txtHausnummer = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtStrasse = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.rtbNotiz = new System.Windows.Forms.RichTextBox();
            this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.panel20 = new Infragistics.Win.Misc.UltraPanel();
            this.txtBankBankname = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.panel19 = new Infragistics.Win.Misc.UltraPanel();
            this.txtBankBIC = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.label13 = new Infragistics.Win.Misc.UltraLabel();
            this.panel18 = new Infragistics.Win.Misc.UltraPanel();
            this.txtBankIBAN = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlBankLand = new Infragistics.Win.Misc.UltraPanel();
            this.cbLandBank = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label12 = new Infragistics.Win.Misc.UltraLabel();
            this.panel16 = new Infragistics.Win.Misc.UltraPanel();
            this.txtBankPLZ = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtBankOrt = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.label18 = new Infragistics.Win.Misc.UltraLabel();
            this.panel14 = new Infragistics.Win.Misc.UltraPanel();
            this.txtBankHausnr = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.label20 = new Infragistics.Win.Misc.UltraLabel();
            this.txtBankStrasse = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.panel12 = new Infragistics.Win.Misc.UltraPanel();
            this.txtKontoinhaber = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblVorname = new Infragistics.Win.Misc.UltraLabel();
            this.panel15 = new Infragistics.Win.Misc.UltraPanel();
            this.cbBankAnrede = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label15 = new Infragistics.Win.Misc.UltraLabel();
            this.panel11 = new Infragistics.Win.Misc.UltraPanel();
            this.chkAbweichenderKontoinhaber = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.groupBox3 = new Infragistics.Win.Misc.UltraGroupBox();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.panel10.ClientArea.SuspendLayout();
            this.panel10.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtEmail)).BeginInit();
            this.panel9.ClientArea.SuspendLayout();
            this.panel9.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtFax)).BeginInit();
            this.panel8.ClientArea.SuspendLayout();
            this.panel8.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtTelefon2)).BeginInit();
            this.panel7.ClientArea.SuspendLayout();
            this.panel7.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtTelefon1)).BeginInit();
            this.pnlNationalitaet.ClientArea.SuspendLayout();
            this.pnlNationalitaet.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbNationalitaet)).BeginInit();
            this.pnlGeburtsland.ClientArea.SuspendLayout();
            this.pnlGeburtsland.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbGeburtsland)).BeginInit();
            this.pnlLand.ClientArea.SuspendLayout();
            this.pnlLand.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbLand)).BeginInit();
            this.panel4.ClientArea.SuspendLayout();
            this.panel4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtORT)).BeginInit();
            this.panel3.ClientArea.SuspendLayout();
            this.panel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtPLZ)).BeginInit();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtHausnummer)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtStrasse)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).BeginInit();
            this.groupBox2.SuspendLayout();
            this.panel20.ClientArea.SuspendLayout();
            this.panel20.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtBankBankname)).BeginInit();
            this.panel19.ClientArea.SuspendLayout();
            this.panel19.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtBankBIC)).BeginInit();
            this.panel18.ClientArea.SuspendLayout();
            this.panel18.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtBankIBAN)).BeginInit();
            this.pnlBankLand.ClientArea.SuspendLayout();
            this.pnlBankLand.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbLandBank)).BeginInit();
            this.panel16.ClientArea.SuspendLayout();
            this.panel16.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtBankPLZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBankOrt)).BeginInit();
            this.panel14.ClientArea.SuspendLayout();
            this.panel14.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtBankHausnr)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBankStrasse)).BeginInit();
            this.panel12.ClientArea.SuspendLayout();
            this.panel12.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtKontoinhaber)).BeginInit();
            this.panel15.ClientArea.SuspendLayout();
            this.panel15.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBankAnrede)).BeginInit();
            this.panel11.ClientArea.SuspendLayout();
            this.panel11.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkAbweichenderKontoinhaber)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox3)).BeginInit();
            this.groupBox3.SuspendLayout();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.panel10);
            this.groupBox1.Controls.Add(this.panel9);
            this.groupBox1.Controls.Add(this.panel8);
            this.groupBox1.Controls.Add(this.panel7);
            this.groupBox1.Controls.Add(this.pnlNationalitaet);
            this.groupBox1.Controls.Add(this.pnlGeburtsland);
            this.groupBox1.Controls.Add(this.pnlLand);
            this.groupBox1.Controls.Add(this.panel4);
            this.groupBox1.Controls.Add(this.panel3);
            this.groupBox1.Controls.Add(this.panel2);
            this.groupBox1.Location = new System.Drawing.Point(3, 3);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(310, 280);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.Text = "Adressdaten";
            // 
            // panel10
            // 
            // 
            // panel10.ClientArea
            // 
            this.panel10.ClientArea.Controls.Add(this.txtEmail);
            this.panel10.ClientArea.Controls.Add(this.label7);
            this.panel10.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel10.Location = new System.Drawing.Point(3, 241);
            this.panel10.Name = "panel10";
            this.panel10.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.panel10.Size = new System.Drawing.Size(304, 25);
            this.panel10.TabIndex = 17;
            // 
            // txtEmail
            // 
            this.txtEmail.Location = new System.Drawing.Point(107, 1);
            this.txtEmail.Name = "txtEmail";
            this.txtEmail.Size = new System.Drawing.Size(184, 21);
            this.txtEmail.TabIndex = 52;
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(2, 0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(100, 21);
            this.label7.TabIndex = 28;
            this.label7.Text = "E-Mail";
            // 
            // panel9
            // 
            // 
            // panel9.ClientArea
            // 
            this.panel9.ClientArea.Controls.Add(this.txtFax);
            this.panel9.ClientArea.Controls.Add(this.label6);
            this.panel9.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel9.Location = new System.Drawing.Point(3, 216);
            this.panel9.Name = "panel9";
            this.panel9.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.panel9.Size = new System.Drawing.Size(304, 25);
            this.panel9.TabIndex = 15;
            // 
            // txtFax
            // 
            this.txtFax.Location = new System.Drawing.Point(107, 1);
            this.txtFax.Name = "txtFax";
            this.txtFax.Size = new System.Drawing.Size(184, 21);
            this.txtFax.TabIndex = 51;
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(2, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(100, 21);
            this.label6.TabIndex = 27;
            this.label6.Text = "Fax";
            // 
            // panel8
            // 
            // 
            // panel8.ClientArea
            // 
            this.panel8.ClientArea.Controls.Add(this.txtTelefon2);
            this.panel8.ClientArea.Controls.Add(this.label5);
            this.panel8.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel8.Location = new System.Drawing.Point(3, 191);
            this.panel8.Name = "panel8";
            this.panel8.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.panel8.Size = new System.Drawing.Size(304, 25);
            this.panel8.TabIndex = 13;
            // 
            // txtTelefon2
            // 
            this.txtTelefon2.Location = new System.Drawing.Point(107, 1);
            this.txtTelefon2.Name = "txtTelefon2";
            this.txtTelefon2.Size = new System.Drawing.Size(184, 21);
            this.txtTelefon2.TabIndex = 50;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(2, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(100, 21);
            this.label5.TabIndex = 26;
            this.label5.Text = "Telefon 2";
            // 
            // panel7
            // 
            // 
            // panel7.ClientArea
            // 
            this.panel7.ClientArea.Controls.Add(this.txtTelefon1);
            this.panel7.ClientArea.Controls.Add(this.label4);
            this.panel7.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel7.Location = new System.Drawing.Point(3, 166);
            this.panel7.Name = "panel7";
            this.panel7.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.panel7.Size = new System.Drawing.Size(304, 25);
            this.panel7.TabIndex = 11;
            // 
            // txtTelefon1
            // 
            this.txtTelefon1.Location = new System.Drawing.Point(107, 1);
            this.txtTelefon1.Name = "txtTelefon1";
            this.txtTelefon1.Size = new System.Drawing.Size(184, 21);
            this.txtTelefon1.TabIndex = 49;
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(2, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(100, 21);
            this.label4.TabIndex = 25;
            this.label4.Text = "Telefon 1";
            // 
            // pnlNationalitaet
            // 
            // 
            // pnlNationalitaet.ClientArea
            // 
            this.pnlNationalitaet.ClientArea.Controls.Add(this.cbNationalitaet);
            this.pnlNationalitaet.ClientArea.Controls.Add(this.label10);
            this.pnlNationalitaet.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlNationalitaet.Location = new System.Drawing.Point(3, 141);
            this.pnlNationalitaet.Name = "pnlNationalitaet";
            this.pnlNationalitaet.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlNationalitaet.Size = new System.Drawing.Size(304, 25);
            this.pnlNationalitaet.TabIndex = 9;
            // 
            // cbNationalitaet
            // 
            this.cbNationalitaet.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbNationalitaet.Location = new System.Drawing.Point(107, 1);
            this.cbNationalitaet.Margin = new System.Windows.Forms.Padding(0);
            this.cbNationalitaet.Name = "cbNationalitaet";
            this.cbNationalitaet.Size = new System.Drawing.Size(184, 21);
            this.cbNationalitaet.TabIndex = 41;
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(2, 0);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(100, 21);
            this.label10.TabIndex = 39;
            this.label10.Text = "Nationalität";
            // 
            // pnlGeburtsland
            // 
            // 
            // pnlGeburtsland.ClientArea
            // 
            this.pnlGeburtsland.ClientArea.Controls.Add(this.cbGeburtsland);
            this.pnlGeburtsland.ClientArea.Controls.Add(this.label9);
            this.pnlGeburtsland.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlGeburtsland.Location = new System.Drawing.Point(3, 116);
            this.pnlGeburtsland.Name = "pnlGeburtsland";
            this.pnlGeburtsland.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlGeburtsland.Size = new System.Drawing.Size(304, 25);
            this.pnlGeburtsland.TabIndex = 8;
            // 
            // cbGeburtsland
            // 
            this.cbGeburtsland.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbGeburtsland.Location = new System.Drawing.Point(107, 1);
            this.cbGeburtsland.Margin = new System.Windows.Forms.Padding(0);
            this.cbGeburtsland.Name = "cbGeburtsland";
            this.cbGeburtsland.Size = new System.Drawing.Size(184, 21);
            this.cbGeburtsland.TabIndex = 40;
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(2, 0);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(100, 21);
            this.label9.TabIndex = 38;
            this.label9.Text = "Geburtsland";
            // 
            // pnlLand
            // 
            // 
            // pnlLand.ClientArea
            // 
            this.pnlLand.ClientArea.Controls.Add(this.infoLand);
            this.pnlLand.ClientArea.Controls.Add(this.cbLand);
            this.pnlLand.ClientArea.Controls.Add(this.label8);
            this.pnlLand.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlLand.Location = new System.Drawing.Point(3, 91);
            this.pnlLand.Name = "pnlLand";
            this.pnlLand.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlLand.Size = new System.Drawing.Size(304, 25);
            this.pnlLand.TabIndex = 7;
            // 
            // infoLand
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoLand.Appearance = appearance1;
            this.infoLand.BackColorInternal = System.Drawing.Color.Red;
            this.infoLand.ForeColor = System.Drawing.Color.Red;
            this.infoLand.Location = new System.Drawing.Point(80, 0);
            this.infoLand.Name = "infoLand";
            this.infoLand.Size = new System.Drawing.Size(22, 22);
            this.infoLand.TabIndex = 69;
            this.infoLand.TabStop = false;
            this.infoLand.Tag = "infoButton";
            this.infoLand.Click += new System.EventHandler(this.infoLand_Click);
            // 
            // cbLand
            // 
            this.cbLand.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbLand.Enabled = false;
            this.cbLand.Location = new System.Drawing.Point(107, 1);
            this.cbLand.Margin = new System.Windows.Forms.Padding(0);
            this.cbLand.Name = "cbLand";
            this.cbLand.Size = new System.Drawing.Size(184, 21);
            this.cbLand.TabIndex = 40;
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(2, 0);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(72, 21);
            this.label8.TabIndex = 38;
            this.label8.Text = "Land";
            // 
            // panel4
            // 
            // 
            // panel4.ClientArea
            // 
            this.panel4.ClientArea.Controls.Add(this.label3);
            this.panel4.ClientArea.Controls.Add(this.txtORT);
            this.panel4.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel4.Location = new System.Drawing.Point(3, 66);
            this.panel4.Name = "panel4";
            this.panel4.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.panel4.Size = new System.Drawing.Size(304, 25);
            this.panel4.TabIndex = 5;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(2, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(100, 21);
            this.label3.TabIndex = 24;
            this.label3.Text = "Ort";
            // 
            // txtORT
            // 
            this.txtORT.Location = new System.Drawing.Point(107, 1);
            this.txtORT.Name = "txtORT";
            this.txtORT.Size = new System.Drawing.Size(184, 21);
            this.txtORT.TabIndex = 48;
            this.txtORT.TextChanged += new System.EventHandler(this.txtORT_TextChanged);
            // 
            // panel3
            // 
            // 
            // panel3.ClientArea
            // 
            this.panel3.ClientArea.Controls.Add(this.txtPLZ);
            this.panel3.ClientArea.Controls.Add(this.label2);
            this.panel3.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel3.Location = new System.Drawing.Point(3, 41);
            this.panel3.Name = "panel3";
            this.panel3.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.panel3.Size = new System.Drawing.Size(304, 25);
            this.panel3.TabIndex = 3;
            // 
            // txtPLZ
            // 
            this.txtPLZ.Location = new System.Drawing.Point(107, 1);
            this.txtPLZ.Name = "txtPLZ";
            this.txtPLZ.Size = new System.Drawing.Size(184, 21);
            this.txtPLZ.TabIndex = 47;
            this.txtPLZ.TextChanged += new System.EventHandler(this.txtPLZ_TextChanged);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(2, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(100, 21);
            this.label2.TabIndex = 23;
            this.label2.Text = "PLZ";
            // 
            // panel2
            // 
            // 
            // panel2.ClientArea
            // 
            this.panel2.ClientArea.Controls.Add(this.txtHausnummer);
            this.panel2.ClientArea.Controls.Add(this.txtStrasse);
            this.panel2.ClientArea.Controls.Add(this.label1);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel2.Location = new System.Drawing.Point(3, 16);
            this.panel2.Name = "panel2";
            this.panel2.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.panel2.Size = new System.Drawing.Size(304, 25);
            this.panel2.TabIndex = 1;
            // 
            // txtHausnummer
            // 
            this.txtHausnummer.Location = new System.Drawing.Point(250, 1);
            this.txtHausnummer.Name = "txtHausnummer";
            this.txtHausnummer.Size = new System.Drawing.Size(41, 21);
            this.txtHausnummer.TabIndex = 47;
            this.txtHausnummer.TextChanged += new System.EventHandler(this.txtHausnummer_TextChanged);
            // 
            // txtStrasse
            // 
            this.txtStrasse.Location = new System.Drawing.Point(107, 1);
            this.txtStrasse.Name = "txtStrasse";
            this.txtStrasse.Size = new System.Drawing.Size(137, 21);
            this.txtStrasse.TabIndex = 46;
            this.txtStrasse.TextChanged += new System.EventHandler(this.txtStrasse_TextChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(2, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(100, 21);
            this.label1.TabIndex = 22;
            this.label1.Text = "Straße, Hausnr.";
            // 
            // rtbNotiz
            // 
            this.rtbNotiz.Dock = System.Windows.Forms.DockStyle.Fill;
            this.rtbNotiz.Location = new System.Drawing.Point(3, 16);
            this.rtbNotiz.Name = "rtbNotiz";
            this.rtbNotiz.Size = new System.Drawing.Size(620, 160);
            this.rtbNotiz.TabIndex = 37;
            this.rtbNotiz.Text = "";
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.panel20);
            this.groupBox2.Controls.Add(this.panel19);
            this.groupBox2.Controls.Add(this.panel18);
            this.groupBox2.Controls.Add(this.pnlBankLand);
            this.groupBox2.Controls.Add(this.panel16);
            this.groupBox2.Controls.Add(this.panel14);
            this.groupBox2.Controls.Add(this.panel12);
            this.groupBox2.Controls.Add(this.panel15);
            this.groupBox2.Controls.Add(this.panel11);
            this.groupBox2.Location = new System.Drawing.Point(319, 3);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(310, 280);
            this.groupBox2.TabIndex = 1;
            this.groupBox2.Text = "Bankverbindung";
            // 
            // panel20
            // 
            // 
            // panel20.ClientArea
            // 
            this.panel20.ClientArea.Controls.Add(this.txtBankBankname);
            this.panel20.ClientArea.Controls.Add(this.label11);
            this.panel20.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel20.Location = new System.Drawing.Point(3, 216);
            this.panel20.Name = "panel20";
            this.panel20.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.panel20.Size = new System.Drawing.Size(304, 25);
            this.panel20.TabIndex = 68;
            // 
            // txtBankBankname
            // 
            this.txtBankBankname.Location = new System.Drawing.Point(107, 1);
            this.txtBankBankname.Name = "txtBankBankname";
            this.txtBankBankname.Size = new System.Drawing.Size(184, 21);
            this.txtBankBankname.TabIndex = 21;
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(2, 0);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(100, 21);
            this.label11.TabIndex = 49;
            this.label11.Text = "Kreditinstitut";
            // 
            // panel19
            // 
            // 
            // panel19.ClientArea
            // 
            this.panel19.ClientArea.Controls.Add(this.txtBankBIC);
            this.panel19.ClientArea.Controls.Add(this.label13);
            this.panel19.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel19.Location = new System.Drawing.Point(3, 191);
            this.panel19.Name = "panel19";
            this.panel19.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.panel19.Size = new System.Drawing.Size(304, 25);
            this.panel19.TabIndex = 67;
            // 
            // txtBankBIC
            // 
            this.txtBankBIC.Location = new System.Drawing.Point(107, 1);
            this.txtBankBIC.Name = "txtBankBIC";
            this.txtBankBIC.Size = new System.Drawing.Size(184, 21);
            this.txtBankBIC.TabIndex = 19;
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(2, 0);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(100, 21);
            this.label13.TabIndex = 48;
            this.label13.Text = "BIC";
            // 
            // panel18
            // 
            // 
            // panel18.ClientArea
            // 
            this.panel18.ClientArea.Controls.Add(this.txtBankIBAN);
            this.panel18.ClientArea.Controls.Add(this.label14);
            this.panel18.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel18.Location = new System.Drawing.Point(3, 166);
            this.panel18.Name = "panel18";
            this.panel18.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.panel18.Size = new System.Drawing.Size(304, 25);
            this.panel18.TabIndex = 66;
            // 
            // txtBankIBAN
            // 
            this.txtBankIBAN.Location = new System.Drawing.Point(107, 1);
            this.txtBankIBAN.MaxLength = 22;
            this.txtBankIBAN.Name = "txtBankIBAN";
            this.txtBankIBAN.Size = new System.Drawing.Size(184, 21);
            this.txtBankIBAN.TabIndex = 17;
            this.txtBankIBAN.Text = "DE";
            this.txtBankIBAN.Validating += new System.ComponentModel.CancelEventHandler(this.txtBankIBAN_Validating);
            this.txtBankIBAN.Validated += new System.EventHandler(this.txtBankIBAN_Validated);
            // 
            // label14
            // 
            this.label14.Location = new System.Drawing.Point(2, 0);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(56, 21);
            this.label14.TabIndex = 47;
            this.label14.Text = "IBAN";
            // 
            // pnlBankLand
            // 
            // 
            // pnlBankLand.ClientArea
            // 
            this.pnlBankLand.ClientArea.Controls.Add(this.cbLandBank);
            this.pnlBankLand.ClientArea.Controls.Add(this.label12);
            this.pnlBankLand.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlBankLand.Location = new System.Drawing.Point(3, 141);
            this.pnlBankLand.Name = "pnlBankLand";
            this.pnlBankLand.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlBankLand.Size = new System.Drawing.Size(304, 25);
            this.pnlBankLand.TabIndex = 69;
            // 
            // cbLandBank
            // 
            this.cbLandBank.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbLandBank.Enabled = false;
            this.cbLandBank.Location = new System.Drawing.Point(107, 1);
            this.cbLandBank.Margin = new System.Windows.Forms.Padding(0);
            this.cbLandBank.Name = "cbLandBank";
            this.cbLandBank.Size = new System.Drawing.Size(184, 21);
            this.cbLandBank.TabIndex = 40;
            this.cbLandBank.ValueChanged += new System.EventHandler(this.cbLandBank_SelectedIndexChanged);
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(2, 0);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(72, 21);
            this.label12.TabIndex = 38;
            this.label12.Text = "Land";
            // 
            // panel16
            // 
            // 
            // panel16.ClientArea
            // 
            this.panel16.ClientArea.Controls.Add(this.txtBankPLZ);
            this.panel16.ClientArea.Controls.Add(this.txtBankOrt);
            this.panel16.ClientArea.Controls.Add(this.label18);
            this.panel16.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel16.Location = new System.Drawing.Point(3, 116);
            this.panel16.Name = "panel16";
            this.panel16.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.panel16.Size = new System.Drawing.Size(304, 25);
            this.panel16.TabIndex = 64;
            // 
            // txtBankPLZ
            // 
            this.txtBankPLZ.Location = new System.Drawing.Point(108, 1);
            this.txtBankPLZ.Name = "txtBankPLZ";
            this.txtBankPLZ.ReadOnly = true;
            this.txtBankPLZ.Size = new System.Drawing.Size(51, 21);
            this.txtBankPLZ.TabIndex = 11;
            // 
            // txtBankOrt
            // 
            this.txtBankOrt.Location = new System.Drawing.Point(165, 1);
            this.txtBankOrt.Name = "txtBankOrt";
            this.txtBankOrt.ReadOnly = true;
            this.txtBankOrt.Size = new System.Drawing.Size(126, 21);
            this.txtBankOrt.TabIndex = 13;
            // 
            // label18
            // 
            this.label18.Location = new System.Drawing.Point(2, 0);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(100, 21);
            this.label18.TabIndex = 24;
            this.label18.Text = "PLZ, Ort";
            // 
            // panel14
            // 
            // 
            // panel14.ClientArea
            // 
            this.panel14.ClientArea.Controls.Add(this.txtBankHausnr);
            this.panel14.ClientArea.Controls.Add(this.label20);
            this.panel14.ClientArea.Controls.Add(this.txtBankStrasse);
            this.panel14.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel14.Location = new System.Drawing.Point(3, 91);
            this.panel14.Name = "panel14";
            this.panel14.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.panel14.Size = new System.Drawing.Size(304, 25);
            this.panel14.TabIndex = 62;
            // 
            // txtBankHausnr
            // 
            this.txtBankHausnr.Location = new System.Drawing.Point(250, 1);
            this.txtBankHausnr.Name = "txtBankHausnr";
            this.txtBankHausnr.ReadOnly = true;
            this.txtBankHausnr.Size = new System.Drawing.Size(41, 21);
            this.txtBankHausnr.TabIndex = 23;
            // 
            // label20
            // 
            this.label20.Location = new System.Drawing.Point(2, 0);
            this.label20.Name = "label20";
            this.label20.Size = new System.Drawing.Size(100, 21);
            this.label20.TabIndex = 22;
            this.label20.Text = "Straße, Hausnr.";
            // 
            // txtBankStrasse
            // 
            this.txtBankStrasse.Location = new System.Drawing.Point(108, 1);
            this.txtBankStrasse.Name = "txtBankStrasse";
            this.txtBankStrasse.ReadOnly = true;
            this.txtBankStrasse.Size = new System.Drawing.Size(137, 21);
            this.txtBankStrasse.TabIndex = 9;
            // 
            // panel12
            // 
            // 
            // panel12.ClientArea
            // 
            this.panel12.ClientArea.Controls.Add(this.txtKontoinhaber);
            this.panel12.ClientArea.Controls.Add(this.lblVorname);
            this.panel12.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel12.Location = new System.Drawing.Point(3, 66);
            this.panel12.Name = "panel12";
            this.panel12.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.panel12.Size = new System.Drawing.Size(304, 25);
            this.panel12.TabIndex = 60;
            // 
            // txtKontoinhaber
            // 
            this.txtKontoinhaber.Location = new System.Drawing.Point(108, 1);
            this.txtKontoinhaber.Name = "txtKontoinhaber";
            this.txtKontoinhaber.ReadOnly = true;
            this.txtKontoinhaber.Size = new System.Drawing.Size(184, 21);
            this.txtKontoinhaber.TabIndex = 5;
            // 
            // lblVorname
            // 
            this.lblVorname.Location = new System.Drawing.Point(2, 0);
            this.lblVorname.Name = "lblVorname";
            this.lblVorname.Size = new System.Drawing.Size(100, 21);
            this.lblVorname.TabIndex = 42;
            this.lblVorname.Text = "Kontoinhaber";
            // 
            // panel15
            // 
            // 
            // panel15.ClientArea
            // 
            this.panel15.ClientArea.Controls.Add(this.cbBankAnrede);
            this.panel15.ClientArea.Controls.Add(this.label15);
            this.panel15.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel15.Location = new System.Drawing.Point(3, 41);
            this.panel15.Name = "panel15";
            this.panel15.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.panel15.Size = new System.Drawing.Size(304, 25);
            this.panel15.TabIndex = 58;
            // 
            // cbBankAnrede
            // 
            this.cbBankAnrede.DisplayMember = "Key";
            this.cbBankAnrede.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBankAnrede.Enabled = false;
            this.cbBankAnrede.Location = new System.Drawing.Point(108, 1);
            this.cbBankAnrede.Margin = new System.Windows.Forms.Padding(0);
            this.cbBankAnrede.Name = "cbBankAnrede";
            this.cbBankAnrede.Size = new System.Drawing.Size(93, 21);
            this.cbBankAnrede.TabIndex = 1;
            this.cbBankAnrede.ValueMember = "Key";
            // 
            // label15
            // 
            this.label15.Location = new System.Drawing.Point(2, 0);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(100, 21);
            this.label15.TabIndex = 43;
            this.label15.Text = "Anrede";
            // 
            // panel11
            // 
            // 
            // panel11.ClientArea
            // 
            this.panel11.ClientArea.Controls.Add(this.chkAbweichenderKontoinhaber);
            this.panel11.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel11.Location = new System.Drawing.Point(3, 16);
            this.panel11.Name = "panel11";
            this.panel11.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.panel11.Size = new System.Drawing.Size(304, 25);
            this.panel11.TabIndex = 56;
            // 
            // chkAbweichenderKontoinhaber
            // 
            this.chkAbweichenderKontoinhaber.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkAbweichenderKontoinhaber.Location = new System.Drawing.Point(2, 0);
            this.chkAbweichenderKontoinhaber.Name = "chkAbweichenderKontoinhaber";
            this.chkAbweichenderKontoinhaber.Size = new System.Drawing.Size(183, 21);
            this.chkAbweichenderKontoinhaber.TabIndex = 1;
            this.chkAbweichenderKontoinhaber.Text = "abweichender Kontoinhaber";
            this.chkAbweichenderKontoinhaber.CheckedChanged += new System.EventHandler(this.checkBox1_CheckedChanged);
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.rtbNotiz);
            this.groupBox3.Location = new System.Drawing.Point(3, 289);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(626, 179);
            this.groupBox3.TabIndex = 2;
            this.groupBox3.Text = "Notizen";
            // 
            // AdressdatenUndBankdaten
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox3);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox1);
            this.Name = "AdressdatenUndBankdaten";
            this.Size = new System.Drawing.Size(640, 473);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.panel10.ClientArea.ResumeLayout(false);
            this.panel10.ClientArea.PerformLayout();
            this.panel10.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtEmail)).EndInit();
            this.panel9.ClientArea.ResumeLayout(false);
            this.panel9.ClientArea.PerformLayout();
            this.panel9.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtFax)).EndInit();
            this.panel8.ClientArea.ResumeLayout(false);
            this.panel8.ClientArea.PerformLayout();
            this.panel8.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtTelefon2)).EndInit();
            this.panel7.ClientArea.ResumeLayout(false);
            this.panel7.ClientArea.PerformLayout();
            this.panel7.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtTelefon1)).EndInit();
            this.pnlNationalitaet.ClientArea.ResumeLayout(false);
            this.pnlNationalitaet.ClientArea.PerformLayout();
            this.pnlNationalitaet.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbNationalitaet)).EndInit();
            this.pnlGeburtsland.ClientArea.ResumeLayout(false);
            this.pnlGeburtsland.ClientArea.PerformLayout();
            this.pnlGeburtsland.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbGeburtsland)).EndInit();
            this.pnlLand.ClientArea.ResumeLayout(false);
            this.pnlLand.ClientArea.PerformLayout();
            this.pnlLand.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbLand)).EndInit();
            this.panel4.ClientArea.ResumeLayout(false);
            this.panel4.ClientArea.PerformLayout();
            this.panel4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtORT)).EndInit();
            this.panel3.ClientArea.ResumeLayout(false);
            this.panel3.ClientArea.PerformLayout();
            this.panel3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtPLZ)).EndInit();
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ClientArea.PerformLayout();
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtHausnummer)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtStrasse)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).EndInit();
            this.groupBox2.ResumeLayout(false);
            this.panel20.ClientArea.ResumeLayout(false);
            this.panel20.ClientArea.PerformLayout();
            this.panel20.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtBankBankname)).EndInit();
            this.panel19.ClientArea.ResumeLayout(false);
            this.panel19.ClientArea.PerformLayout();
            this.panel19.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtBankBIC)).EndInit();
            this.panel18.ClientArea.ResumeLayout(false);
            this.panel18.ClientArea.PerformLayout();
            this.panel18.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtBankIBAN)).EndInit();
            this.pnlBankLand.ClientArea.ResumeLayout(false);
            this.pnlBankLand.ClientArea.PerformLayout();
            this.pnlBankLand.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbLandBank)).EndInit();
            this.panel16.ClientArea.ResumeLayout(false);
            this.panel16.ClientArea.PerformLayout();
            this.panel16.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtBankPLZ)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBankOrt)).EndInit();
            this.panel14.ClientArea.ResumeLayout(false);
            this.panel14.ClientArea.PerformLayout();
            this.panel14.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtBankHausnr)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBankStrasse)).EndInit();
            this.panel12.ClientArea.ResumeLayout(false);
            this.panel12.ClientArea.PerformLayout();
            this.panel12.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtKontoinhaber)).EndInit();
            this.panel15.ClientArea.ResumeLayout(false);
            this.panel15.ClientArea.PerformLayout();
            this.panel15.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBankAnrede)).EndInit();
            this.panel11.ClientArea.ResumeLayout(false);
            this.panel11.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkAbweichenderKontoinhaber)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox3)).EndInit();
            this.groupBox3.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion

    }
}
