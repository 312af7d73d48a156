/*
 * Builds the evaluation screen for one customer scenario, with separate document and offer areas
 * for the prospect (VI) and, when one exists, the partner (PA). The constructor reads the scenario
 * once and sets which tabs, groups, error labels and per-contract evaluation controls are visible.
 * It also enables or disables them from that data. The offer buttons share PrintAngebot, which
 * fills an OfferParameter from customer and pension-path data. It then has the pension path print
 * the offer and opens the resulting file. Other handlers open external pages, modal product-info
 * dialogs or applicant editors.
 */
using System;
using DrateMex.ApplicationFrames.Produktinformationen;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using EvnoTo.TORRAREL.Model.SzenarioDaten;
using DrateMex.ApplicationFrames;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Printing;
using BriroBex.Common;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Util;
using EvraRia.Util;
using Infragistics.Win.UltraWinTabControl;

namespace DrateMex.TORRAREL.ApplicationControls
{
    public partial class Auswertung : Common_UI.ApplicationControls.Auswertung
    {
        /// <summary>
        /// Scenario of the current customer, cast to TORRARELSzenario once in the constructor; every
        /// handler below reads the VI and PA data from this field.
        /// </summary>
        private readonly TORRARELSzenario szenario;

        public Auswertung()
        {
            // Controls must exist before anything below touches them, so this stays first.
            InitializeComponent();
            // Without an application context the setup below is skipped, which leaves the scenario
            // field unassigned and all controls in their designer state.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            setVisualStyle();
            utabCtrlAuswertung.Tabs["utabTabellen"].Visible = false;
            // Moves the offer tab directly after the report tab; the partner tab may later be
            // inserted in between.
            utabCtrlAuswertung.Tabs["uTabAngebot"].Reposition(utabReport.Tab, Infragistics.Win.RelativePosition.After);

            Image pdfImage = ResourceHelper.getResourceImage("PDF.png");
            btnAntrag_PA.Appearance.Image = pdfImage;
            cmdAngebotErstellen_PA.Appearance.Image = pdfImage;
            btnAntrag_VI.Appearance.Image = pdfImage;
            cmdAngebotErstellen_VI.Appearance.Image = pdfImage;

            Image editImage = ResourceHelper.getResourceImage("New Edit16.png");
            btnAntragstellerPA.Appearance.Image = editImage;
            btnAntragstellerVI.Appearance.Image = editImage;

            // The cast throws if the customer's scenario is not a TORRARELSzenario.
            szenario = (TORRARELSzenario)Kunde.getSzenario();
            UltraTab tabDokuPA = utabCtrlAuswertung.Tabs["uTabDokuPA"];

            // A non-empty error text from the prospect's defaults disables the whole prospect
            // offer group and shows that text instead.
            if (szenario.getPersonenDatenTORRAREL_VI().getVorgabenErrorGIR().Length > 0)
            {
                grpAngebotProdukt_VI.Enabled = false;
                lblFehlerVI.Visible = true;
                lblFehlerVI.Text = szenario.getPersonenDatenTORRAREL_VI().getVorgabenErrorGIR();
            }
            else
            {
                grpAngebotProdukt_VI.Enabled = true;
                lblFehlerVI.Visible = false;
            }

            // Cleared up front so the partner error label is empty both when there is no partner
            // and when the partner has no error.
            lblFehler_PA.Text = string.Empty;
            if (szenario.getPersonenDatenTORRAREL_PA() != null)
            {
                // With a partner present, the report tab is renamed to mark it as the prospect's
                // documents.
                utabCtrlAuswertung.Tabs["utabReport"].Text = "Dokumente - Interessent";
                if (szenario.getPersonenDatenTORRAREL_PA().getVorgabenErrorGIR().Length > 0)
                {
                    lblFehler_PA.Text = szenario.getPersonenDatenTORRAREL_PA().getVorgabenErrorGIR();
                    grpAngebotProdukt_PA.Enabled = false;
                }
                else
                {
                    grpAngebotProdukt_PA.Enabled = true;
                }

                tabDokuPA.Visible = true;
                // Runs after the offer tab was placed after the report tab, so the final order is
                // report, partner documents, offer.
                tabDokuPA.Reposition(utabReport.Tab, Infragistics.Win.RelativePosition.After);

                // The contract count decides how many of the three evaluation controls are shown,
                // each bound to its one-based contract number. With 2 contracts, PA_1 and PA_2 get
                // indexes 1 and 2 and PA_3 is hidden. With 5 contracts, only the first three are
                // shown.
                int anzahlVertraegePA = szenario.getPersonenDatenTORRAREL_PA().getVertragsdatenTORRAREL().size();
                if (anzahlVertraegePA > 0)
                {
                    ctrlAuswertung_PA_1.Visible = true;
                    ctrlAuswertung_PA_1.setData(VIPA.PA, 1);
                }
                else
                {
                    ctrlAuswertung_PA_1.Visible = false;
                }
                if (anzahlVertraegePA > 1)
                {
                    ctrlAuswertung_PA_2.Visible = true;
                    ctrlAuswertung_PA_2.setData(VIPA.PA, 2);
                }
                else
                {
                    ctrlAuswertung_PA_2.Visible = false;
                }
                if (anzahlVertraegePA > 2)
                {
                    ctrlAuswertung_PA_3.Visible = true;
                    ctrlAuswertung_PA_3.setData(VIPA.PA, 3);
                }
                else
                {
                    ctrlAuswertung_PA_3.Visible = false;
                }

                grpAngebotProdukt_PA.Visible = true;
            }
            else
            {
                // Without a partner, every partner tab, control and offer group is hidden, and the
                // report tab keeps the plain title.
                utabCtrlAuswertung.Tabs["utabReport"].Text = "Dokumente";
                tabDokuPA.Visible = false;
                ctrlAuswertung_PA_3.Visible = false;
                ctrlAuswertung_PA_2.Visible = false;
                ctrlAuswertung_PA_1.Visible = false;
                grpAngebotProdukt_PA.Visible = false;
            }

            // The prospect's controls follow the same count rule, independent of whether a partner
            // exists.
            int anzahlVertraegeVI = szenario.getPersonenDatenTORRAREL_VI().getVertragsdatenTORRAREL().size();
            if (anzahlVertraegeVI > 0)
            {
                ctrlAuswertung_VI_1.Visible = true;
                ctrlAuswertung_VI_1.setData(VIPA.VI, 1);
            }
            else
            {
                ctrlAuswertung_VI_1.Visible = false;
            }
            if (anzahlVertraegeVI > 1)
            {
                ctrlAuswertung_VI_2.Visible = true;
                ctrlAuswertung_VI_2.setData(VIPA.VI, 2);
            }
            else
            {
                ctrlAuswertung_VI_2.Visible = false;
            }
            if (anzahlVertraegeVI > 2)
            {
                ctrlAuswertung_VI_3.Visible = true;
                ctrlAuswertung_VI_3.setData(VIPA.VI, 3);
            }
            else
            {
                ctrlAuswertung_VI_3.Visible = false;
            }
        }

