/*
 * Shows and edits a customer's home-purchase wishes for a Riester scenario. DataUpdated copies the
 * scenario into the combo boxes and currency fields. Each UI event writes one changed value back
 * into the scenario and calls DataUpdated again, so outputs derived from it (loan amount, path
 * images, labels, legend) are refreshed. If neither the customer nor a married spouse is eligible
 * for funding (isFoerderfaehig), the input and path groups are hidden and only a note is shown.
 * The event handlers and validateControl use szenario, which is only assigned once DataUpdated has
 * reached its eligible branch.
 */
using Common_Base_Calc.Types.Enums;
using Tool_Core.WRR.Model.SzenarioDaten;
using Tool_Print.WRR.Util;
using System;

namespace Tool_UI.WRR.ApplicationControls
{
    public partial class WuenscheZiele : Common_UI.ApplicationImplementation.Base.UIBasis
    {
        /// <summary>
        /// Re-entrancy guard. Setting combo values inside DataUpdated raises ValueChanged, and
        /// those handlers call DataUpdated again. While the flag is set, those nested calls return
        /// at once, but the handlers' write-backs to the scenario still run before that.
        /// </summary>
        private bool updating = false;
        /// <summary>
        /// Assigned from Kunde.getSzenario() in the eligible branch of DataUpdated and kept between
        /// refreshes for the event handlers.
        /// </summary>
        private WRRSzenario szenario;

