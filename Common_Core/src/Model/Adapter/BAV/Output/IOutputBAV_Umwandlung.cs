/*
 * Declares a result holder for the Umwandlung calculation, in which nearly every figure is a
 * decimal with its own set and get, so one side writes values and another reads them back. The
 * figures cover gross bases before conversion, the AN and AG contributions and bases, taxes, the
 * BAV contribution splits, net figures, Umlage amounts and contribution rates for the AG side
 * only. The interface itself ties no value to another. Totals such as SVGesamtAN, GesamtAG or
 * SteuerGesamt are not derived from their parts here, and no order of setter calls is fixed.
 */
namespace Common_Core.Model.Adapter.BAV.Output
{
    public interface IOutputBAV_Umwandlung
    {
        void setSVBruttoInitial(decimal bruttoInitial);

        /// <summary>
        /// Sozialversicherungspflichtiges bzw. bruttoline Gehalt vor Umwandlungsbeitrag bzw. vor Verdienstminderung
        /// </summary>
        decimal getSVBruttoInitial();

        /// <summary>
        /// The SVBrutto figure exists three times, as Initial, AN and AG, each with its own pair;
        /// the per-branch bases further down, from RVBruttoAN to PVBruttoAG, are separate fields
        /// again.
        /// </summary>
        void setSVBruttoAN(decimal bruttoAN);

        decimal getSVBruttoAN();

        void setSVBruttoAG(decimal bruttoAG);

        decimal getSVBruttoAG();

        void setSteuerBrutto(decimal brutto);

        /// <summary>
        /// Lohnsteuerpflichtiges bzw. bruttoline Gehalt vor Umwandlungsbeitrag bzw. vor Verdienstminderung
        /// </summary>
        decimal getSteuerBrutto();

        /// <summary>
        /// RVBeitragAN is declared next to its GesetzlicheRente and Versorgungswerk parts; nothing
        /// here requires the parts to add up to it, so each must be set on its own.
        /// </summary>
        void setRVBeitragAN(decimal beitrag);

        decimal getRVBeitragAN();

        void setRVBeitragGesetzlicheRenteAN(decimal beitrag);

        decimal getRVBeitragGesetzlicheRenteAN();

        void setRVBeitragVersorgungswerkAN(decimal beitrag);

        decimal getRVBeitragVersorgungswerkAN();

        void setAVBeitragAN(decimal beitrag);

        decimal getAVBeitragAN();

        void setKVBeitragAN(decimal beitrag);

        decimal getKVBeitragAN();

        void setPVBeitragAN(decimal beitrag);

        decimal getPVBeitragAN();

        /// <summary>
        /// LST, KIST and SOLZ are kept apart, and Pauschalsteuer and SteuerGesamt below are
        /// independent fields as well.
        /// </summary>
        void setLST(decimal lohnsteuer1);

        decimal getLST();

        void setKIST(decimal kirchensteuer1);

        decimal getKIST();

        void setSOLZ(decimal soli1);

        decimal getSOLZ();

        void setBAVBeitragAG(decimal bavzuschuss1);

        decimal getBAVBeitragAG();

        void setBAVBeitragMitBestand(decimal bavBeitrag1);

        decimal getBAVBeitragMitBestand();

        void setVlGesamtBeitrag(decimal beitrag);

        decimal getVlGesamtBeitrag();

        void setNettoauszahlung(decimal netto);

        decimal getNettoauszahlung();

        

        /// AG Seite
        void setRVBeitragAG(decimal beitrag);

        decimal getRVBeitragAG();

        void setRVBeitragGesetzlicheRenteAG(decimal beitrag);

        decimal getRVBeitragGesetzlicheRenteAG();

        void setRVBeitragVersorgungswerkAG(decimal beitrag);

        decimal getRVBeitragVersorgungswerkAG();

        void setAVBeitragAG(decimal beitrag);

        decimal getAVBeitragAG();

        void setKVBeitragAG(decimal beitrag);

        decimal getKVBeitragAG();

        void setPVBeitragAG(decimal beitrag);

        decimal getPVBeitragAG();

        void setSVGesamtAN(decimal svGesamt1);

        decimal getSVGesamtAN();

        void setSVGesamtAG(decimal svGesamtAg);

        decimal getSVGesamtAG();

        void setGesamtAG(decimal gesamtAG1);

        decimal getGesamtAG();

        void setPauschalsteuer(decimal pauschalsteuer1);

        decimal getPauschalsteuer();

        void setSteuerGesamt(decimal steuerGesamt1);

        decimal getSteuerGesamt();

        void setAGZuschuss(decimal zuschuss);

        decimal getAGZuschuss();

        /// <summary>
        /// Contribution rates are declared only for the AG side; there are no matching AN rate
        /// members.
        /// </summary>
        void setSatzRV_AG(decimal beitragssatz);

        decimal getSatzRV_AG();

        void setSatzAV_AG(decimal beitragssatz);

        decimal getSatzAV_AG(); 
        
        void setSatzKV_AG(decimal beitragssatz);

        decimal getSatzKV_AG();

        void setSatzPV_AG(decimal beitragssatz);

        decimal getSatzPV_AG();

        decimal getGesamtBrutto();

        void setGesamtBrutto(decimal bruttoverdienst);

        /// <summary>
        /// No setter sits next to this getter; setNettoverdienst is declared further down, after
        /// getAGZuschussPKVPPV.
        /// </summary>
        decimal getNettoverdienst();

        void setRVBruttoAN(decimal value);

        decimal getRVBruttoAN();

        void setAVBruttoAN(decimal value);

        decimal getAVBruttoAN();

        void setKVBruttoAN(decimal value);

        decimal getKVBruttoAN();

