/*
 * Builds the net-cost report for the single pension product given to the constructor.
 * ErsetzeTextvariablen runs the base replacement and keeps only the tab block that matches the
 * product's Rententyp. It then maps that type to a key (Basisrente, BAV, PrivateRente or Riester),
 * and setVersorgungsweg splices the key into placeholder names. setVersorgungsweg reads the chart
 * percentages from the product and runs a tax-saving calculation over the whole customer. It
 * writes monthly euro values into either the combined "Gesamt" placeholders or the per-key ones,
 * depending on the calculation mode. It then renders a 3D pie chart into an image placeholder.
 */
using System;
using System.Drawing.Imaging;
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Steuerersparnis.Output;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Steuerersparnis;
using EvraRia.Util;
using Common_Base.Types.Chart.Enums;
using Common_Print.TextGenerators;
using Common_Print.Util;
using Common_Base.Print;
using Common_Base.Charting.PieChart3D;

namespace Tool_Print.FenleBex.Print
{
    /// <summary>
    /// Spezieller TextGenerator für die Nettoaufwands-Reports.
    /// </summary>
    public class TXTextGenReportNettoaufwand : TXTextGenReportBasis
    {
        // Datenobjekt des Produkts, das zum Kunden gehört
        private readonly VersorgungswegRente weg;

        /// <summary>
        /// Konstruktor.
        /// </summary>
        /// <param name="weg">der Rentenweg</param>
        public TXTextGenReportNettoaufwand(VersorgungswegRente weg)
        {
            // The product is not checked here. A null value fails only when ErsetzeTextvariablen
            // first reads its Rententyp.
            this.weg = weg;
        }

        public override string getFilePathVorlage()
        {
            return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonNettoaufwand.doc";
        }

        /// <summary>
        /// Diese Methode ersetzt die Variablen im Text.
        /// </summary>
        protected override void ErsetzeTextvariablen()
        {
            base.ErsetzeTextvariablen();

            //Setzen der Boolvariablen
            bool hide = weg.getRententyp() != Rententyp.BasisrentePlusUeberschuesse;
            hideTxCTextConditional("<varReiterBasisrenteAnzeigeStart>", "<varReiterBasisrenteAnzeigeEnde>", hide);

            // These five types form the same set that is grouped under the BAV key in the switch
            // below. Both lists must be kept in step.
            hide = weg.getRententyp() != Rententyp.BAV && weg.getRententyp() != Rententyp.UnterstuetzungskasseBilanzlos && weg.getRententyp() != Rententyp.AnwartschaftDirektzusageBilanzielle && weg.getRententyp() != Rententyp.DirektzusageBilanzlos && weg.getRententyp() != Rententyp.AnwartschaftDirektzusageBilanzlos;
            hideTxCTextConditional("<varReiterBAVAnzeigeStart>", "<varReiterBAVAnzeigeEnde>", hide);

            hide = weg.getRententyp() != Rententyp.PrivateRentenversicherung;
            hideTxCTextConditional("<varReiterPrivateRenteAnzeigeStart>", "<varReiterPrivateRenteAnzeigeEnde>", hide);

            hide = weg.getRententyp() != Rententyp.Riester;
            hideTxCTextConditional("<varReiterRiesterAnzeigeStart>", "<varReiterRiesterAnzeigeEnde>", hide);

            // The condition is the constant false, so this block does not depend on the product,
            // unlike the tab blocks above.
            hideTxCTextConditional("<varBAVSozversicherungsfreiJaStart>", "<varBAVSozversicherungsfreiJaEnde>", false);

            setTxCTextIfExists("<varDurchfuehrungswegBAV>", weg.getProdukt());
            // A Rententyp not listed here calls no setVersorgungsweg. For such a product, no
            // net-cost values and no chart are written.
            switch (weg.getRententyp())
            {
                case Rententyp.BasisrentePlusUeberschuesse:
                    setVersorgungsweg("Basisrente");
                    break;
                case Rententyp.BAV:
                case Rententyp.DirektzusageBilanzlos:
                case Rententyp.UnterstuetzungskasseBilanzlos:
                case Rententyp.AnwartschaftDirektzusageBilanzielle:
                case Rententyp.AnwartschaftDirektzusageBilanzlos:         
                    setVersorgungsweg("BAV");
                    break;
                case Rententyp.PrivateRentenversicherung:
                    setVersorgungsweg("PrivateRente");
                    break;
                case Rententyp.Riester:
                    setVersorgungsweg("Riester");
                    break;
            }
        }

