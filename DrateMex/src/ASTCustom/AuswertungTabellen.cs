/*
 * Decides which product and fund analysis entries of the customer's evaluation tables are shown
 * and preselected, then binds the table checkboxes to those entries. customInitialization works on
 * the scenario's AuswertungTabellenData in a fixed order. First it applies the early-retirement
 * rule to the Basisrente entries and to the selected product. Next it clears selections and sets
 * captions from the recommended product names. Then the selected product and payout type decide
 * which pension entries are visible and selected. Last come the equity and bond fund entries.
 */
using Common_Base;
using Common_Base.Application;

using Common_Core.Model.SzenarioDaten;

using Common_UI.Auswertung;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using Tool_UI.ASt.Auswertung;
using Tool_Core.ASt.Model.SzenarioDaten;




namespace DrateMex.ASTCustom
{
    public class AuswertungTabellen : Tool_UI.ASt.Auswertung.AuswertungTabellen
    {
        #region Constructors

        public AuswertungTabellen()
        {
        }
        #endregion
        protected override void customInitialization()
        {

            
            // Same early-retirement rule as in Auswertung.initAuswertung. A proposed retirement
            // age below the earliest subsidized Basisrente age hides and deselects both Basisrente
            // entries; otherwise they are shown. Either way, the product branch below sets their
            // final visibility again.
            if (Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VORGESCHLAGENE_RENTENBEGINNPHASE) < Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente())
            {
                Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").setSelected(false); //Basisrente sofort oder mit Aufschub	
                Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").setSelected(false); //Basisrente Leist. Grafik - befr.Altersvers.


                Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").setVisible(false); //Basisrente sofort oder mit Aufschub	
                Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").setVisible(false); //Basisrente Leist. Grafik - befr.Altersvers.
            }
            else
            {
                Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").setVisible(true); //Basisrente sofort oder mit Aufschub	
                Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").setVisible(true); //Basisrente Leist. Grafik - befr.Altersvers.
            }

            // The as-cast yields null when the table data is of another type, and the first call
            // on tabellendaten then throws NullReferenceException. The direct cast on the next
            // line throws InvalidCastException instead.
            var tabellendaten = Kunde.getSzenario().getAuswertungTabellenData() as AuswertungTabellenDataASt;
            var aStRechnerSzenario = (AStRechnerSzenario)Kunde.getSzenario();
            // The selected product is forced to the immediate classic pension before the product
            // check below reads it. A customer below the earliest Basisrente age therefore never
            // gets the Basisrente entries selected.
            if (Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VORGESCHLAGENE_RENTENBEGINNPHASE) < Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente())
            {
                aStRechnerSzenario.setSelectedRentenprodukt(Rentenprodukt.KLASSISCHERENTE_SOFORTBEGINN);
            }

            tabellendaten.clearSelected();
            // neue Changes für die Produktgrafiken

            tabellendaten.getAnalyseAStWege("PRIVATE_RENTE_KAPITAL_LEISTUNGSPHASE").setVisible(false);
            // The capital payout phase entry is hidden just above in every case, and the four
            // pension entries are deselected here. Only the branches below select pension entries
            // again.
            tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").setSelected(false);
            tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").setSelected(false);
            tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").setSelected(false);
            tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").setSelected(false);

            // Each caption is the product name plus a phase suffix, so a recommended product named
            // P yields P - Ansparphase and P - Leistungsphase. The equity fund savings caption is
            // fixed here and may be replaced further down.
            tabellendaten.getAnalyseAStWege("AKTIENFONDS_ANSPARPHASE").setText("Aktienfonds - Ansparphase");
            tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").setText(aStRechnerSzenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getProdukt() + " - Ansparphase");
            tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").setText(aStRechnerSzenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getProdukt() + " - Leistungsphase");
            tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").setText(aStRechnerSzenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getProdukt() + " - Ansparphase");
            tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").setText(aStRechnerSzenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getProdukt() + " - Leistungsphase");
            tabellendaten.getAnalyseAStWege("PRIVATE_RENTE_KAPITAL_ANSPARPHASE").setText(aStRechnerSzenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().getProdukt() + " - Ansparphase");