        protected override void initAuswertung()
        {
            // Base initialisation runs first; then the date editor is loaded from the scenario's
            // consultation date.
            base.initAuswertung();
            Beratungsdatum.Value = Kunde.getSzenario().getBeratungsDatum().getDateTime();
        }

        private void Beratungsdatum_Validated(object sender, EventArgs e)
        {
            // Writes the edited text back only on validation, so the scenario changes when focus
            // leaves a valid editor, not on every keystroke.
            Kunde.getSzenario().setBeratungsDatum(DateTimeJN.tryParse(Beratungsdatum.Text));
        }

        /// <summary>
        /// Shared by both application-form buttons; both open the same fixed download address in
        /// the shell.
        /// </summary>
        private void btnAntrag_Click(object sender, EventArgs e)
        {
            try
            {
                Common_UI.Util.ExternProzessStarter.shellStart("https://partner.versicherer.example/content/getdownloadlatestversion.jsp?id=1615");
            }
            catch (Exception)
            {
            }
        }

        private void cmdAngebotErstellen_VI_Click(object sender, EventArgs e)
        {
            PrintAngebot(VIPA.VI);
        }

        private void cmdAngebotErstellen_PA_Click(object sender, EventArgs e)
        {
            PrintAngebot(VIPA.PA);
        }

