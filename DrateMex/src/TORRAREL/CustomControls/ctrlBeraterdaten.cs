/*
 * Shows the advisor data (Beraterdaten) in editable form and writes every change straight back
 * into that model. The constructor runs customInitialization, which binds the two combo boxes,
 * sets text length limits from the application context and loads the model from UserConfigManager.
 * setData stores the control to notify and the warning flag, then fillGUI copies the model into
 * the editors and sets the warning icons. Each Validated or ValueChanged handler writes one field
 * into the model and calls saveBerater, which persists the data and calls DataUpdated on the
 * stored control. That control is null until setData has run.
 */
using Common_Core.ApplicationContext;
using Common_Core.Model.Beraterdaten;
using Common_Core.UserConfig;
using Common_Core.UserConfig.Util;
using Common_Core.Util;
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace DrateMex.TORRAREL.CustomControls {

    public partial class ctrlBeraterdaten : Common_UI.ApplicationImplementation.Base.UIBasisControl {
        /// <summary>
        /// Model being edited; loaded at the end of customInitialization and still null when no
        /// application context existed at construction.
        /// </summary>
        private Beraterdaten beraterdaten;
        /// <summary>
        /// True while the combo data sources are assigned, so the ValueChanged handlers ignore the
        /// changes that binding causes; fillGUI does not set it.
        /// </summary>
        private Boolean updating;
        /// <summary>
        /// Receives DataUpdated after every save; supplied through setData.
        /// </summary>
        private Common_UI.Application.Interfaces.IControl control;
        private Boolean showexclamationMark;
        /// <summary>
        /// Country list taken from the context parameter "CountryList"; stays null when that
        /// parameter is missing or is not a List&lt;string&gt;.
        /// </summary>
        private List<string> laender;

        /// <summary>
        /// Without an application context the control keeps only its designer layout: combos
        /// unbound, no length limits and no model.
        /// </summary>
        public ctrlBeraterdaten() {
            InitializeComponent();
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null) {
                return;
            }
            customInitialization();
        }

        /// <summary>
        /// Display and value members are set before the context check, so they apply even when
        /// binding is skipped.
        /// </summary>
        private void customInitialization() {
            cbAnrede.DisplayMember = "Value";
            cbAnrede.ValueMember = "Key";

            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null) {
                return;
            }
            // Assigning DataSource raises ValueChanged; the flag keeps
            // cbAnrede_SelectedIndexChanged from casting and saving during binding.
            updating = true;
            cbAnrede.DataSource = Common_Base.Enums.EnumTextPairProvider.getAvailableEnumsWithText(typeof(Common_Base_Calc.Types.Enums.Anrede));
            if (Common_Base.Application.AppContextProvider.getApplicationContext() != null) {
                IAppContextData AppContext = (IAppContextData)Common_Base.Application.AppContextProvider.getApplicationContext();
                object countrylist = AppContext.getGenericParameter("CountryList");
                // Any other parameter value hides the country row, and because laender stays null,
                // fillGUI then skips the country.
                if (countrylist != null && countrylist is List<string>) {
                    laender = (List<string>)countrylist;
                    cbLand.DataSource = laender;
                } else {
                    pnlLand.Visible = false;
                }
                // Only these six fields get a limit from the context; street, house number, city,
                // phone, fax, mail and register number keep the editor default.
                txtFirma.MaxLength = AppContext.getMaxLengthForString("Firmenname");
                txtTitel.MaxLength = AppContext.getMaxLengthForString("Titel");
                txtVorname.MaxLength = AppContext.getMaxLengthForString("Vorname");
                txtName.MaxLength = AppContext.getMaxLengthForString("Name");
                txtPLZ.MaxLength = AppContext.getMaxLengthForString("PLZ");
                txtGPNummer.MaxLength = AppContext.getMaxLengthForString("GPNummer");
            }
            updating = false;
            beraterdaten = UserConfigManager.getInstance().getBeraterdaten();
        }

        /// <summary>
        /// Must be called before the user edits anything, because every save calls DataUpdated on
        /// the control stored here.
        /// </summary>
        public void setData(Common_UI.Application.Interfaces.IControl control1, Boolean showexclamationMark1) {
            control = control1;
            showexclamationMark = showexclamationMark1;
            fillGUI();
        }

        /// <summary>
        /// Copies the model into the editors and then derives the warning icons from the resulting
        /// editor texts.
        /// </summary>
        public override void fillGUI() {
            txtFirma.Value = beraterdaten.getBerater().getFirma();
            txtGPNummer.Value = beraterdaten.getBerater().getGpnummer();
            txtTitel.Value = beraterdaten.getBerater().getTitel();
            txtVorname.Value = beraterdaten.getBerater().getVorname();
            txtName.Value = beraterdaten.getBerater().getName();
            txtStrasse.Value = beraterdaten.getBerater().getAdresse().getStrasse();
            txtHausnummer.Value = beraterdaten.getBerater().getAdresse().getHausnummer();
            txtPLZ.Value = beraterdaten.getBerater().getAdresse().getPlz();
            txtOrt.Value = beraterdaten.getBerater().getAdresse().getOrt();
            txtTelefon1.Value = beraterdaten.getBerater().getKontaktdaten().getTelefon1();
            txtFax.Value = beraterdaten.getBerater().getKontaktdaten().getFax();
            txtMail.Value = beraterdaten.getBerater().getKontaktdaten().getEmail();
            txtRegisternummerRegisterstelle.Value = beraterdaten.getRegisterstelle().getRegistrierungsnummer();
            cbAnrede.Value = beraterdaten.getBerater().Anrede;
            // A stored country that is missing from the list falls back to the first entry; for
            // example, with the list ["A","B"] and the stored value "C", index 0 is selected.
            if (laender != null && laender.Count > 0) {
                String landData = beraterdaten.getBerater().getAdresse().getLand();
                if (laender.Contains(landData)) {
                    cbLand.Value = landData;
                } else {
                    cbLand.SelectedIndex = 0;
                }
            }

            // An icon shows only when setData passed true and its field is empty or fails its
            // check. The street icon covers both street and house number, the postcode icon also
            // covers an empty city, and mail is checked only for emptiness.
            exclamationMarkFirma.Visible = (String.IsNullOrEmpty(txtFirma.Text)) && showexclamationMark;
            exclamationMarkVorname.Visible = (String.IsNullOrEmpty(txtVorname.Text)) && showexclamationMark;
            exclamationMarkName.Visible = (String.IsNullOrEmpty(txtName.Text)) && showexclamationMark;
            exclamationMarkStrasse.Visible = ((String.IsNullOrEmpty(txtStrasse.Text.ToString())) || (String.IsNullOrEmpty(txtHausnummer.Text.ToString()))) && showexclamationMark;
            exclamationMarkPlz.Visible = ((String.IsNullOrEmpty(txtPLZ.Text)) || (!Common_Core.Util.ValidationTools.isGermanZipcode(txtPLZ.Text)) || (String.IsNullOrEmpty(txtOrt.Text))) && showexclamationMark;
            exclamationMarkTelefon.Visible = ((String.IsNullOrEmpty(txtTelefon1.Text)) || (!Common_Core.Util.ValidationTools.isPhoneNumber(txtTelefon1.Text))) && showexclamationMark;
            exclamationMarkFax.Visible = ((String.IsNullOrEmpty(txtFax.Text)) || (!Common_Core.Util.ValidationTools.isPhoneNumber(txtFax.Text))) && showexclamationMark;
            exclamationMarkMail.Visible = (String.IsNullOrEmpty(txtMail.Text)) && showexclamationMark;
            exclamationMarkRegisternummer.Visible = ((String.IsNullOrEmpty(txtRegisternummerRegisterstelle.Text)) || (!Common_Core.Util.ValidationTools.isRegisternummer(txtRegisternummerRegisterstelle.Text))) && showexclamationMark;
        }

        /// <summary>
        /// Validated fires after the editor loses focus and passes validation. The text goes into
        /// the model and is saved at once; the warning icons are not refreshed here, only in
        /// fillGUI.
        /// </summary>
        private void txtFirma_Validated(object sender, EventArgs e) {
            beraterdaten.getBerater().setFirma(txtFirma.Text);
            saveBerater();
        }

        private void txtTitel_Validated(object sender, EventArgs e) {
            beraterdaten.getBerater().setTitel(txtTitel.Text);
            saveBerater();
        }

        private void txtVorname_Validated(object sender, EventArgs e) {
            beraterdaten.getBerater().setVorname(txtVorname.Text);
            saveBerater();
        }

        private void txtName_Validated(object sender, EventArgs e) {
            beraterdaten.getBerater().setName(txtName.Text);
            saveBerater();
        }

        private void txtStrasse_Validated(object sender, EventArgs e) {
            beraterdaten.getBerater().getAdresse().setStrasse(txtStrasse.Text);
            saveBerater();
        }

        private void txtHausnummer_Validated(object sender, EventArgs e) {
            beraterdaten.getBerater().getAdresse().setHausnummer(txtHausnummer.Text);
            saveBerater();
        }

        private void txtPLZ_Validated(object sender, EventArgs e) {
            beraterdaten.getBerater().getAdresse().setPlz(txtPLZ.Text);
            saveBerater();
        }

        private void txtOrt_Validated(object sender, EventArgs e) {
            beraterdaten.getBerater().getAdresse().setOrt(txtOrt.Text);
            saveBerater();
        }

        private void txtTelefon1_Validated(object sender, EventArgs e) {
            beraterdaten.getBerater().getKontaktdaten().setTelefon1(txtTelefon1.Text);
            saveBerater();
        }

        private void txtFax_Validated(object sender, EventArgs e) {
            beraterdaten.getBerater().getKontaktdaten().setFax(txtFax.Text);
            saveBerater();
        }

        private void txtMail_Validated(object sender, EventArgs e) {
            beraterdaten.getBerater().getKontaktdaten().setEmail(txtMail.Text);
            saveBerater();
        }

        private void txtRegisternummerRegisterstelle_Validated(object sender, EventArgs e) {
            beraterdaten.getRegisterstelle().setRegistrierungsnummer(txtRegisternummerRegisterstelle.Text);
            saveBerater();
        }

        /// <summary>
        /// The value is cast directly to the Anrede enum, so it relies on cbAnrede being bound to
        /// that enum's key/text pairs.
        /// </summary>
        private void cbAnrede_SelectedIndexChanged(object sender, EventArgs e) {
            if (updating) {
                return;
            }
            beraterdaten.getBerater().Anrede = (Common_Base_Calc.Types.Enums.Anrede)cbAnrede.Value;
            saveBerater();
        }

        /// <summary>
        /// Saves the instance that UserConfigManager currently returns, not the field, and then
        /// notifies the control given to setData.
        /// </summary>
        private void saveBerater() {
            BeraterdatenUtil.save(UserConfigManager.getInstance().getBeraterdaten());
            control.DataUpdated();
        }

        /// <summary>
        /// Also returns early without a loaded model; the combo value is stored as its string form.
        /// </summary>
        private void cbLand_SelectedIndexChanged(object sender, EventArgs e) {
            if (updating) {
                return;
            }
            if (beraterdaten == null) {
                return;
            }
            beraterdaten.getBerater().getAdresse().setLand(cbLand.Value.ToString());
            saveBerater();
        }

        /// <summary>
        /// Same pattern as the other text fields: write the text into the model, then save and
        /// notify.
        /// </summary>
        private void txtGPNummer_Validated(object sender, EventArgs e) {
            beraterdaten.getBerater().setGpnummer(txtGPNummer.Text);
            saveBerater();
        }
    }
}