            // With Basisrente selected, both Basisrente entries are shown and selected. Both
            // classic pension entries and the capital savings entry are hidden, and their
            // selection is left as it was.
            if (aStRechnerSzenario.getSelectedRentenprodukt() == Rentenprodukt.BASISRENTE_SOFORTBEGINN) //basissofortrente
            {
                tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").setVisible(true); //Basisrente sofort oder mit Aufschub	
                tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").setSelected(true);
                tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").setVisible(true); //Basisrente Leist. Grafik - befr.Altersvers.
                tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").setSelected(true);

                tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").setVisible(false); //Klassische Rente Grafik - bet.Altersvers.
                tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").setVisible(false); //Klassische Rente Leist. Grafik - bet.Altersvers.
                tabellendaten.getAnalyseAStWege("PRIVATE_RENTE_KAPITAL_ANSPARPHASE").setVisible(false);
            }
            else
            {
                tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").setVisible(false); //Basisrente sofort oder mit Aufschub	
                tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").setVisible(false); //Basisrente Leist. Grafik - befr.Altersvers.

                // Any payout type other than KAPITAL takes the else branch. With KAPITAL the
                // classic pension entries are hidden, and only the capital savings entry is shown
                // and selected.
                if (aStRechnerSzenario.getAuszahlungsart() == Auszahlungsart.KAPITAL)
                {
                    tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").setVisible(false); //Klassische Rente Grafik - bet.Altersvers.
                    tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").setVisible(false); //Klassische Rente Leist. Grafik - bet.Altersvers.
                    tabellendaten.getAnalyseAStWege("PRIVATE_RENTE_KAPITAL_ANSPARPHASE").setVisible(true);
                    tabellendaten.getAnalyseAStWege("PRIVATE_RENTE_KAPITAL_ANSPARPHASE").setSelected(true);
                }
                else
                {
                    // Otherwise both classic pension entries are shown and selected, and the
                    // capital savings entry is hidden.
                    tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").setVisible(true); //Klassische Rente Grafik - bet.Altersvers.
                    tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").setSelected(true);
                    tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").setVisible(true); //Klassische Rente Leist. Grafik - bet.Altersvers.
                    tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").setSelected(true);
                    tabellendaten.getAnalyseAStWege("PRIVATE_RENTE_KAPITAL_ANSPARPHASE").setVisible(false);
                }
            }

            //Seite 3: Fonds sollen immer drin sein
            tabellendaten.getAnalyseAStWege("AKTIENFONDS_ANSPARPHASE").setVisible(true);
            // The equity fund savings entry is shown and selected for every product, while both
            // bond fund entries stay hidden.
            tabellendaten.getAnalyseAStWege("AKTIENFONDS_ANSPARPHASE").setSelected(true);
            tabellendaten.getAnalyseAStWege("RENTENFONDS_ANSPARPHASE").setVisible(false);
            tabellendaten.getAnalyseAStWege("RENTENFONDS_LEISTUNGSPHASE").setVisible(false);

            // Only the immediate classic pension with capital payout renames the equity fund
            // savings entry to a capital benefit and hides and deselects its payout phase. Every
            // other combination, Basisrente included, shows and selects that payout phase.
            if (aStRechnerSzenario.getSelectedRentenprodukt() == Rentenprodukt.KLASSISCHERENTE_SOFORTBEGINN && aStRechnerSzenario.getAuszahlungsart() == Auszahlungsart.KAPITAL)
            {
                tabellendaten.getAnalyseAStWege("AKTIENFONDS_ANSPARPHASE").setText("Aktienfonds Kapitalleistung");
                tabellendaten.getAnalyseAStWege("AKTIENFONDS_LEISTUNGSPHASE").setVisible(false);
                tabellendaten.getAnalyseAStWege("AKTIENFONDS_LEISTUNGSPHASE").setSelected(false);
            }
            else
            {
                tabellendaten.getAnalyseAStWege("AKTIENFONDS_LEISTUNGSPHASE").setVisible(true);
                tabellendaten.getAnalyseAStWege("AKTIENFONDS_LEISTUNGSPHASE").setSelected(true);
            }

            // Bindings

            //Seite 3: Versorgungswege wie gehabt
            setBindings(this.chkBasisrenteAnsparphase, tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE"));
            // Bindings are set only after every flag and caption above is final, pairing each
            // checkbox with the entry of the same product and phase. The capital payout phase
            // entry is bound even though it was hidden earlier.
            setBindings(this.chkBasisrenteLeistungsphase, tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE"));
            setBindings(this.chkPrivateRenteAnsparphase, tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE"));
            setBindings(this.chkPrivateRenteLeistungsphase, tabellendaten.getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE"));
            setBindings(this.chkPrivateRenteKapitalAnsparphase, tabellendaten.getAnalyseAStWege("PRIVATE_RENTE_KAPITAL_ANSPARPHASE"));
            setBindings(this.chkPrivateRenteKapitalLeistungsphase, tabellendaten.getAnalyseAStWege("PRIVATE_RENTE_KAPITAL_LEISTUNGSPHASE"));
            setBindings(this.chkAktienfondsAnsparphase, tabellendaten.getAnalyseAStWege("AKTIENFONDS_ANSPARPHASE"));
            setBindings(this.chkAktienfondsLeistungsphase, tabellendaten.getAnalyseAStWege("AKTIENFONDS_LEISTUNGSPHASE"));
            // The bond fund checkboxes get no binding and are hidden directly, matching the hidden
            // bond fund entries.
            this.chkRentenfondsAnsparphase.Visible = false;
            this.chkRentenfondsLeistungsphase.Visible = false;
        }
    }
}
