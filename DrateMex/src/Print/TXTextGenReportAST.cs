/*
 * Fills the report's text variables for one scenario, then hands the rest to the base report. It
 * reads the recommended one-time-contribution product set from the customer's scenario. It writes
 * gross return, capital and pension figures for the base pension, then contribution labels and
 * amounts for the case with or without a yearly contribution. Last, it prepares the break-even-age
 * calculation by choosing a pension path and a fund path and running them through the fund-switch
 * logic. The gross figures come from the static VeryDirtyNotThreadSaveStuff holder, read between
 * setting and clearing a flag on the base pension path. setSzenario must run first, because every
 * later getSzenario call depends on it.
 */
using EvnoTo.Model.SzenarioDaten.ASt;
using Common_Core.Model;
using Common_Core.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc;
using EvraRia.Util;
using Common_Core.Model.SzenarioDaten.Interfaces;
using EvnoTo.Util;
using Tool_Core.ASt.Model.SzenarioDaten;
using Common_Core.Util;
using Tool_Core.ASt.Model;
using DrateMex.Print;
using Tool_Core.ASt;

namespace DrateMex.Print
{
    /// <summary>
    /// Report text generator that overrides three hooks of the base report: variable replacement,
    /// product names and chart capital. All product data comes from the recommended
    /// one-time-contribution product set of the current scenario.
    /// </summary>
    public class TXTextGenReportAST : Tool_Print.ASt.Print.TXTextGenReport
    {

