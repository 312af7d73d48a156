/*
 * Ranks insurance tariffs for one request. It reads settings from IInputTarifFinder, chooses a
 * Gattung and a matching set of table, column and relation names by Rentenart, and filters the
 * tariff DataSet through its DefaultViewManager. calculate then works in passes. The first pass
 * scores every tariff reachable from the selected firms with a weighted note sum and sorts the
 * scores ascending. The second pass queries each of the best tariff ids again to build Tarif
 * objects, which are then sorted and given dense ranks. The manager's view settings are shared
 * state that the second pass overwrites, so the order of the steps matters.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using ZaldeNor.Tariffinder.Input;
using ZaldeNor.Tariffinder.Output;
using Common_Base_Calc.Types.Enums;
using System.Data;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using ZaldeNor.Tariffinder.Types;
using EvraRia.Util;

namespace ZaldeNor.Tariffinder.Rechner
{
    public class CalculatorTarifFinder
    {
        /// <summary>
        /// The input is only read. Tarif objects are appended to whatever list the output already
        /// holds, so calculate never clears entries from an earlier call.
        /// </summary>
        private readonly IInputTarifFinder input;
        private readonly IOutputTarifFinder output;


        public CalculatorTarifFinder(IInputTarifFinder input1, IOutputTarifFinder output1)
        {
            this.input = input1;
            this.output = output1;

        }

        /// <summary>
        /// Any exception inside the try block is only written to the console; the method then
        /// returns normally, and the output keeps whatever was added before the failure.
        /// </summary>
        public void calculate()
        {
            // Pairs of (weighted note, tariff id); the id goes through ConvertToDecimal, so a
            // missing Tarif cell gives id 0.
            IListJN<KeyValuePair<Decimal, Decimal>> listeGewichtetenNoteUndTarifId = new ListJN<KeyValuePair<decimal, decimal>>();
            // These defaults, with gattung KLASSISCH, stay in place when Rentenart matches none of
            // the four cases below.
            String strTarifTypId = "Tarif";
            String strGattungsFilter = string.Empty;
            String strRelation = string.Empty;
            
            Gattung gattung = Gattung.KLASSISCH;

            // Each case sets four values that must fit together: the Gattung, the tariff table
            // name, a flag column on Firma that selects firms for this Rentenart, and the
            // Firma-to-tariff relation that CreateChildView uses.
            switch (this.input.getRentenArt())
            {
                case Rententyp.RIESTER:
                    gattung = this.getRelevanteGattungRiester(); 
                    strTarifTypId = "RiesterTarif";
                    strGattungsFilter = "RiesterInAuswahl = 'true'";
                    strRelation = "FirmenschluesselRiesterRel";
                    break;
                case Rententyp.BASISRENTE:
                    gattung = this.getRelevanteGattungBasisrente();
                    strTarifTypId = "BasisrenteTarif";
                    strGattungsFilter = "BasisrenteInAuswahl = 'true'";
                    strRelation = "FirmenschluesselBasisRel";
                    break;
                case Rententyp.PRIVATRENTE:
                    gattung = this.getRelevanteGattungPrivateRente();
                    strTarifTypId = "PrivatRenteTarif";
                    strGattungsFilter = "PrivateRenteInAuswahl = 'true'";
                    strRelation = "FirmenschluesselPrivatRenteRel";
                    break;
                case Rententyp.BETRIEBLICHE_ALTERSVERSORGUNG:
                    gattung = this.getRelevanteGattungBAVDV();
                    strTarifTypId = "BAVTarif";
                    strGattungsFilter = "BAVInAuswahl = 'true'";
                    strRelation = "FirmenschluesselBAVRel";
                    break;
            }
            
            try
            {
                // Views made by CreateDataView, and the child views taken from them, use the
                // RowFilter and Sort set in these DataViewSettings for their table, so a change
                // here affects every view created afterwards.
                DataViewManager dsView = this.input.getTarife().DefaultViewManager;
                dsView.DataViewSettings["Firma"].RowFilter = strGattungsFilter;
                dsView.DataViewSettings["Firma"].Sort = "Firmenschluessel ASC";

                dsView.DataViewSettings[strTarifTypId].Sort = "Tarif ASC";
                String strFilter;
                // Example with Gattung FMB: for BEIDE the filter is Gattung = 'FMB'; for another
                // way X it is Gattung = 'FMB' AND (Versicherungsweg = 'X' OR Versicherungsweg =
                // 'BEIDE'), so rows marked BEIDE match every way.
                if (this.input.getVersicherungsweg() == TF_Versicherungsweg.BEIDE)
                {
                    strFilter = "Gattung = '" + gattung.ToString().ToUpper() + "'";
                }
                else
                {
                    strFilter = "Gattung = '" + gattung.ToString().ToUpper() + "' AND (Versicherungsweg = '" + this.input.getVersicherungsweg().ToString().ToUpper() +
                       "' OR Versicherungsweg = '" + TF_Versicherungsweg.BEIDE.ToString().ToUpper() + "')";
                }
                dsView.DataViewSettings[strTarifTypId].RowFilter = strFilter;

                DataView dv = dsView.CreateDataView(dsView.DataViewSettings["Firma"].Table);
                Int32 anzahlTarife = 0;

                foreach (DataRowView drv in dv)
                {

                    // DataTable.Compute works on the whole table, not on the filtered view, so
                    // this counts every tariff of the firm whatever its Gattung or
                    // Versicherungsweg; the sum over the selected firms becomes maxAnzahlTarife.
                    anzahlTarife += (Int32)this.input.getTarife().Tables[strTarifTypId].Compute("Count(Tarif)", "Firmenschluessel = '" + Convert.ToString(drv["Firmenschluessel"]) + "'");
                    // Contains only this firm's tariffs that pass the Gattung/Versicherungsweg
                    // filter, sorted by Tarif.
                    DataView dv1 = drv.CreateChildView(strRelation);

                    foreach (DataRowView drv1 in dv1)
                    {
                        // Each note is multiplied by its weight and the products are summed; notes
                        // 2.0, 1.5, 3.0, 1.0 with weights 0.4, 0.2, 0.2, 0.2 give 0.8 + 0.3 + 0.6
                        // + 0.2 = 1.9. A missing cell counts as 0.
                        Decimal noteFlexibilitaet = this.ConvertToDecimal(drv1["NoteFlexibilitaet"]) * this.input.getGewichtungFlexibilitaet();
                        Decimal noteSicherheit = this.ConvertToDecimal(drv1["NoteSicherheit"]) * this.input.getGewichtungSicherheit();
                        Decimal noteTransparenz = this.ConvertToDecimal(drv1["NoteTransparenz"]) * this.input.getGewichtungTransparenz();
                        Decimal noteRendite = this.ConvertToDecimal(drv1["NoteRendite"]) * this.input.getGewichtungBruttorendite();

                        Decimal noteGewichtetGesamt = noteFlexibilitaet + noteSicherheit + noteTransparenz + noteRendite;
                        
                        listeGewichtetenNoteUndTarifId.add(new KeyValuePair<Decimal, Decimal>(noteGewichtetGesamt, this.ConvertToDecimal(drv1["Tarif"])));
                    }
                }

                //Zunächst anhand der gewichteten Note sortieren...
                listeGewichtetenNoteUndTarifId.sort((x, y) => x.Key.CompareTo(y.Key));

                // Set before the output list is filled, from the first-pass count, not from the
                // number of Tarif objects produced below.
                this.output.setMaxAnzahlTarife(anzahlTarife);

                //Hier den Bezug zur SG beachten! Im DV Tarif nach Tarif und Gattung filtern (in einer Schleife durch alle Tarife (max. AnzahlTarife))


                for (Int32 i = 0; i < Math.Min(listeGewichtetenNoteUndTarifId.size(), this.input.getAnzahlTarife()); ++i)
                {
                    // Only the first min(list size, getAnzahlTarife()) entries are used, i.e. the
                    // lowest weighted sums; 7 scored tariffs and a requested 5 give indices 0 to
                    // 4.
                    Decimal tarifsortierNr = listeGewichtetenNoteUndTarifId.get(i).Value;

                    // Rebuilds the first-pass filter with an extra Tarif = id condition and
                    // overwrites the shared tariff RowFilter, which afterwards keeps the filter
                    // for the last id.
                    if (this.input.getVersicherungsweg() == TF_Versicherungsweg.BEIDE)
                    {
                        strFilter = "Tarif = " + tarifsortierNr + " AND Gattung = '" + gattung.ToString().ToUpper() + "'";
                    }
                    else
                    {
                        strFilter = "Tarif = " + tarifsortierNr + " AND Gattung = '" + gattung.ToString().ToUpper() + "' AND (Versicherungsweg = '" + this.input.getVersicherungsweg().ToString().ToUpper() +
                           "' OR Versicherungsweg = '" + TF_Versicherungsweg.BEIDE.ToString().ToUpper() + "')";
                    }

                    dsView.DataViewSettings[strTarifTypId].RowFilter = strFilter;

                    // The firm view is created again so its child views use the new tariff filter.
                    // Each matching child row adds one Tarif, so an id found under several firms
                    // or rows adds several objects, and the list can outgrow the requested count.
                    dv = dsView.CreateDataView(dsView.DataViewSettings["Firma"].Table);

                    foreach (DataRowView drv in dv)
                    {
                        DataView dv1 = drv.CreateChildView(strRelation);
                        foreach (DataRowView drv1 in dv1)
                        {
                            // These notes are stored unweighted; gewTarif brings the weighted sum
                            // from the first pass into the Tarif.
                            Decimal noteTransparenz = ConvertToDecimal(drv1["NoteTransparenz"]);
                            Decimal noteFlexibilitaet = ConvertToDecimal(drv1["NoteFlexibilitaet"]);
                            Decimal noteSicherheit = ConvertToDecimal(drv1["NoteSicherheit"]);
                            Decimal noteRendite = ConvertToDecimal(drv1["NoteRendite"]);
                            Decimal gewTarif = listeGewichtetenNoteUndTarifId.get(i).Key;
                            String siegelName = Convert.ToString(drv1["Siegeldateibezeichnung"]);
                            String linkBezeichnung = Convert.ToString(drv1["LinkBezeichnung"]);
                            String link = Convert.ToString(drv1["Link"]);
                            Decimal noteGesamt = ConvertToDecimal(drv1["NoteGesamt"]);
                            String untername = Convert.ToString(drv["Unternehmen"]);
                            String homepagelink = Convert.ToString(drv["Homepagelink"]);
                            // The firm key comes from the tariff row, while the company name and
                            // homepage link come from the parent firm row.
                            Int32 firmenkey = ConvertToInt(drv1["Firmenschluessel"]);

                            // gewTarif goes into the noteGesamt position and the row's NoteGesamt
                            // into noteGesamtInstitut.
                            this.output.getTarifListe().add(new Tarif(untername,
                                Convert.ToString(drv1["TarifBezeichnung"]), 
                                noteTransparenz, 
                                noteFlexibilitaet, 
                                noteSicherheit, 
                                noteRendite, 
                                gewTarif, 
                                siegelName,
                                linkBezeichnung, 
                                link, 
                                noteGesamt, 
                                firmenkey,
                                homepagelink));
                        }
                    }

                }

                //Nun in der Tarifliste aufsteigend anhand der Gesamtnote sortieren...
                this.output.getTarifListe().sort((x, y) => x.getNoteGesamt().CompareTo(y.getNoteGesamt()));

                //...und die Plätze auf den Rängen bestimmen.
                Int32 platz = 1;
                // The place starts at 1 and rises by one only when an entry's value after
                // MathUtilsJN.round(…, 1) differs from its predecessor's; the first entry skips
                // the comparison. Rounded values A, A, B, C give places 1, 1, 2, 3.
                for (Int32 i = 0; i < this.output.getTarifListe().size(); i++)
                {
                    if (i > 0 && MathUtilsJN.round(this.output.getTarifListe().get(i).getNoteGesamt(), 1).CompareTo(MathUtilsJN.round(this.output.getTarifListe().get(i - 1).getNoteGesamt(), 1)) != 0)
                    {
                        ++platz;
                    }
                    this.output.getTarifListe().get(i).setRang(platz);
                }
            }
            catch (Exception ex)
            {
                Console.WriteLine(ex.Message);
            }
        }

        /// <summary>
        /// Returns 0 for null, for DBNull and for any value Convert.ToDecimal rejects, such as
        /// non-numeric text; the exception is swallowed.
        /// </summary>
        private Decimal ConvertToDecimal(object value)
        {
            Decimal retVal = 0;

            try
            {
                if (value != null && value.GetType() != typeof(System.DBNull))
                {
                    retVal = Convert.ToDecimal(value);
                }
            }
            catch
            {
            }

            return retVal;
        }

        /// <summary>
        /// Same pattern for Int32. Convert.ToInt32 rounds fractions to the nearest even integer
        /// (2.5 gives 2, 3.5 gives 4), and an out-of-range value ends as 0 through the swallowed
        /// exception.
        /// </summary>
        private Int32 ConvertToInt(object value)
        {
            Int32 retVal = 0;

            try
            {
                if (value != null && value.GetType() != typeof(System.DBNull))
                {
                    retVal = Convert.ToInt32(value);
                }
            }
            catch
            {
            }

            return retVal;
        }

        

        /// <summary>
        /// Festlegen der relevanten Gattung bei Konstellation Riester.
        /// Erläuterung: Ohne Erwerb eines Eigenheims oder bei einem Eigenheim, das seit mindestens 10 Jahren genutzt wird, gilt:
        /// Bei Vermittlermarkt Klassisch => Gattung = "Klassisch"
        /// Bei Vermittlermarkt Fondsmarkt => Gattung = "FMB"
        /// Bei Vermittlermarkt Honorarberater => Gattung = "FMB"
        /// Andernfalls => Gattung = "Bausparvertrag"
        /// </summary>
        /// <returns></returns>
        private Gattung getRelevanteGattungRiester()
        {
            // Also the result for an Anlegertyp that none of the switches below lists.
            Gattung gattung = Gattung.KLASSISCH;

            if (this.input.isErwerbEigenheim() == false)
            {
                switch (this.input.getAnlegertyp())
                {
                    case TF_Anlegertyp.VERMITTLER_HERKOEMMLICH:
                        gattung = Gattung.KLASSISCH;
                        break;
                    case TF_Anlegertyp.VERMITTLER_FONDSMARKT:
                        gattung = Gattung.FMB;
                        break;
                    case TF_Anlegertyp.KUNDE_HONORARBERATER:
                        gattung = Gattung.FMB;
                        break;
                }
            }
            else
            {
                //Der Käufer soll mindestens seit 10 Jahren in dem Eigentum leben. Falls das Eigentum noch nicht von über 10 Jahren genutzt wird, liegt immer eine andere Gattung vor:
                if (input.getZeitErwerbEigenheim() >= 10)
                {
                    // Reached for 10 or more, so exactly 10 already counts here, while 9 leads to
                    // BAUSPARVERTRAG.
                    switch (this.input.getAnlegertyp())
                    {
                        case TF_Anlegertyp.VERMITTLER_HERKOEMMLICH:
                            gattung = Gattung.KLASSISCH;
                            break;
                        case TF_Anlegertyp.VERMITTLER_FONDSMARKT:
                            gattung = Gattung.FMB;
                            break;
                        case TF_Anlegertyp.KUNDE_HONORARBERATER:
                            gattung = Gattung.FMB;
                            break;
                    }
                } 
                else
                {
                    gattung = Gattung.BAUSPARVERTRAG;
                }
            }

            return gattung;
        }


        /// <summary>
        /// Festlegen der relevanten Gattung bei Konstellation Basisrente.
        /// Erläuterung: Wenn der User seinen Vermittlermarkt angibt + Rentenart kommt es zur Vergabe der nebenstehenden Gattung:
        /// Vermittlermarkt Klassisch = Klassisch
        /// Vermittlermarkt Fondsmarkt = FMB
        /// Vermittlermarkt Honorarberater = FOB
        /// </summary>
        /// <returns></returns>
        private Gattung getRelevanteGattungBasisrente()
        {
            // An Anlegertyp outside the three cases keeps KLASSISCH;
            // getRelevanteGattungPrivateRente uses the same mapping.
            Gattung gattung = Gattung.KLASSISCH;

            switch (this.input.getAnlegertyp())
            {
                case TF_Anlegertyp.VERMITTLER_HERKOEMMLICH:
                    gattung = Gattung.KLASSISCH;
                    break;
                case TF_Anlegertyp.VERMITTLER_FONDSMARKT:
                    gattung = Gattung.FMB;
                    break;
                case TF_Anlegertyp.KUNDE_HONORARBERATER:
                    gattung = Gattung.FOB;
                    break;
            }

            return gattung;
        }


        /// <summary>
        /// Festlegen der relevanten Gattung bei Konstellation Private Rente.
        /// Erläuterung: Wenn der User seinen Vermittlermarkt angibt + Rentenart kommt es zur Vergabe der nebenstehenden Gattung:
        /// Vermittlermarkt Klassisch = Klassisch
        /// Vermittlermarkt Fondsmarkt = FMB
        /// Vermittlermarkt Honorarberater = FOB
        /// </summary>
        /// <returns></returns>
        private Gattung getRelevanteGattungPrivateRente()
        {
            Gattung gattung = Gattung.KLASSISCH;

            switch (this.input.getAnlegertyp())
            {
                case TF_Anlegertyp.VERMITTLER_HERKOEMMLICH:
                    gattung = Gattung.KLASSISCH;
                    break;
                case TF_Anlegertyp.VERMITTLER_FONDSMARKT:
                    gattung = Gattung.FMB;
                    break;
                case TF_Anlegertyp.KUNDE_HONORARBERATER:
                    gattung = Gattung.FOB;
                    break;
            }

            return gattung;
        }


        /// <summary>
        /// Festlegen der relevanten Gattung bei Konstellation BAVDV.
        /// Erläuterung: Wenn "Berechne BoLZ" ausgewählt ist:
        /// Vermittlermarkt Klassisch = Klassisch_BoLZ 
        /// Vermittlermarkt Fondsmarkt = FMB_BoLZ
        /// Vermittlermarkt Honorarberater = FMB_BoLZ
        /// Wenn NICHT "Berechne BoLZ" ausgewählt ist:
        /// Vermittlermarkt Klassisch = unbekannt
        /// Vermittlermarkt Fondsmarkt = FMB_BZML
        /// Vermittlermarkt Honorarberater = FMB_BZML
        /// </summary>
        /// <returns></returns>
        private Gattung getRelevanteGattungBAVDV()
        {
            // Result for an Anlegertyp outside the three cases, whatever isBerechneBOLZ returns.
            Gattung gattung = Gattung.KLASSISCH_BOLZ;

            switch (this.input.getAnlegertyp())
            {
                case TF_Anlegertyp.VERMITTLER_HERKOEMMLICH:
                    if (this.input.isBerechneBOLZ())
                    {
                        gattung = Gattung.KLASSISCH_BOLZ;
                    }
                    else
                    {
                        // UNKNOWN reaches the filter as Gattung = 'UNKNOWN', so only tariff rows
                        // stored with that text match.
                        gattung = Gattung.UNKNOWN;
                    }
                    break;
                case TF_Anlegertyp.VERMITTLER_FONDSMARKT:
                    if (this.input.isBerechneBOLZ())
                    {
                        gattung = Gattung.FMB_BOLZ;
                    }
                    else
                    {
                        gattung = Gattung.FMB_BZML;
                    }
                    break;
                case TF_Anlegertyp.KUNDE_HONORARBERATER:
                    if (this.input.isBerechneBOLZ())
                    {
                        gattung = Gattung.FMB_BOLZ;
                    }
                    else
                    {
                        gattung = Gattung.FMB_BZML;
                    }
                    break;
            }

            return gattung;
        }
    }
}