        /// <summary>
        /// The legend and centre picture boxes are created by InitializeComponent, so their images
        /// can only be loaded after that call.
        /// </summary>
        public WuenscheZiele()
        {
            InitializeComponent();
            this.registerKeyEventHandler(this);
            this.setVisualStyle();
            pictureBox4.Image = Common_Core.Util.ResourceHelper.getResourceImage("Legende_gruen.png");
            pictureBox3.Image = Common_Core.Util.ResourceHelper.getResourceImage("Legende_gelb.png");
            pictureBox1.Image = Common_Core.Util.ResourceHelper.getResourceImage("Legende_rot.png");
            pictureBox2.Image = Common_Core.Util.ResourceHelper.getResourceImage("wrr_WuenscheZiele.png");
        }
        public override void DataUpdated()
        {
            if (updating)
            {
                return;
            }
            updating = true;
            // A married customer still gets the analysis if only the spouse is eligible;
            // IsEhegatteFoerderfaehig checks the spouse.
            if (!this.Kunde.getInteressent().isFoerderfaehig() && !this.IsEhegatteFoerderfaehig())
            {
                grpBerechnungsVorgaben.Visible = false;
                grpWege.Visible = false;
                grpHinweis.Visible = true;
                if (this.Kunde.isVerheiratet())
                {
                    lblHinweis.Text = "Sie und Ihr Partner gehören nicht zum riesterförderfähigen Personenkreis. Eine Analyse ist somit nicht möglich.";
                }
                else
                {
                    lblHinweis.Text = "Sie gehören nicht zum riesterförderfähigen Personenkreis. Eine Analyse ist somit nicht möglich.";
                }
            }
            else
            {

                szenario = (WRRSzenario)this.Kunde.getSzenario();
                // The age list is rebuilt on every refresh, from the minimum to the maximum
                // inclusive. For example, a minimum of 60 and a maximum of 67 give 8 entries.
                cbDarlehensEndeAlter.Items.Clear();
                for (int i = szenario.getMinDarlehensEndeAlterAnzeige(); i <= szenario.getMaxDarlehensEndeAlterAnzeige(); i++)
                {
                    cbDarlehensEndeAlter.Items.Add(i);
                }
                cbKaufzeit.Items.Clear();
                // Each item's value is the KaufzeitType object that
                // cbKaufzeit_SelectedIndexChanged casts back. The index from getKaufZeitIndex is
                // computed on getKaufzeitListe, so it only lines up if getKaufzeitArray keeps that
                // list's order.
                KaufzeitType[] arr = szenario.getKaufzeitArray(szenario.getVersorgungsWegWohnRiester().getKaufzeitListe());
                for (int i = 0; i < arr.Length; i++)
                {
                    cbKaufzeit.Items.Add(arr[i], arr[i].getText());
                }
                cbKaufzeit.ValueMember = "Value";
                cbKaufzeit.DisplayMember = "Text";
                cbKaufzeit.SelectedIndex = getKaufZeitIndex();

                // For these two purchase times the "in" label and the legend are hidden. Otherwise
                // the legend appears only when an Erwerbssicherheit answer exists and the user
                // setting for Riester pension contracts is on.
                if (szenario.getVersorgungsWegWohnRiester().getKaufzeit() == KaufzeitEnum.ZERO_SUCHORT_NACH || szenario.getVersorgungsWegWohnRiester().getKaufzeit() == KaufzeitEnum.BAUGELAEDNE_GEFUNDEN)
                {
                    lblIn.Visible = false;
                    pnlLegende.Visible = false;
                }
                else
                {
                    lblIn.Visible = true;
                    if (szenario.getErwerbssicherheit() != null && Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().isUseRiesterRentenVertrag())
                    {
                        pnlLegende.Visible = true;
                    }
                    else
                    {
                        pnlLegende.Visible = false;
                    }
                }

                cbDarlehensEndeAlter.Value = szenario.getDarlehensEndeAlterAnzeige();
                // Maps the nullable answer to the item order set in the designer: null gives 0
                // ("-bitte wählen-"), true gives 1, false gives 2.
                // cbErwerbssicherheit_SelectedIndexChanged maps the same indices back.
                if (szenario.getErwerbssicherheit() == null)
                {
                    cbErwerbssicherheit.SelectedIndex = 0;
                }
                else if (szenario.getErwerbssicherheit().Value == true)
                {
                    cbErwerbssicherheit.SelectedIndex = 1;
                }
                else if (szenario.getErwerbssicherheit().Value == false)
                {
                    cbErwerbssicherheit.SelectedIndex = 2;
                }


                neImmobilienpreis.Value = szenario.getVersorgungsWegWohnRiester().getImmobilienpreis();
                neEigenkapital.Value = szenario.getVersorgungsWegWohnRiester().getEigenkapital();
                // The loan amount is a read-only output. Its value always comes from the scenario
                // and is never edited here.
                naDarlehensHoehe.Value = szenario.getVersorgungsWegWohnRiester().getDarlehenssumme_BausparvertragOhneRiester();
                // ZERO_SUCHORT_NACH locks all inputs except the purchase time, so the user can
                // only leave this state by choosing another time. validateControl also reports
                // this state as invalid.
                if (szenario.getVersorgungsWegWohnRiester().getKaufzeit() == KaufzeitEnum.ZERO_SUCHORT_NACH)
                {
                    neImmobilienpreis.ReadOnly = true;
                    neEigenkapital.ReadOnly = true;
                    cbDarlehensEndeAlter.Enabled = false;
                    cbErwerbssicherheit.Enabled = false;
                }
                else
                {
                    neImmobilienpreis.ReadOnly = false;
                    neEigenkapital.ReadOnly = false;
                    cbDarlehensEndeAlter.Enabled = true;
                    cbErwerbssicherheit.Enabled = true;
                }

                // The two path captions depend on both the purchase time and the user setting for
                // Riester pension contracts.
                if (szenario.getVersorgungsWegWohnRiester().getKaufzeit() != KaufzeitEnum.BAUGELAEDNE_GEFUNDEN && Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().isUseRiesterRentenVertrag())
                {
                    lblWohnRiester.Text = "Finanzierung mit Riester-Bausparvertrag";
                    lblRiester.Text = "Baufinanzierung mit Entnahme aus Riester-Renten-Vertrag";
                }
                else
                {
                    lblWohnRiester.Text = "Baufinanzierung ohne Wohn-Riester-Förderung";
                    lblRiester.Text = "Baufinanzierung mit Wohn-Riester-Förderung";
                }
                this.pcbWegLinks.Image = Bilder.getBildWegMitWohnRiester(szenario.getVersorgungsWegWohnRiester(), szenario.getErwerbssicherheit());
                this.pcbWegRechts.Image = Bilder.getBildWegRiesterEntnahme(szenario.getVersorgungsWegWohnRiester(), szenario.getErwerbssicherheit());
            }
            // Runs in both branches, while the guard is still set.
            this.checkValidation();
            updating = false;
        }

