/*
 * Customizes the tool's customer evaluation control. The constructor builds the designer layout
 * and moves the added offer tab behind the report tab. initAuswertung fills the protocol, table
 * and offer sub-controls from the customer's scenario and may force the product to the immediate
 * classic pension. It then checks and enables the product-analysis boxes that match the selected
 * product and payout type. Finally it writes the recommended product and fund names into their
 * captions and caps the scenario's fund-switch count.
 */
#region using

using System;
using System.Windows.Forms;

using Common_Core.Model.SzenarioDaten;

using Common_Print;
using Common_Print.Interfaces;
using Common_Base;
using Common_Base.Application;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;

using Common_UI.Auswertung;

using Tool_Core.ASt.Model.SzenarioDaten;
using DrateMex.CustomControls;
using DrateMex.Print;

#endregion

namespace DrateMex.ASTCustom
{
    /// <summary>
    /// ASt-Auswertung: Kundenauswertung
    /// </summary>
    public partial class Auswertung : Tool_UI.ASt.ApplicationControls.Auswertung
    {
        #region Constructors

        /// <summary>
        /// Order matters here: the tab keyed uTabAngebot exists only after InitializeComponent has
        /// added it, so the Reposition call must stay below it. That call places the tab directly
        /// after the report tab.
        /// </summary>
        public Auswertung()
        {
            InitializeComponent();
            
            setVisualStyle();
            registerKeyEventHandler(this);
            this.utabCtrlAuswertung.Tabs["uTabAngebot"].Reposition(utabReport.Tab, Infragistics.Win.RelativePosition.AfterTab);
        }

        #endregion

        #region Methods


        protected override void initAuswertung()
        {
            // The cast needs the scenario to be an AStRechnerSzenario and throws
            // InvalidCastException otherwise. rsz is the same scenario whose product selection and
            // fund-switch count are changed further down.
            var rsz = (AStRechnerSzenario)this.Kunde.getSzenario();
            //Für das ViewDokument:
            this.beratungsprotokoll1.setData();
            // Built as Name_Vorname_Vermittlerprotokoll_ plus the short calculation date.
            // DocumentName below puts the current program name where this has the fixed protocol
            // part.
            this.beratungsprotokoll1.DefaultDocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_Vermittlerprotokoll_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();

            this.auswertungTabellen2.setData();
            this.TextGenerator = this.getTXTextGenReport();
            this.DocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + Kunde.getAktuellesProgramm().getProgrammName() + "_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
            this.Beratungsdatum.Value = Kunde.getSzenario().getBeratungsDatum().getDateTime();
            this.printAngebot1.SetData();
            // When the proposed retirement age is below the earliest subsidized Basisrente age,
            // for example 61 against 62, the scenario switches to the immediate classic pension,
            // so the Basisrente branch below cannot be taken.
            // AuswertungTabellen.customInitialization applies the same rule.
            if (Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VORGESCHLAGENE_RENTENBEGINNPHASE) < Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente())
            {
                rsz.setSelectedRentenprodukt(Rentenprodukt.KLASSISCHERENTE_SOFORTBEGINN);
            }
            // Szenariodaten laden und darstellen:
            if (rsz.getSelectedRentenprodukt() == Rentenprodukt.BASISRENTE_SOFORTBEGINN) //basissofortrente
            {
                // Each branch checks and enables one of the three product-analysis boxes and one
                // of the two capital-analysis boxes. It unchecks and disables the others, so no
                // disabled box is left checked.
                this.chkProduktAnalyseBasisrente.Checked = true; //Basisrente visible an
                this.chkProduktAnalyseBasisrente.Enabled = true;

                this.chkProduktAnalyseKlassischeRente.Checked = false; //klassische Rente visible aus
                this.chkProduktAnalyseKlassischeRente.Enabled = false;

                this.chkProduktAnalyseKlassischeRenteKapital.Checked = false; //klassische Rente Kapital visible aus
                this.chkProduktAnalyseKlassischeRenteKapital.Enabled = false;

                //Produktanalyse Kapital umstellen auf Basisrente-Version
                this.chkProduktanalyseKapital.Checked = true;
                this.chkProduktanalyseKapital.Enabled = true;

                this.chkProduktanalyseKapitalKapital.Checked = false;
                this.chkProduktanalyseKapitalKapital.Enabled = false;
            }
            else
            {
                this.chkProduktAnalyseBasisrente.Checked = false; //Basisrente visible aus
                this.chkProduktAnalyseBasisrente.Enabled = false;
                // Any payout type other than RENTE falls to the capital branch, which uses the
                // capital variants of both the classic-pension analysis and the fund analysis.
                if (rsz.getAuszahlungsart()==Auszahlungsart.RENTE) //Klassische Rente
                {
                    this.chkProduktAnalyseKlassischeRente.Checked = true; //Rente visible an
                    this.chkProduktAnalyseKlassischeRente.Enabled = true;

                    this.chkProduktAnalyseKlassischeRenteKapital.Checked = false; //Rente Kapital visible aus
                    this.chkProduktAnalyseKlassischeRenteKapital.Enabled = false;

                    //Produktanalyse Kapital umstellen auf normale Version
                    this.chkProduktanalyseKapital.Checked = true;
                    this.chkProduktanalyseKapital.Enabled = true;

                    this.chkProduktanalyseKapitalKapital.Checked = false;
                    this.chkProduktanalyseKapitalKapital.Enabled = false;
                }
                else //Rente Kapital
                {
                    this.chkProduktAnalyseKlassischeRente.Checked = false; //Rente visible aus
                    this.chkProduktAnalyseKlassischeRente.Enabled = false;

                    this.chkProduktAnalyseKlassischeRenteKapital.Checked = true; //Rente Kapital visible an
                    this.chkProduktAnalyseKlassischeRenteKapital.Enabled = true;

                    //Produktanalyse Kapital umstellen auf Rentenkapital-Version
                    this.chkProduktanalyseKapital.Checked = false;
                    this.chkProduktanalyseKapital.Enabled = false;

                    this.chkProduktanalyseKapitalKapital.Checked = true;
                    this.chkProduktanalyseKapitalKapital.Enabled = true;
                }
            }