        /// <summary>
        /// Alle Textvariablen ersetzen
        /// </summary>
        protected override void ErsetzeTextvariablen()
        {
            //Szenario bestimmen
            setSzenario((AStRechnerSzenario)getKunde().getSzenario());

            //BruttoRenten & -Kapitalien
            VersorgungsWegBasisrente VWBasisrente = getSzenario().getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente();
            VWBasisrente.setVeryDirtyHackVALBEREL(true);
            VWBasisrente.getNettorendite(); //Dummy-Aufruf um GnrBruttoRenten zu fuellen
            // The branch is chosen by the pension array and a positive gross contribution alone.
            // The returns and capital arrays are then read as well, so all three arrays need at
            // least four entries for indices 0 to 3.
            if (VeryDirtyNotThreadSaveStuff.GnrBruttoRenten != null
                && VWBasisrente.getBruttobeitragVI() > 0)
            {
                // Placeholders are numbered 1 to 4 while the arrays are indexed 0 to 3, hence i -
                // 1.
                for (int i = 1; i <= 4; i++)
                {
                    // The return uses default number formatting plus a percent sign. The two
                    // amounts below use "C2": currency in the current culture with two decimals.
                    setTxCTextIfExists("<varBruttowertentwicklungBasisrente" + i + ">", VeryDirtyNotThreadSaveStuff.GnrBruttoRenditen[i - 1].ToString() + " %");
                    setTxCTextIfExists("<varKapitalBasisrenteBruttowertentwicklung" + i + ">", VeryDirtyNotThreadSaveStuff.GnrBruttoKapital[i - 1].ToString("C2"));
                    setTxCTextIfExists("<varBruttorenteBasisrenteBruttowertentwicklung" + i + ">", VeryDirtyNotThreadSaveStuff.GnrBruttoRenten[i - 1].ToString("C2"));
                }
            }
            else
            {
                // Without gross data, the same twelve placeholders get zero values. This keeps
                // them from staying in the document as raw variable names.
                for (int i = 1; i <= 4; i++)
                {
                    setTxCTextIfExists("<varBruttowertentwicklungBasisrente" + i + ">", (0).ToString() + " %");
                    setTxCTextIfExists("<varKapitalBasisrenteBruttowertentwicklung" + i + ">", (0).ToString("C2"));
                    setTxCTextIfExists("<varBruttorenteBasisrenteBruttowertentwicklung" + i + ">", (0).ToString("C2"));
                }
            }
            // Cleared after the static data has been read, so later uses of this path run with the
            // flag off.
            VWBasisrente.setVeryDirtyHackVALBEREL(false);

            // Beitragstexte abhängig davon, ob ein laufender Beitrag (Jahr) oder ein Einmalbeitrag (Monat) gewählt wurde
            AStRechnerSzenarioCL aSzenario = (AStRechnerSzenarioCL)getSzenario();
            // Besides returning the yearly or single-payment decision, this call writes the
            // product's contribution variables itself when a yearly contribution applies.
            bool isEinJahr = isJaehrlicherBeitrag(
                                aSzenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente(),
                                aSzenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente(),
                                aSzenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital(),
                                aSzenario.getSelectedRentenprodukt(),
                                aSzenario.getAuszahlungsart());
            // The year always comes from the base pension's insurance start, even when a private
            // pension product is selected.
            int jahr = aSzenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getVersicherungsbeginnVI().getYear();
            // True means a regular contribution is shown as a yearly sum; false gives per-month
            // labels only.
            if (isEinJahr)
            {
                setTxCTextIfExists("<varTextBruttobeitrag>", "Bruttobeitrag Jahr " + jahr);
                setTxCTextIfExists("<varTextNettobeitrag>", "Nettobeitrag Jahr " + aSzenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getVersicherungsbeginnVI().getYear());
                // The equity fund path supplies the fund-side amounts in the yearly case only; the
                // monthly branch sets no fund amounts.
                VersorgungswegFondswechsel fm = getSzenario().getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds();
                // Monthly amounts are scaled to a year, e.g. a gross contribution of 150 gives
                // 1,800.
                setTxCTextIfExists("<varInvestmentfondsBruttobeitrag>", FormatJN.EUROWert(fm.getBruttobeitrag() * 12));
                setTxCTextIfExists("<varInvestmentfondsNettobeitrag>", FormatJN.EUROWert(fm.getNettobeitrag() * 12));
                setTxCTextIfExists("<varInvestmentfondsBruttoBeitrag/12>", FormatJN.EUROWert(fm.getBruttobeitrag() * 12));
                // The tax saving is yearly gross minus yearly net; with gross 150 and net 110 that
                // is 1,800 - 1,320 = 480.
                setTxCTextIfExists("<varInvestmentfondsSteuerersparnis/12>", FormatJN.EUROWert((fm.getBruttobeitrag() * 12) - (fm.getNettobeitrag() * 12)));
                setTxCTextIfExists("<varInvestmentfondsNettoBeitrag/12>", FormatJN.EUROWert(fm.getNettobeitrag() * 12));
                setTxCTextIfExists("<varBeitragJahrOrMonat>", "im ersten Beitragsjahr");
            }
            else
            {
                // The year is appended here too, although the label reads per month.
                setTxCTextIfExists("<varTextBruttobeitrag>", "Bruttobeitrag p.M. " + jahr);
                setTxCTextIfExists("<varTextNettobeitrag>", "Nettobeitrag p.M. " + aSzenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getVersicherungsbeginnVI().getYear());               
                setTxCTextIfExists("<varBeitragJahrOrMonat>", "pro Monat");
            }

            // Variablen füllen
            CommonPrintCL.FillVariablen(VWBasisrente, "Basisrente", this, getKunde());
            CommonPrintCL.FillVariablen(getSzenario().getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente(), "PrivateRente", this, getKunde());

            // Break-Even-Alter bestimmen
            VersorgungswegFondswechsel investmentfondsKlassik = null;
            VersorgungswegRente rente = null;
            // With kapitalgleichrente set to true, a non-base-pension product always gets the
            // classic pension path, whatever the payout type. Both results come back through the
            // ref parameters.
            getVersorgungswege(ref investmentfondsKlassik, ref rente, true, aSzenario);

            //Vorbereitungen Fondswechselalgo
            aSzenario.getBreakEvenAlter().getVersorgungsWegInvestmentfonds().setZinsAnsparphaseManuell(true);
            // The scenario's general growth rate becomes the accumulation-phase rate. The manual
            // flag set just before is what lets this value be used.
            aSzenario.getBreakEvenAlter().getVersorgungsWegInvestmentfonds().setZinsAnsparphase(aSzenario.getWertentwicklung().getWertentwicklungAllgemein());
            // The chosen pension path is stored on the break-even object; later lines read its
            // product back from there.
            aSzenario.getBreakEvenAlter().setVersorgungswegRente(rente);
            
            VersorgungswegRente vwRente = rente;
            
            // Stays 0 when the list of yearly net contributions is empty, so the single-payment
            // amount passed below is then 0.
            decimal totalPremiumForProductForFondswechsellogik = 0;
            if (vwRente.getNettobeitragAlleJahre().size() > 0)
            {
                // Only the first year's net contribution is used. The setValues calls below
                // multiply it by getAnteilEinmalzahlungBeginnjahr, e.g. 10,000 × 0.5 gives 5,000.
                totalPremiumForProductForFondswechsellogik = vwRente.getNettobeitragAlleJahre().get(0).getBetragswert();
            }

            //FondswechslAlgo VW1
            aSzenario.getBreakEvenAlter().getVersorgungsWegInvestmentfonds().setValues(
                                                                                         investmentfondsKlassik.getRententyp(),
                                                                                         vwRente.getNettobeitragAlleJahre(),
                                                                                         aSzenario.AnzahlFondswechsel,
                                                                                         investmentfondsKlassik.EndjahrFondswechsel,
                                                                                         investmentfondsKlassik.FondswechselJahreManuellVorgeben,
                                                                                         0,
                                                                                         totalPremiumForProductForFondswechsellogik * vwRente.getVersorgungsweg().getVersorgungVI().getAnteilEinmalzahlungBeginnjahr(),
                                                                                         true);

            //FondswechslAlgo VW2
            aSzenario.getBreakEvenAlter().getVersorgungsWegInvestmentfonds().setValues(
                                                                                         investmentfondsKlassik.getRententyp(),
                                                                                         vwRente.getNettobeitragAlleJahre(),
                                                                                         aSzenario.AnzahlFondswechsel,
                                                                                         investmentfondsKlassik.EndjahrFondswechsel,
                                                                                         investmentfondsKlassik.FondswechselJahreManuellVorgeben,
                                                                                         0,
                                                                                         totalPremiumForProductForFondswechsellogik * vwRente.getVersorgungsweg().getVersorgungVI().getAnteilEinmalzahlungBeginnjahr(),
                                                                                     true);

            //Break-Even-Kapital ermitteln
            EntnahmeplanItem item = ListHelper.getJahresEntnahmeplanItem(aSzenario.getBreakEvenAlter().getEntnahmeplan(), getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.VI).getYear() - 1);
            // item is the withdrawal-plan entry for the year before the year of the death date for
            // VIPA.VI.
            item.getKapital();