        /// <summary>
        /// Linear search for the scenario's current purchase time in the time list. It falls back
        /// to index 0, the first entry, when no match is found.
        /// </summary>
        private int getKaufZeitIndex()
        {
            EvraRia.Collection.Interfaces.IListJN<KaufzeitEnum> enumList = szenario.getVersorgungsWegWohnRiester().getKaufzeitListe();
            for (int i = 0; i < enumList.size(); i++)
            {
                if (szenario.getVersorgungsWegWohnRiester().getKaufzeit() == enumList.get(i))
                {
                    return i;
                }
            }
            return 0;

        }

        /// <summary>
        /// Invalid when nobody is eligible, with an empty error message, or when the purchase time
        /// is ZERO_SUCHORT_NACH, with no message set. Every other state is valid.
        /// </summary>
        public override Common_UI.ApplicationImplementation.Base.ValidationErgebnis validateControl()
        {
            Common_UI.ApplicationImplementation.Base.ValidationErgebnis validationResult = new Common_UI.ApplicationImplementation.Base.ValidationErgebnis();
            if (!this.Kunde.getInteressent().isFoerderfaehig() && !this.IsEhegatteFoerderfaehig())
            {
                validationResult.setErrorMessage(string.Empty);
                validationResult.setIsValid(false);
            }
            else if (szenario.getVersorgungsWegWohnRiester().getKaufzeit() == KaufzeitEnum.ZERO_SUCHORT_NACH)
            {
                validationResult.setIsValid(false);
            }
            else
            {
                validationResult.setIsValid(true);
            }
            return validationResult;
        }
        /// <summary>
        /// A spouse only counts when the customer is married; otherwise false is returned without
        /// calling getEhegatte.
        /// </summary>
        private bool IsEhegatteFoerderfaehig()
        {
            if (!this.Kunde.isVerheiratet())
            {
                return false;
            }
            return this.Kunde.getEhegatte().isFoerderfaehig();
        }

        #region UI-Events
        private void cbKaufzeit_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The cast works because DataUpdated fills the list with KaufzeitType objects as item
            // values.
            KaufzeitType kzt = (KaufzeitType)cbKaufzeit.Value;
            szenario.getVersorgungsWegWohnRiester().setKaufzeit(kzt.getValue());
            this.DataUpdated();
        }

        private void cbDarlehensEndeAlter_SelectedIndexChanged(object sender, EventArgs e)
        {
            szenario.setDarlehensEndeAlterAnzeige((int)cbDarlehensEndeAlter.Value);
            this.DataUpdated();
        }

        /// <summary>
        /// Currency fields write back on Validated, that is after focus leaves the field, not on
        /// every keystroke.
        /// </summary>
        private void neImmobilienpreis_Validated(object sender, EventArgs e)
        {
            szenario.getVersorgungsWegWohnRiester().setImmobilienpreis(neImmobilienpreis.Value);
            this.DataUpdated();
        }

        private void neEigenkapital_Validated(object sender, EventArgs e)
        {
            szenario.getVersorgungsWegWohnRiester().setEigenkapital(neEigenkapital.Value);
            this.DataUpdated();
        }

        private void infoImmobileinpreis_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoWohnRiesterImmobilienpreis", "Immobilienpreis", "Info");
        }

        /// <summary>
        /// Any index other than 0 to 2, for example -1 with nothing selected, leaves the scenario
        /// unchanged, but DataUpdated still runs.
        /// </summary>
        private void cbErwerbssicherheit_SelectedIndexChanged(object sender, EventArgs e)
        {
            switch (this.cbErwerbssicherheit.SelectedIndex)
            {
                case 0:
                    szenario.setErwerbssicherheit(null);
                    break;

                case 1:
                    szenario.setErwerbssicherheit(true);
                    break;

                case 2:
                    szenario.setErwerbssicherheit(false);
                    break;
            }
            this.DataUpdated();
        }
        #endregion
    }
}
