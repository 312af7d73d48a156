/*
 * Builds an offer tab that collects the pension products of the current customer's scenario, keeps
 * only those whose type supports an offer, and lists them in a drop-down. Clicking the button
 * builds offer parameters from the customer's data and has the chosen product print its offer as a
 * PDF into the temp folder. The control then checks that the file exists and opens it with the
 * shell. SetData must run before the button can act, because it fills the list and enables the
 * button.
 */
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using BriroBex.Common;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_UI.ApplicationImplementation.Base;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using SyraNor.Quotes.QuariNia.Contacts;
using Tool_Core.ASt.Model.SzenarioDaten;
using Tool_Core.BAVCheck.Model.SzenarioDaten;
using Tool_Core.FenleBex.Model.SzenarioDaten;
using Tool_Core.Ruerup.Model.SzenarioDaten;

namespace DrateMex.CustomControls
{
    /// <summary>
    /// Offer tab of the evaluation screens: lists the pension products of the scenario that the
    /// quote engines calculate (basic pension, private pension, company pension) and prints the
    /// offer of the chosen one as a PDF, which is then opened.
    /// </summary>
    public class PrintAngebot : UIBasisControl
    {
        private readonly UltraLabel lblProdukt = new UltraLabel();
        private readonly UltraComboEditor cbProduktauswahl = new UltraComboEditor();
        private readonly UltraCheckEditor chkVermittlerangaben = new UltraCheckEditor();
        private readonly UltraButton cmdAngebotErstellen = new UltraButton();
        private readonly UltraLabel lblHinweis = new UltraLabel();

        public PrintAngebot()
        {
            lblProdukt.Text = "Produkt";
            lblProdukt.Location = new Point(16, 20);
            lblProdukt.Size = new Size(120, 20);
            cbProduktauswahl.Location = new Point(140, 18);
            cbProduktauswahl.Size = new Size(300, 21);
            cbProduktauswahl.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            chkVermittlerangaben.Text = "Vermittlerangaben drucken";
            chkVermittlerangaben.Location = new Point(140, 50);
            chkVermittlerangaben.Size = new Size(300, 20);
            chkVermittlerangaben.Checked = true;
            cmdAngebotErstellen.Text = "Angebot erstellen";
            cmdAngebotErstellen.Location = new Point(140, 82);
            cmdAngebotErstellen.Size = new Size(160, 25);
            // The handler reads the product back from the combo's Value, which SetData fills.
            cmdAngebotErstellen.Click += cmdAngebotErstellen_Click;
            lblHinweis.Location = new Point(16, 120);
            lblHinweis.Size = new Size(600, 40);
            // Controls sit at fixed pixel positions; only the combo width can be changed later,
            // through setProduktauswahlWidth.
            Controls.AddRange(new Control[] { lblProdukt, cbProduktauswahl, chkVermittlerangaben, cmdAngebotErstellen, lblHinweis });
        }

        /// <summary>Fills the product list from the scenario of the current customer.</summary>
        public void SetData()
        {
            // The list is cleared first so repeated SetData calls don't stack duplicate entries.
            cbProduktauswahl.Items.Clear();
            // If the scenario is not a Szenario, the cast yields null, every type test in
            // getProdukte fails, and the list stays empty.
            foreach (VersorgungswegRente rente in getProdukte(Kunde.getSzenario() as Szenario))
            {
                // Each entry keeps the product object as its value and the product text as its
                // display text.
                cbProduktauswahl.Items.Add(rente, rente.getProdukt());
            }
            bool produkte = cbProduktauswahl.Items.Count > 0;
            if (produkte)
            {
                // The first product is preselected so an offer can be printed without picking one.
                cbProduktauswahl.SelectedIndex = 0;
            }
            // With an empty list the button is disabled, so the click handler's null check is only
            // a second guard.
            cmdAngebotErstellen.Enabled = produkte;
            lblHinweis.Text = produkte ? string.Empty : "Für diese Beratung ist kein Produkt für ein Angebot ausgewählt.";
        }

        public void setProduktauswahlWidth(int width)
        {
            cbProduktauswahl.Width = width;
        }

        /// <summary>
        /// The products with a quote engine: those chosen for implementation in the
        /// recommendation, or for the modules without that choice the basic and private pension
        /// (and company pension) of the scenario.
        /// </summary>
        public static IListJN<VersorgungswegRente> getProdukte(Szenario szenario)
        {
            // This starts empty. The two recommendation branches replace it with their own list,
            // the others append to it, and a scenario matching no branch yields no products.
            IListJN<VersorgungswegRente> kandidaten = new ListJN<VersorgungswegRente>();
            // The first matching branch wins, so a scenario that is of several of these types is
            // handled by the earliest test.
            if (szenario is BAVCheckSzenario)
            {
                kandidaten = ((BAVCheckSzenario)szenario).getEmpfehlungBAVProdukte().getUmgesetzteRentenprodukteAsList();
            }
            else if (szenario is AVCommonSzenario)
            {
                kandidaten = ((AVCommonSzenario)szenario).getEmpfehlungRentenProdukte().getUmgesetzteRentenprodukteAsList();
            }
            else if (szenario is AStRechnerSzenario)
            {
                EmpfehlungRenteEinmalBeitrag empfehlung = ((AStRechnerSzenario)szenario).getEmpfehlungRentenProdukteEinmalBeitrag();
                // Null entries are allowed here because the filter loop below skips them.
                kandidaten.add(empfehlung.getVersorgungsWegBasisrente());
                kandidaten.add(empfehlung.getVersorgungswegKlassischeRente());
            }
            else if (szenario is RuerupSzenario)
            {
                kandidaten.add(((RuerupSzenario)szenario).getVersorgungsWegBasisrente());
                kandidaten.add(((RuerupSzenario)szenario).getVersorgungswegKlassischeRente());
            }
            else if (szenario is FenleBexSzenario)
            {
                FenleBexSzenario fenleBex = (FenleBexSzenario)szenario;
                kandidaten.add(fenleBex.getVersorgungsWegBasisrente());
                kandidaten.add(fenleBex.getVersorgungswegKlassischeRente());
                kandidaten.add(fenleBex.getVersorgungsWegBetrieblicheAltersVorsorge());
            }

            IListJN<VersorgungswegRente> produkte = new ListJN<VersorgungswegRente>();
            foreach (VersorgungswegRente rente in kandidaten)
            {
                // Order is kept. For example, basic, classic and company pension with the classic
                // one ignored gives two entries.
                if (rente != null && !rente.isIgnore() && hatAngebot(rente))
                {
                    produkte.add(rente);
                }
            }
            return produkte;
        }