        /// <summary>
        /// Builds and prints an offer for the prospect or the partner, then opens the produced PDF.
        /// </summary>
        private void PrintAngebot(VIPA vipa)
        {
            OfferParameter offer = new OfferParameter();
            // A new GUID per call gives each printout its own file in the temp folder, so repeated
            // prints do not overwrite a file that may still be open.
            offer.getPrintOptions().OutputFileName = Guid.NewGuid() + ".pdf";
            offer.getPrintOptions().OutputPath = Path.GetTempPath();

            var person = Kunde.getPerson(vipa);
            // The pension path supplies the insurance start date, so the client's exact age is
            // measured at that date, not today.
            var versorgungsweg = szenario.getPersonendatenTORRAREL(vipa).getVersorgungswegPRIDEREN();

            Client client = CLHelper.generateClient(
                false,
                person.getAlterExakt(versorgungsweg.getVersicherungsbeginn()),
                person.getGeschlecht(),
                person.isRaucher(),
                false,
                person.getTitel(),
                person.getVorname(),
                person.getName(),
                person.getGeburtsdatum(),
                Kunde.getAdresse(),
                Kunde.getKontaktdaten(),
                string.Empty,
                -1,
                -1,
                Kunde.isVerheiratet(),
                person.getBerufsgruppe(),
                person.getNationalitaet(),
                person.getGeburtsland(),
                SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.DeskworkAllocation.Percent100,
                SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.EducationLevels.University,
                67);
            offer.setClient(client);
            offer.setBroker(CLHelper.generateBroker(false));

            // Standard is the default; an immediately starting pension switches the printout type.
            offer.getPrintOptions().PrintoutType = PrintoutType.Standard;
            if (versorgungsweg.isSofortBeginnendeRente())
            {
                offer.getPrintOptions().PrintoutType = PrintoutType.ImmediateAnnuity;
            }

            // The choice of person selects which broker-data checkbox controls printing and whose
            // applicant becomes the policy owner.
            if (vipa == VIPA.VI)
            {
                offer.getPrintOptions().PrintBroker = chkVermittlerangaben_VI.Checked;
                offer.setOwnerclient(CLHelper.generateOwnerClient(szenario.getPersonendatenTORRAREL(VIPA.VI).getVersorgungswegPRIDEREN().getAntragsteller()));
            }
            else
            {
                offer.getPrintOptions().PrintBroker = chkVermittlerangaben_PA.Checked;
                offer.setOwnerclient(CLHelper.generateOwnerClient(szenario.getPersonendatenTORRAREL(VIPA.PA).getVersorgungswegPRIDEREN().getAntragsteller()));
            }

            // Output name and path must already be set, since they are the fallback location
            // opened below.
            versorgungsweg.PrintOffer(offer);

            try
            {
                // A file name reported by the offer after printing takes precedence; otherwise the
                // temp path and GUID name set above are combined.
                if (!string.IsNullOrEmpty(offer.getPrintFileName()))
                {
                    Common_UI.Util.ExternProzessStarter.shellStart(offer.getPrintFileName());
                }
                else
                {
                    Common_UI.Util.ExternProzessStarter.shellStart(Path.Combine(offer.getPrintOptions().OutputPath, offer.getPrintOptions().OutputFileName));
                }
            }
            catch (Exception)
            {
            }
        }

        private void infoGIR_Click(object sender, EventArgs e)
        {
            // Opens the product information dialog modally.
            new ProduktinformationGIR().ShowDialog();
        }

        private void infoOnline_Click(object sender, EventArgs e)
        {
            try
            {
                Common_UI.Util.ExternProzessStarter.shellStart("https://www.versicherer.example/sofortrente1");
            }
            catch (Exception)
            {
            }
        }

        private void btnAntragstellerVI_Click(object sender, EventArgs e)
        {
            // The prospect's applicant goes in the first argument and the partner slot is null;
            // the partner button below does the reverse.
            new AntragstellerUI(szenario.getPersonendatenTORRAREL(VIPA.VI).getVersorgungswegPRIDEREN().getAntragsteller(), null).ShowDialog();
        }

        private void btnAntragstellerPA_Click(object sender, EventArgs e)
        {
            new AntragstellerUI(null, szenario.getPersonendatenTORRAREL(VIPA.PA).getVersorgungswegPRIDEREN().getAntragsteller()).ShowDialog();
        }
    }
}