        void setPVBruttoAN(decimal value);

        decimal getPVBruttoAN();

        void setRVBruttoAG(decimal value);

        decimal getRVBruttoAG();

        void setAVBruttoAG(decimal value);

        decimal getAVBruttoAG();

        void setKVBruttoAG(decimal value);

        decimal getKVBruttoAG();

        void setPVBruttoAG(decimal value);

        decimal getPVBruttoAG();

        /// <summary>
        /// Besides the plain BAVBeitragMitBestand there are AG and AN variants with Bestand, and no
        /// member here relates the three.
        /// </summary>
        void setBAVBeitragAGMitBestand(decimal beitrag);

        decimal getBAVBeitragAGMitBestand();

        
        void setBAVBeitragANMitBestand(decimal beitrag);

        decimal getBAVBeitragANMitBestand();

        void setBAVBeitragSVFrei(decimal bAvBeitragSv);

        decimal getBAVBeitragSVFrei();

        /// <summary>
        /// AGZuschussPKVPPV is one figure, while AGZuschussPKV and AGZuschussPPV further down are
        /// two separate ones; all three are independent fields.
        /// </summary>
        void setAGZuschussPKVPPV(decimal zuschuss);

        decimal getAGZuschussPKVPPV();


        /// <summary>
        /// Nettoverdienst im Umwandlungsjahr nach Arbeitgeber-BAV incl. Sozialversicherung und Steuerabzug incl. BAV-Beitrag AN im Umwandlungsjahr.
        /// </summary>
        void setNettoverdienst(decimal netto);

        void setVLBeitragAG(decimal vlzuschuss1);

        decimal getVLBeitragAG();

        decimal getBAVBeitragSteuerFrei();

        void setBAVBeitragSteuerFrei(decimal beitrag);

        /// <summary>
        /// From here the setters for the 100, 363 and UKDZ splits come as one block and their
        /// getters as another, so adding a value means touching both blocks.
        /// </summary>
        void setBAVBeitrag100AGSVFrei(decimal bavBeitrag100AgsvFrei);

        void setBAVBeitrag100AGSVFreiFuerErsparnis(decimal bavBeitrag100AgsvFreiFuerErsparnis);

        void setBAVBeitrag363AGSVFrei(decimal bavBeitrag363AgsvFrei);

        void setBAVBeitrag363ANSVFrei(decimal bavBeitrag363AnsvFrei);

        /// <summary>
        /// No getBAVBeitragUKDZANSVFrei is declared; the read with this suffix is
        /// getBeitragBAVUKDZANSVFrei, with the words swapped.
        /// </summary>
        void setBAVBeitragUKDZANSVFrei(decimal bavBeitragUkdzansvFrei);

        void setBAVBeitrag100AGSteuerFrei(decimal bavBeitrag100AgSteuerFrei);

        void setBAVBeitrag363AGSteuerFrei(decimal bavBeitrag363AgSteuerFrei);

        void setBAVBeitrag363ANSteuerFrei(decimal bavBeitrag363AnSteuerFrei);

        void setBAVBeitrag363AGNurSteuerFrei(decimal value);

        void setBAVBeitrag363AGSteuerPflicht(decimal value);

        void setBAVBeitrag363ANNurSteuerFrei(decimal value);

        void setBAVBeitrag363ANSteuerPflicht(decimal value);

        


        /// <summary>
        /// Likewise, the read with this suffix is getBeitragBAVUKDZANNurSteuerFrei.
        /// </summary>
        void setBAVBeitragUKDZANNurSteuerFrei(decimal value);

        decimal getBAVBeitrag100AGSteuerFrei();

        decimal getBAVBeitrag363AGSteuerFrei();

        decimal getBAVBeitrag100AGSVFrei();

        decimal getBAVBeitrag100AGSVFreiFuerErsparnis();

        decimal getBAVBeitrag363AGSVFrei();

        decimal getBAVBeitrag363ANSteuerFrei();

        decimal getBAVBeitrag363ANSVFrei();

        decimal getBeitragBAVUKDZANSVFrei();

        decimal getBAVBeitrag363AGNurSteuerFrei();

        decimal getBAVBeitrag363AGSteuerPflicht();

        decimal getBAVBeitrag363ANNurSteuerFrei();

        decimal getBAVBeitrag363ANSteuerPflicht();

        decimal getBeitragBAVUKDZANNurSteuerFrei();

        void setBAVBeitragUKDZAGSVFrei(decimal value);

        decimal getBAVBeitragUKDZAGSVFrei();

        void setBAVBeitragAN(decimal value);

        decimal getBAVBeitragAN();

        /// <summary>
        /// OhneVL variants exist only for the 363 AG and UKDZ AG SVFrei figures, alongside the
        /// plain ones.
        /// </summary>
        void setBAVBeitrag363AGSVFreiOhneVL(decimal bavBeitrag363AGSVFreiOhneVL);

        decimal getBAVBeitrag363AGSVFreiOhneVL();

        void setBAVBeitragUKDZAGSVFreiOhneVL(decimal p);


        decimal getBAVBeitragUKDZAGSVFreiOhneVL();

        void setAGZuschussPKV(decimal zuschuss);

        decimal getAGZuschussPKV();

        void setAGZuschussPPV(decimal zuschuss);

        decimal getAGZuschussPPV();


        /// <summary>
        /// Umlage1 to Umlage3 are numbered slots with a set and get each, and nothing else in the
        /// interface refers to them.
        /// </summary>
        void setUmlage1(decimal beitrag);

        decimal getUmlage1();

        void setUmlage2(decimal beitrag);

        decimal getUmlage2();

        void setUmlage3(decimal beitrag);

        decimal getUmlage3();
    }
}