        private static bool hatAngebot(VersorgungswegRente rente)
        {
            // This is a plain type test; any other kind of VersorgungswegRente is left out of the
            // offer list.
            return rente is VersorgungsWegBasisrente || rente is VersorgungswegKlassischeRente
                   || rente is VersorgungsWegBetrieblicheAltersVorsorge || rente is VersorgungsWegBAVUnterstuetzungskasse
                   || rente is VersorgungsWegBAVPensionskasse || rente is VersorgungsWegBAVPensionsfonds || rente is VersorgungsWegBAVDirektzusage;
        }

        /// <summary>
        /// Offer parameters for the customer (insured person and owner) and the adviser, with a
        /// new file in the temp folder, so repeated offers never overwrite an open PDF.
        /// </summary>
        public static OfferParameter erzeugeOfferParameter(Kunde kunde, VersorgungswegRente rente, bool vermittlerangaben)
        {
            OfferParameter param = new OfferParameter();
            param.getPrintOptions().OutputFileName = Guid.NewGuid() + ".pdf";
            param.getPrintOptions().OutputPath = Path.GetTempPath();
            // The checkbox state decides whether adviser details are printed in the offer.
            param.getPrintOptions().PrintBroker = vermittlerangaben;
            // The occupation fields are asked only in the proposal; the offer takes defaults.
            param.setClient(CLHelper.generateClient(
                true,
                kunde.getInteressent().getAlterExakt(rente.getVersicherungsbeginnVI()),
                kunde.getInteressent().getGeschlecht(),
                kunde.getInteressent().isRaucher(),
                false,
                kunde.getInteressent().getTitel(),
                kunde.getInteressent().getVorname(),
                kunde.getInteressent().getName(),
                kunde.getInteressent().getGeburtsdatum(),
                kunde.getAdresse(),
                kunde.getKontaktdaten(),
                string.Empty,
                -1,
                -1,
                kunde.isVerheiratet(),
                kunde.getInteressent().getBerufsgruppe(),
                kunde.getInteressent().getNationalitaet(),
                kunde.getInteressent().getGeburtsland(),
                Contact_Enums.DeskworkAllocation.Median,
                Contact_Enums.EducationLevels.Abitur_oder_ä,
                67));
            param.setBroker(CLHelper.generateBroker(false));
            return param;
        }

        /// <summary>Prints the offer of the product and gives the PDF's path (null if none was written).</summary>
        public static string druckeAngebot(Kunde kunde, VersorgungswegRente rente, bool vermittlerangaben)
        {
            // Every print builds fresh parameters, so each call gets its own GUID file name.
            OfferParameter param = erzeugeOfferParameter(kunde, rente, vermittlerangaben);
            // Printing runs synchronously; the file name the engine used is read from param
            // afterwards.
            rente.PrintOffer(param, null);
            // The name reported by the engine is preferred, and only when it is empty does this
            // fall back to the requested temp path plus GUID name.
            string datei = !string.IsNullOrEmpty(param.getPrintFileName())
                ? param.getPrintFileName()
                : Path.Combine(param.getPrintOptions().OutputPath, param.getPrintOptions().OutputFileName);
            // Null means no PDF exists at that path, and the click handler turns this into a
            // message.
            return File.Exists(datei) ? datei : null;
        }

        private void cmdAngebotErstellen_Click(object sender, EventArgs e)
        {
            // Value is the product object stored in SetData, or null when nothing is selected.
            VersorgungswegRente rente = cbProduktauswahl.Value as VersorgungswegRente;
            if (rente == null)
            {
                return;
            }
            // Printing blocks the UI thread, so a wait cursor is shown around it.
            Cursor = Cursors.WaitCursor;
            string datei = druckeAngebot(Kunde, rente, chkVermittlerangaben.Checked);
            Cursor = Cursors.Default;
            if (datei == null)
            {
                // The message names the product by its display text from the combo.
                MessageBox.Show("Für das Produkt \"" + cbProduktauswahl.Text + "\" kann kein Angebot erstellt werden!");
                return;
            }
            // A missing PDF viewer leaves the file in the temp folder.
            try
            {
                // The PDF opens with the program the shell associates with it.
                Common_UI.Util.ExternProzessStarter.shellStart(datei);
            }
            catch (Exception)
            {
            }
        }
    }
}