        /// <summary>
        /// Setzt die Nettoaufwands-Variablen und die Grafik für den übergebenen Versorgungsweg.
        /// </summary>
        private void setVersorgungsweg(String varWeg)
        {

            string relevanteErsparnis = string.Empty;
            string beitragshoehe = string.Empty;
            // The second chart label ends with the year of the insurance start.
            string zweiterText = string.Format("Vorsorge-Ersparnis {0}",weg.getVersicherungsbeginnVI().getYear());
            var dritterText = "Realbeitrag";
 
            setTxCTextIfExists("<varProduktbezeichnung>",weg.getProdukt());
            
            //Prozentuale Angaben aus Memberdaten holen
            decimal prozentProduktfoerderung = weg.getProzentProduktfoerderung();
            
            // Both this share and the real-contribution share use the calculation base from the
            // application settings. Together with the product-support share, they become the three
            // pie slices.
            decimal prozentSparleistung = weg.getProzentErsparnis(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());

            decimal proznetRealbeitrag = weg.getProzentRealbeitrag(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());

            // The tax-saving service is built from the whole customer, not only from this product.
            // Its output feeds the constant-mode saving and the relevant saving at insurance
            // start.
            IInputSteuerersparnis input = new InputSteuerersparnis(getKunde());
            var steuerErsparnis = new SteuerersparnisService(input);
            IOutputSteuerersparnis output = steuerErsparnis.getOutputSteuerersparnis();

            // A Riester product always goes down the combined path, whatever the calculation mode.
            if (getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.Dynamisch ||
                weg.getRententyp() == Rententyp.Riester)
            {
                // The key is placed inside literal braces. For example, "BAV" gives the
                // placeholder <varSparleistungBeginnJahr_{Gesamt}_{BAV}>.
                setTxCTextIfExists("<varSparleistungBeginnJahr_{Gesamt}_{" + varWeg + "}>", weg.getBruttobeitrag().EUROWert());
                // Yearly amounts are divided by 12 to give monthly values; a yearly total support
                // of 1200 is shown as 100. The gross and net contributions are written as
                // returned.
                setTxCTextIfExists("<varGesamtfoerderung_{Gesamt}_{" + varWeg + "}>", (weg.getGesamtfoerderungAktuellesJahr() / 12).EUROWert());
                // This path uses the configured calculation base. The constant path below always
                // uses Versorgungszeitraum for the real contribution.
                setTxCTextIfExists("<varRealbeitragNull_{Gesamt}_{" + varWeg + "}>", (weg.getRealbeitragNull(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis())/12).EUROWert());

                setTxCTextIfExists("<varNettobeitrag_{Gesamt}_{" + varWeg + "}>", weg.getNettobeitrag().EUROWert());
            }
            else
            {
                setTxCTextIfExists("<varDynamik"+ varWeg + ">", weg.getBeitragsDynamik().ProzentWert());
                setTxCTextIfExists("<var" + varWeg + "SparleistungAktuellesJahr>", weg.getBruttobeitrag().EUROWert());
                setTxCTextIfExists("<var" + varWeg + "SteuerersparnisAktuellesJahr>", (weg.getSteuerErsparnisErstesJahrAnsparphase() / 12).EUROWert());
                setTxCTextIfExists("<var" + varWeg + "GesamtfoerderungAktuellesJahr>", (weg.getGesamtfoerderungAktuellesJahr()/ 12).EUROWert());  
                setTxCTextIfExists("<var" + varWeg + "NettobeitragAktullesJahr>", weg.getNettobeitrag().EUROWert());
                // get(0) takes the first entry of the total-saving series, so the service output
                // must contain at least one entry.
                setTxCTextIfExists("<varSteuerersparnisAlterseinkuenftegesetzAktuellesJahr>", (output.getGesamtersparnis().get(0).getBetragswert() / 12).EUROWert());

                // Berechnung Nettoaufwand BBA
                setTxCTextIfExists("<var" + varWeg + "RealbeitragNullJahrI>", (weg.getRealbeitragNull(BerechnungsBasis.Versorgungszeitraum) / 12).EUROWert());
                dritterText = "Realbeitrag";
            }

            // This value is written in both modes. It combines the average saving under the
            // pension income act with the total saving for the insurance-start year, then divides
            // the result by 12.
            setTxCTextIfExists("<var" + varWeg + "GesamtErsparnis_VersBeginn>",
                               (weg.getRelevanteErparnis(VIPA.VersicherungsBeginn,output.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), output.getGesamtersparnis().getJahresWertBetragDatum(weg.getVersicherungsbeginnVI()))/12).EUROWert());
            setTxCTextIfExists("<var" + varWeg + "VersicherungsbeginnJahr>",
                               (weg.getVersicherungsbeginnVI().getYear()).ToString());