            // Texte im CheckboxenUpdate
            this.chkProduktAnalyseBasisrente.Text = string.Format(this.chkProduktAnalyseBasisrente.Text,
                                                                  rsz.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getProdukt());
            
            // Like the line above, the caption serves as a format string that gets the recommended
            // product name. Once its placeholder is filled, a later call has nothing left to
            // replace.
            this.chkProduktAnalyseKlassischeRente.Text = string.Format(this.chkProduktAnalyseKlassischeRente.Text,
                                                                       rsz.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getProdukt());

            this.chkProduktAnalyseKlassischeRenteKapital.Text = string.Format(this.chkProduktAnalyseKlassischeRenteKapital.Text,
                                                                              rsz.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().getProdukt());

            string fondsName = rsz.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().getProdukt();
            // The fund-switch count is capped by the fund's span in whole years from contribution
            // start to retirement start. With a span of 10, a count of 12 exceeds it and is stored
            // as 9, the span minus one.
            if (rsz.getAnzahlFondswechsel() >
                rsz.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().getRentenbeginnJahr().getYear() -
                rsz.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().getBeitragsbeginn().getYear())
            {
                rsz.setAnzahlFondswechsel(rsz.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().getRentenbeginnJahr().getYear() -
                                          rsz.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().getBeitragsbeginn().getYear() - 1);
            }
            // These captions use the literal token <varInvestmentfonds> rather than a format
            // placeholder and receive the equity fund name. Both boxes are updated, whichever one
            // is enabled.
            this.chkProduktanalyseKapital.Text = this.chkProduktanalyseKapital.Text.Replace("<varInvestmentfonds>", fondsName); 
            this.chkProduktanalyseKapitalKapital.Text = this.chkProduktanalyseKapitalKapital.Text.Replace("<varInvestmentfonds>", fondsName);   

        }

        /// <summary>
        /// Creates a new report generator on every call; initAuswertung stores it in TextGenerator.
        /// </summary>
        private TXTextGenReportAST getTXTextGenReport()
        {
            return new TXTextGenReportAST();
        }

        #endregion
    }
}