            string productRente = aSzenario.getBreakEvenAlter().getVersorgungswegRente().getProdukt();
            string productKapital = aSzenario.getBreakEvenAlter().getVersorgungsWegInvestmentfonds().getProdukt();

            // Builds one row per plan year with six columns in fixed order: year, front-end load,
            // capital, distribution, taxes and net pension.
            IListJN<object[]> entnahmeplanVW1 = new ListJN<object[]>();
            for (int p = 0; p < aSzenario.getBreakEvenAlter().getEntnahmeplan().size(); p++)
            {
                entnahmeplanVW1.add(new object[] { aSzenario.getBreakEvenAlter().getEntnahmeplan().get(p).getJahr(),aSzenario.getBreakEvenAlter().getEntnahmeplan().get(p).getAusgabeaufschlag(), aSzenario.getBreakEvenAlter().getEntnahmeplan().get(p).getKapital(), aSzenario.getBreakEvenAlter().getEntnahmeplan().get(p).getAusschuettung(),aSzenario.getBreakEvenAlter().getEntnahmeplan().get(p).getSteuern(),aSzenario.getBreakEvenAlter().getEntnahmeplan().get(p).getNettorente()});
            }

            // Runs last, so the base replacement starts only after every variable above has been
            // set.
            base.ErsetzeTextvariablen();
        }

        /// <summary>
        /// Resolves the pension and fund paths used for the break-even logic and returns them
        /// through the two ref parameters.
        /// </summary>
        private void getVersorgungswege(ref VersorgungswegFondswechsel kapital, ref VersorgungswegRente rente, bool kapitalgleichrente, AStRechnerSzenarioCL szenario)
        {
            // The base pension product short-circuits: it always gets the base pension path and
            // the equity fund path, and kapitalgleichrente has no effect.
            if (szenario.getSelectedRentenprodukt() == Rentenprodukt.BASISRENTE)
            {
                rente = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente();
                kapital = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds();
                return;
            }

            // For other products, the payout type Rente or the flag selects the classic pension
            // path; otherwise its capital variant is used.
            if (szenario.getAuszahlungsart() == Auszahlungsart.Rente || kapitalgleichrente)
            {
                rente = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente();
            }
            else
            {
                rente = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital();
            }
            // The fund side is the equity fund path in every case.
            kapital = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds();
        }