            //Setzen der Boolvariablen
            hideTxCTextConditional("<var" + varWeg + "BeitragKonstantStart>", "<var" + varWeg + "BeitragKonstantEnde>", getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() != NettoaufwandBerechnung.Konstant);
            // Each block stays visible only when the calculation mode equals its own value.
            hideTxCTextConditional("<var" + varWeg + "BeitragDynamischStart>", "<var" + varWeg + "BeitragDynamischEnde>", getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() != NettoaufwandBerechnung.Dynamisch);
  
            // This switch sets the first chart label. It sets the article for <vardendie> only for
            // the BAV-style types and the support fund; every other type leaves that placeholder
            // as an empty string.
            switch (weg.getRententyp())
            {
                case Rententyp.BasisrentePlusUeberschuesse:
                    relevanteErsparnis = "Steuerersparnis " + weg.getProduktShortName();
                    break;
                case Rententyp.BAV:
                case Rententyp.DirektzusageBilanzlos:
                case Rententyp.AnwartschaftDirektzusageBilanzlos:
                case Rententyp.AnwartschaftDirektzusageBilanzielle:
                    relevanteErsparnis = "Produktförderung " + weg.getProduktShortName();
                    beitragshoehe = "die";//Neuer Text
                    break;
                case Rententyp.UnterstuetzungskasseBilanzlos:
                    relevanteErsparnis = "Produktförderung " + weg.getProduktShortName();
                    beitragshoehe = "den";//Neuer Text
                    break;
                case Rententyp.PrivateRentenversicherung:
                    relevanteErsparnis = "Produktförderung " + weg.getProduktShortName();
                    break;
                case Rententyp.Riester:
                    relevanteErsparnis = "Riesterförderung";
                    break;
            }
            setTxCTextIfExists("<vardendie>", beitragshoehe);

            // The chart is drawn at 600 by 350 and uses the colour variant when the print settings
            // ask for colour graphics.
            PieChart3DNettoAufwand chart = new PieChart3DNettoAufwand();
            chart.Width = 600;
            chart.Height = 350;
            chart.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.Farbe);
            chart.setData(prozentProduktfoerderung, prozentSparleistung, proznetRealbeitrag, relevanteErsparnis, zweiterText,dritterText);

            // The image placeholder uses the upper-cased key, so "PrivateRente" fills
            // <IMAGE_NETTOAUFWANDPRIVATERENTE> with the chart as JPEG bytes.
            setTxCGrafikIfExists("<IMAGE_NETTOAUFWAND" + varWeg.ToUpper() + ">", chart.Image.ImageToByteArray(ImageFormat.Jpeg));
        }
    }
}