        /// <summary>
        /// Picks one of three paths from the product and payout type. It returns true only if that
        /// path is not ignored and its contribution variant is not a single payment. When true, it
        /// also writes five yearly contribution variables for that path.
        /// </summary>
        private bool isJaehrlicherBeitrag(IVersorgungswegRente basisrente, IVersorgungswegRente privateRente, IVersorgungswegRente privatRenteKapital, Rentenprodukt produktAuswahl, Auszahlungsart auszahlungsart)
        {
            // Stays false when the chosen path is ignored or set to a single payment, and then no
            // variables are written here.
            bool isEinJahr = false;
            // Only PRIVATE_RENTE takes the private paths; every other product falls through to the
            // base pension branch.
            if (produktAuswahl == Rentenprodukt.PRIVATE_RENTE)
            {
                // The payout type decides between the classic private pension and its capital
                // variant, mirroring the choice in getVersorgungswege.
                if (auszahlungsart == Auszahlungsart.Rente)
                {
                    isEinJahr = !privateRente.isIgnore() && privateRente.getBeitragsvariante() != Beitragsvariante.AUSWAHL_EINMALBEITRAG;
                    if (isEinJahr)
                    {
                        setTxCTextIfExists("<varRentenproduktBruttobeitrag>", FormatJN.EUROWert(privateRente.getBruttobeitrag() * 12));
                        setTxCTextIfExists("<varRentenproduktNettobeitrag>", FormatJN.EUROWert(privateRente.getNettobeitrag() * 12));
                        setTxCTextIfExists("<varPrivateRenteBruttoBeitragVersicherungsbeginn/12>", FormatJN.EUROWert(privateRente.getBruttobeitrag() * 12));
                        // Saving is yearly gross minus yearly net, e.g. 200 and 140 monthly give
                        // 2,400 - 1,680 = 720.
                        setTxCTextIfExists("<varPrivateRenteSteuerersparnisVersicherungsbeginn/12>", FormatJN.EUROWert((privateRente.getBruttobeitrag() * 12) - (privateRente.getNettobeitrag() * 12)));
                        setTxCTextIfExists("<varPrivateRenteNettoBeitragVersicherungsbeginn/12>", FormatJN.EUROWert(privateRente.getNettobeitrag() * 12));
                    }
                }
                else
                {
                    // Same rule as for the pension variant, applied to the capital variant.
                    isEinJahr = !privatRenteKapital.isIgnore() && privatRenteKapital.getBeitragsvariante() != Beitragsvariante.AUSWAHL_EINMALBEITRAG;
                    if (isEinJahr)
                    {
                        setTxCTextIfExists("<varRentenproduktBruttobeitrag>", FormatJN.EUROWert(privatRenteKapital.getBruttobeitrag() * 12));
                        setTxCTextIfExists("<varRentenproduktNettobeitrag>", FormatJN.EUROWert(privatRenteKapital.getNettobeitrag() * 12));
                        setTxCTextIfExists("<varPrivateRenteBruttoBeitragVersicherungsbeginn/12>", FormatJN.EUROWert(privatRenteKapital.getBruttobeitrag() * 12));
                        setTxCTextIfExists("<varPrivateRenteSteuerersparnisVersicherungsbeginn/12>", FormatJN.EUROWert((privatRenteKapital.getBruttobeitrag() * 12) - (privatRenteKapital.getNettobeitrag() * 12)));
                        setTxCTextIfExists("<varPrivateRenteNettoBeitragVersicherungsbeginn/12>", FormatJN.EUROWert(privatRenteKapital.getNettobeitrag() * 12));
                    }
                }               
            }
            else
            {
                // The product-neutral Rentenprodukt variables are shared by all three branches;
                // only the last three variable names differ by product.
                isEinJahr = !basisrente.isIgnore() && basisrente.getBeitragsvariante() != Beitragsvariante.AUSWAHL_EINMALBEITRAG;
                if (isEinJahr)
                {
                    setTxCTextIfExists("<varRentenproduktBruttobeitrag>", FormatJN.EUROWert(basisrente.getBruttobeitrag() * 12));
                    setTxCTextIfExists("<varRentenproduktNettobeitrag>", FormatJN.EUROWert(basisrente.getNettobeitrag() * 12));
                    setTxCTextIfExists("<varBasisrenteBruttoBeitragVersicherungsbeginn/12>", FormatJN.EUROWert(basisrente.getBruttobeitrag() * 12));
                    setTxCTextIfExists("<varBasisrenteSteuerersparnisVersicherungsbeginn/12>", FormatJN.EUROWert((basisrente.getBruttobeitrag() * 12) - (basisrente.getNettobeitrag() * 12)));
                    setTxCTextIfExists("<varBasisrenteNettoBeitragVersicherungsbeginn/12>", FormatJN.EUROWert(basisrente.getNettobeitrag() * 12));
                }
            }
            return isEinJahr;
        }

        /// <summary>
        /// Setzt die Produkte und Bezeichnungen
        /// </summary>
        protected override void setProdukte()
        {
            // Both the fund product name and the investment path come from the equity fund path of
            // the recommended set.
            setProduktNameInvestmentfonds(getSzenario().getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().getProdukt());
            setInvestmentweg(getSzenario().getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds());
        }
        /// <summary>
        /// Setzt das Kapital für die Grafik
        /// </summary>
        protected override void setProdukteGrafik()
        {                      
            // The chart capital is taken from the same equity fund path that setProdukte uses.
            setKapital(getSzenario().getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds());             
        }
    }
}
