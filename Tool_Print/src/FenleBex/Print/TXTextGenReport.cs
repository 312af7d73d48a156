/*
 * Fills a report document template for one customer's retirement products. It writes text into
 * named placeholders, passes show/hide flags for blocks between start and end markers, and inserts
 * charts as JPEG images. The constructor computes the tax-saving output once, and every later step
 * reads it. ErsetzeTextvariablen first lets the base class run, reloads the scenario and stores
 * each product's saving at that product's insurance start. It then fills blocks, header data,
 * reinvestment figures, per-product net cost, the product comparison and the section numbering.
 * ErsetzeGrafiken draws one pie chart per product that is not ignored, and the helpers each fill
 * one group of placeholders.
 */
namespace Tool_Print.FenleBex.Print {
   using Calc_Financial = ZaldeNor.Calc_Financial;
   using Calc_Financial_Types = ZaldeNor.Calc_Financial.Types;
   using ZaldeNor;
   using ZaldeNor.Steuerersparnis.Input;
   using ZaldeNor.Steuerersparnis.Output;
   using Common_Base.Application;
   using Common_Base.Charting;
   using Common_Base.Charting.CylinderColumnChart3D;
   using Common_Base.Charting.PieChart3D;
   using Common_Base.Config;
   using Common_Base.Enums;
   using Common_Base.Print;
   using Common_Base.Types.Chart.Enums;
   using Common_Base.Types.Charting.Interfaces;
   using Common_Base_Calc.Types.Enums;
   using Common_Base_Calc.Util;
   using Common_Core.Model.Adapter.Steuerersparnis;
   using Common_Core.Model.Adapter.Steuerersparnis.Input;
   using Common_Core.Model.Beraterdaten;
   using Common_Core.Model.SzenarioDaten;
   using Common_Core.Model.SzenarioDaten.Interfaces;
   using Common_Core.UserConfig;
   using Common_Core.Util;
   using EvraRia.Collection;
   using EvraRia.Collection.Interfaces;
   using EvraRia.Util;
   using Common_Print;
   using Common_Print.TextGenerators;
   using Common_Print.TextGeneratorSubKlassen;
   using Common_Print.Util;
   using Infragistics.Win.UltraWinChart;
   using Tool_Core.FenleBex.Model.SzenarioDaten;
   using System;
   using System.Collections.Generic;
   using System.Drawing;
   using System.Drawing.Imaging;
   using System.Linq;


   /// <summary>
   /// Fills the FenleBex report template. The three overrides work on a shared state. The per-product
   /// saving fields are set in ErsetzeTextvariablen and read again in ErsetzeGrafiken. If the
   /// charts are drawn first, those fields still hold the Decimal default of 0.
   /// </summary>
   public class TXTextGenReport:TXTextGenReportBasis {
      /// <summary>
      /// The tax-saving output is built once in the constructor and never reassigned, so every
      /// method of this instance works on the output computed at construction. Its average,
      /// per-year list, total series and average total are passed alongside each product's own
      /// saving into the scenario getters.
      /// </summary>
      protected readonly IOutputSteuerersparnis outputSteuerersparnis;
      /// <summary>
      /// Each saving field holds the value of the total-saving series at one product's insurance
      /// start date. The field is then passed back as the first argument to that product's scenario
      /// getter, so the getter sees the saving belonging to its own start date.
      /// </summary>
      protected Decimal gesamtErsparnisBasis;
      /// <summary>
      /// The field named BAVDV is filled from the BetrieblicheAltersVorsorge product. The other BAV
      /// fields belong to Direktzusage, Pensionsfonds, Pensionskasse and Unterstuetzungskasse in
      /// that order of declaration.
      /// </summary>
      protected Decimal gesamtErsparnisBAVDV;
      protected Decimal gesamtErsparnisBAVDZ;
      protected Decimal gesamtErsparnisBAVPF;
      protected Decimal gesamtErsparnisBAVPK;
      protected Decimal gesamtErsparnisBAVUK;
      /// <summary>
      /// This field belongs to the KlassischeRente product; the report keys its placeholders with
      /// "PrivateRente".
      /// </summary>
      protected Decimal gesamtErsparnisPrivat;
      protected Decimal gesamtErsparnisRiester;
      /// <summary>
      /// This is the label for the real-contribution slice of every net-cost pie chart. It starts
      /// as "Realbeitrag". The Basisrente branch under BerechnungsVariante.A replaces it and
      /// nothing resets it, so every pie chart drawn after that point by the same instance carries
      /// the replaced label too.
      /// </summary>
      String labelRealbeitrag = "Realbeitrag";

      /// <summary>
      /// Each of ErsetzeTextvariablen, ErsetzeGrafiken, setProduktAuswahlRenten and
      /// setVersorgungswegeRenteFenleBex overwrites this field from the customer's scenario before
      /// reading it.
      /// </summary>
      private FenleBexSzenario szenario;

      /// <summary>
      /// The base constructor runs before this body, so getKunde must already return a customer
      /// whose data can feed the tax-saving input. The whole tax-saving calculation runs here, when
      /// the object is created, not when the template is filled.
      /// </summary>
      public TXTextGenReport() {
         // Schnitt für FenleBex
         IInputSteuerersparnis input = new InputSteuerersparnis(getKunde());
         // The service receives the input built from the customer. Its output is the single source
         // of saving figures for this report: the stored per-product savings, the averages and the
         // yearly list all come from it.
         SteuerersparnisService steuerersparnisService = new SteuerersparnisService(input);
         this.outputSteuerersparnis = steuerersparnisService.getOutputSteuerersparnis();
      }

      public FenleBexSzenario getSzenario() {
         return this.szenario;
      }

      public void setSzenario(FenleBexSzenario value) {
         this.szenario = value;
      }

      /// <summary>
      /// The file name is appended to the configured templates path with no separator inserted, so
      /// that setting has to end with a path separator for the result to point at the file.
      /// </summary>
      public override String getFilePathVorlage() {
         return ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageCommonFenleBex.doc";
      }

      /// <summary>
      /// The saving fields are assigned before anything else because nearly every product getter
      /// call below takes them as its first argument. The helpers called at the end
      /// (setNettoAufwand, setProduktAuswahlRenten, setVersorgungswegeRenteFenleBex) also read
      /// them, so moving those calls above the assignments would feed them zeros.
      /// </summary>
      protected override void ErsetzeTextvariablen() {
         base.ErsetzeTextvariablen();
         // The scenario is reloaded from the customer, which replaces any value given to
         // setSzenario. The cast throws if the customer's scenario is not a FenleBexSzenario.
         this.szenario = (FenleBexSzenario)getKunde().getSzenario();

         // Ersparnis nach Altersvorsorgegesetz
         this.gesamtErsparnisBasis = this.outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(this.szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI());
         // All eight savings read the same total-saving series and differ only in the date. That
         // date is the insurance start of the matching product, so two products with the same
         // start date receive the same saving.
         this.gesamtErsparnisPrivat = this.outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(this.szenario.getVersorgungswegKlassischeRente().getVersicherungsbeginnVI());
         this.gesamtErsparnisBAVDV = this.outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(this.szenario.getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI());
         this.gesamtErsparnisBAVPK = this.outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(this.szenario.getVersorgungsWegBAVPensionskasse().getVersicherungsbeginnVI());
         this.gesamtErsparnisBAVPF = this.outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(this.szenario.getVersorgungsWegBAVPensionsfonds().getVersicherungsbeginnVI());
         this.gesamtErsparnisBAVUK = this.outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(this.szenario.getVersorgungsWegBAVUnterstuetzungskasse().getVersicherungsbeginnVI());
         this.gesamtErsparnisBAVDZ = this.outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(this.szenario.getVersorgungsWegBAVDirektzusage().getVersicherungsbeginnVI());
         this.gesamtErsparnisRiester = this.outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(this.szenario.getVersorgungsWegRiester().getVersicherungsbeginnVI());

         //Ansparphase
         this.hideTxCTextConditional("<varBasisrenteSLAnzeigeStart>", "<varBasisrenteSLAnzeigeEnde>", this.szenario.getVersorgungsWegBasisrente(this.gesamtErsparnisBasis, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore());
         // The BAV block covers five products. Its hide flag is the AND of their isIgnore results,
         // so it is true only when all five are ignored. Example: Pensionskasse not ignored and
         // the other four ignored gives false. Each getter receives its own stored saving plus the
         // same three tax-output values.
         this.hideTxCTextConditional("<varBAVSLAnzeigeStart>", "<varBAVSLAnzeigeEnde>", this.szenario.getVersorgungsWegBetrieblicheAltersVorsorge(this.gesamtErsparnisBAVDV, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()
                                                                                      && this.szenario.getVersorgungsWegBAVDirektzusage(this.gesamtErsparnisBAVDZ, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()
                                                                                      && this.szenario.getVersorgungsWegBAVPensionsfonds(this.gesamtErsparnisBAVPF, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()
                                                                                      && this.szenario.getVersorgungsWegBAVPensionskasse(this.gesamtErsparnisBAVPK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()
                                                                                      && this.szenario.getVersorgungsWegBAVUnterstuetzungskasse(this.gesamtErsparnisBAVUK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore());
         // Riester and the classic pension product each drive their own block from a single
         // isIgnore result, unlike the grouped BAV block.
         this.hideTxCTextConditional("<varRiesterSLAnzeigeStart>", "<varRiesterSLAnzeigeEnde>", this.szenario.getVersorgungsWegRiester(this.gesamtErsparnisRiester, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore());
         this.hideTxCTextConditional("<varPrivateRenteSLAnzeigeStart>", "<varPrivateRenteSLAnzeigeEnde>", this.szenario.getVersorgungswegKlassischeRente(this.gesamtErsparnisPrivat, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore());
         // The BAV net-cost block uses the same five-product AND as the BAV savings block above,
         // so both are switched together for any combination of BAV products.
         this.hideTxCTextConditional("<varNettoAufwandSLBAVAnzeigeStart>", "<varNettoAufwandSLBAVAnzeigeEnde>", this.szenario.getVersorgungsWegBetrieblicheAltersVorsorge(this.gesamtErsparnisBAVDV, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()
                                                                                      && this.szenario.getVersorgungsWegBAVDirektzusage(this.gesamtErsparnisBAVDZ, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()
                                                                                      && this.szenario.getVersorgungsWegBAVPensionsfonds(this.gesamtErsparnisBAVPF, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()
                                                                                      && this.szenario.getVersorgungsWegBAVPensionskasse(this.gesamtErsparnisBAVPK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()
                                                                                      && this.szenario.getVersorgungsWegBAVUnterstuetzungskasse(this.gesamtErsparnisBAVUK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore());

         //Auswahl
         this.hideTxCTextConditional("<varBasisrenteGewaehltJaStart>", "<varBasisrenteGewaehltJaEnde>", this.szenario.getVersorgungsWegBasisrente(this.gesamtErsparnisBasis, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore());
         // The "GewaehltJa" blocks receive exactly the same flags as the "SLAnzeige" blocks above.
         // For each product or product group, both blocks therefore end up in the same state.
         this.hideTxCTextConditional("<varBAVGewaehltJaStart>", "<varBAVGewaehltJaEnde>", this.szenario.getVersorgungsWegBetrieblicheAltersVorsorge(this.gesamtErsparnisBAVDV, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()
                                                                                    && this.szenario.getVersorgungsWegBAVDirektzusage(this.gesamtErsparnisBAVDZ, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()
                                                                                    && this.szenario.getVersorgungsWegBAVPensionsfonds(this.gesamtErsparnisBAVPF, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()
                                                                                    && this.szenario.getVersorgungsWegBAVPensionskasse(this.gesamtErsparnisBAVPK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()
                                                                                    && this.szenario.getVersorgungsWegBAVUnterstuetzungskasse(this.gesamtErsparnisBAVUK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore());
         this.hideTxCTextConditional("<varRiesterGewaehltJaStart>", "<varRiesterGewaehltJaEnde>", this.szenario.getVersorgungsWegRiester(this.gesamtErsparnisRiester, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore());
         this.hideTxCTextConditional("<varPrivateRenteGewaehltJaStart>", "<varPrivateRenteGewaehltJaEnde>", this.szenario.getVersorgungswegKlassischeRente(this.gesamtErsparnisPrivat, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore());
         // These single-product blocks follow a different rule. The flag is true when the product
         // is not ausgewaehlt or not selektiert, so the block is kept only when both are true.
         // Example: ausgewaehlt true and selektiert false gives true. Here BAV means the
         // BetrieblicheAltersVorsorge product alone, not the group of five.
         this.hideTxCTextConditional("<varBAVGewaehltStart>", "<varBAVGewaehltEnde>", !this.szenario.getVersorgungsWegBetrieblicheAltersVorsorge(this.gesamtErsparnisBAVDV, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isAusgewaehlt()
                                                                                || !this.szenario.getVersorgungsWegBetrieblicheAltersVorsorge(this.gesamtErsparnisBAVDV, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isSelektiert());
         // Pensionskasse, Pensionsfonds, Unterstuetzungskasse and Direktzusage follow the same
         // two-condition rule, each product called with its own stored saving.
         this.hideTxCTextConditional("<varPKGewaehltStart>", "<varPKGewaehltEnde>", !this.szenario.getVersorgungsWegBAVPensionskasse(this.gesamtErsparnisBAVPK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isAusgewaehlt()
                                                                                || !this.szenario.getVersorgungsWegBAVPensionskasse(this.gesamtErsparnisBAVPK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isSelektiert());
         this.hideTxCTextConditional("<varPFGewaehltStart>", "<varPFGewaehltEnde>", !this.szenario.getVersorgungsWegBAVPensionsfonds(this.gesamtErsparnisBAVPF, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isAusgewaehlt()
                                                                                || !this.szenario.getVersorgungsWegBAVPensionsfonds(this.gesamtErsparnisBAVPF, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isSelektiert());
         this.hideTxCTextConditional("<varUKGewaehltStart>", "<varUKGewaehltEnde>", !this.szenario.getVersorgungsWegBAVUnterstuetzungskasse(this.gesamtErsparnisBAVUK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isAusgewaehlt()
                                                                                || !this.szenario.getVersorgungsWegBAVUnterstuetzungskasse(this.gesamtErsparnisBAVUK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isSelektiert());
         this.hideTxCTextConditional("<varDZGewaehltStart>", "<varDZGewaehltEnde>", !this.szenario.getVersorgungsWegBAVDirektzusage(this.gesamtErsparnisBAVDZ, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isAusgewaehlt()
                                                                                || !this.szenario.getVersorgungsWegBAVDirektzusage(this.gesamtErsparnisBAVDZ, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isSelektiert());
         //Parameter
         this.setTxCTextIfExists("<varRentenBeginnAlter_{VI}>", this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI).ToString());
         // The year comes from the application's calculation date rather than the system clock, so
         // the report matches the date the figures were computed for.
         this.setTxCTextIfExists("<varJahr>", AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear().ToString());
         // The year of the retirement start date for VIPA.VI comes from the customer's base-data
         // outputs, the same date that later bounds the reinvestment calculations.
         this.setTxCTextIfExists("<varRentenBeginnJahr_{VI}>", this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear().ToString());

         // Beraterdaten aus den User- und Kundendaten
         Beraterdaten beraterdaten = UserConfigManager.getInstance().getBeraterdaten();
         // The header placeholders for the advisor come from the user configuration, not from the
         // customer. The salutation enum is turned into display text through EnumTextPairProvider.
         this.setTxHeaderCTextIfExists("<varheadBeraterAnrede>", EnumTextPairProvider.getEnumTextPair(beraterdaten.getBerater().getAnrede()).getText());
         this.setTxHeaderCTextIfExists("<varheadBeraterTitel>", beraterdaten.getBerater().getTitel());
         this.setTxHeaderCTextIfExists("<varheadAbschlussBerater>", beraterdaten.getBerater().getAbschluss());
         this.setTxHeaderCTextIfExists("<varheadBeraterName>", beraterdaten.getBerater().getName());
         // The header date is the calculation date in short form, not the date of printing.
         this.setTxHeaderCTextIfExists("<varheadAktuellesDatum>", AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString());

         // Kunden
         this.setTxHeaderCTextIfExists("<varheadName_{VI}>", this.getKunde().getInteressent().getName());
         // The customer's name fields come from the Interessent. The salutation goes through the
         // same enum-to-text lookup as the advisor's.
         this.setTxHeaderCTextIfExists("<varheadVorname_{VI}>", this.getKunde().getInteressent().getVorname());
         this.setTxHeaderCTextIfExists("<varheadAnrede_{VI}>", EnumTextPairProvider.getEnumTextPair(this.getKunde().getInteressent().getAnrede()).getText());

         //Alterseinkünftegesetz
         this.setTxCTextIfExists("<varSteuerersparnisAlterseinkuenftegesetzSchnitt>", FormatJN.EUROWert(this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt() / 12m));

         // Ansparphase
         this.setWiederAnlageSteuerErsparnis();
         // There is one call per product key. The key builds the placeholder names inside
         // setNettoAufwand, so it must match the template. Example: "PK" addresses
         // "<varNettoAufwandPKStart>" and "<varPKSparleistung_{Gesamt}>". For an ignored product,
         // only the block flag is set.
         this.setNettoAufwand("Basisrente", this.szenario.getVersorgungsWegBasisrente(this.gesamtErsparnisBasis, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()));
         // The key "BAV" is paired with the BetrieblicheAltersVorsorge product and the BAVDV
         // saving. The other BAV keys each use their own product and field.
         this.setNettoAufwand("BAV", this.szenario.getVersorgungsWegBetrieblicheAltersVorsorge(this.gesamtErsparnisBAVDV, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()));
         this.setNettoAufwand("PK", this.szenario.getVersorgungsWegBAVPensionskasse(this.gesamtErsparnisBAVPK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()));
         this.setNettoAufwand("PF", this.szenario.getVersorgungsWegBAVPensionsfonds(this.gesamtErsparnisBAVPF, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()));
         this.setNettoAufwand("UK", this.szenario.getVersorgungsWegBAVUnterstuetzungskasse(this.gesamtErsparnisBAVUK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()));
         this.setNettoAufwand("DZ", this.szenario.getVersorgungsWegBAVDirektzusage(this.gesamtErsparnisBAVDZ, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()));
         this.setNettoAufwand("Riester", this.szenario.getVersorgungsWegRiester(this.gesamtErsparnisRiester, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()));
         this.setNettoAufwand("PrivateRente", this.szenario.getVersorgungswegKlassischeRente(this.gesamtErsparnisPrivat, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()));

         // The radio-button and traffic-light images for the investment-wish questions are set
         // only when this custom setting is on. Otherwise those placeholders are not touched by
         // this class.
         if (UserConfigManager.getInstance().getCustomSettings().isUseSpecialAnlageWuensche()) {
            this.setWUZRadioButtonSER();
         }

         // These three steps run last, in this order. setProduktAuswahlRenten and
         // setVersorgungswegeRenteFenleBex read gesamtErsparnisBasis, so they rely on the
         // assignments at the top of this method.
         this.setProduktAuswahlRenten();
         this.setVersorgungswegeRenteFenleBex();
         this.setTextNummer();
      }


      /// <summary>
      /// The base chart replacement runs first, then up to eight pie charts are drawn, each with a
      /// product-funding slice, a saving slice and a real-contribution slice. Every percentage
      /// comes from a product getter called with the saving fields.
      /// </summary>
      protected override void ErsetzeGrafiken() {
         base.ErsetzeGrafiken();
         // The scenario is read fresh from the customer. The cast throws for any scenario that is
         // not a FenleBexSzenario.
         this.szenario = (FenleBexSzenario)this.getKunde().getSzenario();

         // Nettoaufwand
         Decimal prozentProduktfoerderung;
         // These locals are reused for each product block. Every block assigns all of them before
         // its chart call, so no value carries over from one product to the next; only the
         // labelRealbeitrag field does.
         Decimal prozentSteuerersparnisAlterseinkuenftegesetz;
         Decimal prozentRealbeitrag;
         String grafikName;
         String strSteuerErsparnis;
         String strSteuerErsparnisAltEinkG;

         // Basisrente
         if (!this.szenario.getVersorgungsWegBasisrente(this.gesamtErsparnisBasis, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()) {
            // Basisrente alone has two calculation paths. Under BerechnungsVariante.A, the labels
            // are fixed "durchschnittl." texts and two percentages use the Betragswert of entry 0
            // of the yearly tax-saving list. Otherwise, the percentages use the configured
            // BerechnungsBasis and the labels name the product and the start year.
            if (ConfigManager.getInstance().getApplicationSettings().getBerechnungsVariante() ==BerechnungsVariante.A) {
               strSteuerErsparnis = "durchschnittl. Steuerersparnis Basisrente";
               strSteuerErsparnisAltEinkG = "durchschnittl. Steuerersparnis AltEinkG";
               // This assigns the shared field, not a local, so every chart drawn after this one
               // in the same run uses "durchschnittl. Realbeitrag" as its third label.
               this.labelRealbeitrag = "durchschnittl. Realbeitrag";
               prozentProduktfoerderung = this.szenario.getVersorgungsWegBasisrente(this.gesamtErsparnisBasis, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentProduktfoerderung();
               // This reads the entry at index 0 of the yearly tax-saving list, so that list must
               // hold at least one entry here. The same first entry feeds both the saving
               // percentage and the real-contribution percentage.
               prozentSteuerersparnisAlterseinkuenftegesetz = this.szenario.getVersorgungsWegBasisrente(this.gesamtErsparnisBasis, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentSteuerersparnisAlterseinkuenftegesetz(this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz().get(0).getBetragswert());
               prozentRealbeitrag = this.szenario.getVersorgungsWegBasisrente(this.gesamtErsparnisBasis, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentRealbeitrag(this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz().get(0).getBetragswert());
            } else {
               prozentProduktfoerderung = this.szenario.getVersorgungsWegBasisrente(this.gesamtErsparnisBasis, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentProduktfoerderung();
               // Outside variant A, the saving percentage comes from getProzentErsparnis rather
               // than from the yearly list. Both it and the real-contribution percentage use the
               // BerechnungsBasis from the application settings.
               prozentSteuerersparnisAlterseinkuenftegesetz = this.szenario.getVersorgungsWegBasisrente(this.gesamtErsparnisBasis, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentErsparnis(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
               prozentRealbeitrag = this.szenario.getVersorgungsWegBasisrente(this.gesamtErsparnisBasis, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentRealbeitrag(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
               // The first label is "Steuerersparnis" plus the product short name. The second is
               // "Vorsorge-Ersparnis" plus the year of the insurance start, e.g. a start date in
               // year Y gives "Vorsorge-Ersparnis Y".
               strSteuerErsparnis = $"Steuerersparnis {this.szenario.getVersorgungsWegBasisrente(this.gesamtErsparnisBasis, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProduktShortName()}";
               strSteuerErsparnisAltEinkG = $"Vorsorge-Ersparnis {this.szenario.getVersorgungsWegBasisrente(this.gesamtErsparnisBasis, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getVersicherungsbeginnVI().getYear()}";
            }
            grafikName = "<IMAGE_NETTOAUFWANDBASISRENTE>";
            this.SetPieChart3DNettoAufwand(grafikName, prozentProduktfoerderung, prozentSteuerersparnisAlterseinkuenftegesetz, prozentRealbeitrag, strSteuerErsparnis, strSteuerErsparnisAltEinkG);
         }

         // BAV
         if (!this.szenario.getVersorgungsWegBetrieblicheAltersVorsorge(this.gesamtErsparnisBAVDV, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()) {
            // Every product other than Basisrente uses one recipe whatever the
            // BerechnungsVariante. Percentages come from the configured BerechnungsBasis, the
            // first label is "Produktförderung" plus the short name, and the second is
            // "Vorsorge-Ersparnis" plus the insurance start year.
            prozentProduktfoerderung = this.szenario.getVersorgungsWegBetrieblicheAltersVorsorge(this.gesamtErsparnisBAVDV, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentProduktfoerderung();
            prozentSteuerersparnisAlterseinkuenftegesetz = this.szenario.getVersorgungsWegBetrieblicheAltersVorsorge(this.gesamtErsparnisBAVDV, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentErsparnis(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
            prozentRealbeitrag = this.szenario.getVersorgungsWegBetrieblicheAltersVorsorge(this.gesamtErsparnisBAVDV, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentRealbeitrag(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
            strSteuerErsparnis = $"Produktförderung {this.szenario.getVersorgungsWegBetrieblicheAltersVorsorge(this.gesamtErsparnisBAVDV, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProduktShortName()}";
            strSteuerErsparnisAltEinkG = $"Vorsorge-Ersparnis {this.szenario.getVersorgungsWegBetrieblicheAltersVorsorge(this.gesamtErsparnisBAVDV, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getVersicherungsbeginnVI().getYear()}";
            // Each product has its own image placeholder, so the template decides which of the
            // eight charts appear.
            grafikName = "<IMAGE_NETTOAUFWANDBAV>";
            this.SetPieChart3DNettoAufwand(grafikName, prozentProduktfoerderung, prozentSteuerersparnisAlterseinkuenftegesetz, prozentRealbeitrag, strSteuerErsparnis, strSteuerErsparnisAltEinkG);

         }

         // Pensionskasse
         if (!this.szenario.getVersorgungsWegBAVPensionskasse(this.gesamtErsparnisBAVPK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()) {
            // The Pensionskasse chart follows the same recipe with the BAVPK saving.
            prozentProduktfoerderung = this.szenario.getVersorgungsWegBAVPensionskasse(this.gesamtErsparnisBAVPK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentProduktfoerderung();
            prozentSteuerersparnisAlterseinkuenftegesetz = this.szenario.getVersorgungsWegBAVPensionskasse(this.gesamtErsparnisBAVPK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentErsparnis(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
            prozentRealbeitrag = this.szenario.getVersorgungsWegBAVPensionskasse(this.gesamtErsparnisBAVPK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentRealbeitrag(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
            strSteuerErsparnis = $"Produktförderung {this.szenario.getVersorgungsWegBAVPensionskasse(this.gesamtErsparnisBAVPK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProduktShortName()}";
            strSteuerErsparnisAltEinkG = $"Vorsorge-Ersparnis {this.szenario.getVersorgungsWegBAVPensionskasse(this.gesamtErsparnisBAVPK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getVersicherungsbeginnVI().getYear()}";
            grafikName = "<IMAGE_NETTOAUFWANDPK>";
            this.SetPieChart3DNettoAufwand(grafikName, prozentProduktfoerderung, prozentSteuerersparnisAlterseinkuenftegesetz, prozentRealbeitrag, strSteuerErsparnis, strSteuerErsparnisAltEinkG);
         }

         // Pensionsfonds
         if (!this.szenario.getVersorgungsWegBAVPensionsfonds(this.gesamtErsparnisBAVPF, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()) {
            // The Pensionsfonds chart follows the same recipe with the BAVPF saving.
            prozentProduktfoerderung = this.szenario.getVersorgungsWegBAVPensionsfonds(this.gesamtErsparnisBAVPF, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentProduktfoerderung();
            prozentSteuerersparnisAlterseinkuenftegesetz = this.szenario.getVersorgungsWegBAVPensionsfonds(this.gesamtErsparnisBAVPF, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentErsparnis(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
            prozentRealbeitrag = this.szenario.getVersorgungsWegBAVPensionsfonds(this.gesamtErsparnisBAVPF, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentRealbeitrag(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
            strSteuerErsparnis = $"Produktförderung {this.szenario.getVersorgungsWegBAVPensionsfonds(this.gesamtErsparnisBAVPF, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProduktShortName()}";
            strSteuerErsparnisAltEinkG = $"Vorsorge-Ersparnis {this.szenario.getVersorgungsWegBAVPensionsfonds(this.gesamtErsparnisBAVPF, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getVersicherungsbeginnVI().getYear()}";
            grafikName = "<IMAGE_NETTOAUFWANDPF>";
            this.SetPieChart3DNettoAufwand(grafikName, prozentProduktfoerderung, prozentSteuerersparnisAlterseinkuenftegesetz, prozentRealbeitrag, strSteuerErsparnis, strSteuerErsparnisAltEinkG);
         }

         // Unterstützungskasse
         if (!this.szenario.getVersorgungsWegBAVUnterstuetzungskasse(this.gesamtErsparnisBAVUK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()) {
            // The Unterstuetzungskasse chart follows the same recipe with the BAVUK saving.
            prozentProduktfoerderung = this.szenario.getVersorgungsWegBAVUnterstuetzungskasse(this.gesamtErsparnisBAVUK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentProduktfoerderung();
            prozentSteuerersparnisAlterseinkuenftegesetz = this.szenario.getVersorgungsWegBAVUnterstuetzungskasse(this.gesamtErsparnisBAVUK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentErsparnis(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
            prozentRealbeitrag = this.szenario.getVersorgungsWegBAVUnterstuetzungskasse(this.gesamtErsparnisBAVUK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentRealbeitrag(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
            strSteuerErsparnis = $"Produktförderung {this.szenario.getVersorgungsWegBAVUnterstuetzungskasse(this.gesamtErsparnisBAVUK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProduktShortName()}";
            strSteuerErsparnisAltEinkG = $"Vorsorge-Ersparnis {this.szenario.getVersorgungsWegBAVUnterstuetzungskasse(this.gesamtErsparnisBAVUK, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getVersicherungsbeginnVI().getYear()}";
            grafikName = "<IMAGE_NETTOAUFWANDUK>";
            this.SetPieChart3DNettoAufwand(grafikName, prozentProduktfoerderung, prozentSteuerersparnisAlterseinkuenftegesetz, prozentRealbeitrag, strSteuerErsparnis, strSteuerErsparnisAltEinkG);
         }

         // Direktzusage
         if (!this.szenario.getVersorgungsWegBAVDirektzusage(this.gesamtErsparnisBAVDZ, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()) {
            // The Direktzusage chart follows the same recipe with the BAVDZ saving.
            prozentProduktfoerderung = this.szenario.getVersorgungsWegBAVDirektzusage(this.gesamtErsparnisBAVDZ, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentProduktfoerderung();
            prozentSteuerersparnisAlterseinkuenftegesetz = this.szenario.getVersorgungsWegBAVDirektzusage(this.gesamtErsparnisBAVDZ, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentErsparnis(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
            prozentRealbeitrag = this.szenario.getVersorgungsWegBAVDirektzusage(this.gesamtErsparnisBAVDZ, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentRealbeitrag(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
            strSteuerErsparnis = $"Produktförderung {this.szenario.getVersorgungsWegBAVDirektzusage(this.gesamtErsparnisBAVDZ, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProduktShortName()}";
            strSteuerErsparnisAltEinkG = $"Vorsorge-Ersparnis {this.szenario.getVersorgungsWegBAVDirektzusage(this.gesamtErsparnisBAVDZ, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getVersicherungsbeginnVI().getYear()}";
            grafikName = "<IMAGE_NETTOAUFWANDDZ>";
            this.SetPieChart3DNettoAufwand(grafikName, prozentProduktfoerderung, prozentSteuerersparnisAlterseinkuenftegesetz, prozentRealbeitrag, strSteuerErsparnis, strSteuerErsparnisAltEinkG);
         }

         //PrivateRente
         if (!this.szenario.getVersorgungswegKlassischeRente(this.gesamtErsparnisPrivat, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()) {
            // The classic pension chart follows the same recipe with the Privat saving and writes
            // to the PRIVATERENTE placeholder.
            prozentProduktfoerderung = this.szenario.getVersorgungswegKlassischeRente(this.gesamtErsparnisPrivat, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentProduktfoerderung();
            prozentSteuerersparnisAlterseinkuenftegesetz = this.szenario.getVersorgungswegKlassischeRente(this.gesamtErsparnisPrivat, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentErsparnis(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
            prozentRealbeitrag = this.szenario.getVersorgungswegKlassischeRente(this.gesamtErsparnisPrivat, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentRealbeitrag(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
            strSteuerErsparnis = $"Produktförderung {this.szenario.getVersorgungswegKlassischeRente(this.gesamtErsparnisPrivat, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProduktShortName()}";
            strSteuerErsparnisAltEinkG = $"Vorsorge-Ersparnis {this.szenario.getVersorgungswegKlassischeRente(this.gesamtErsparnisPrivat, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getVersicherungsbeginnVI().getYear()}";
            grafikName = "<IMAGE_NETTOAUFWANDPRIVATERENTE>";
            this.SetPieChart3DNettoAufwand(grafikName, prozentProduktfoerderung, prozentSteuerersparnisAlterseinkuenftegesetz, prozentRealbeitrag, strSteuerErsparnis, strSteuerErsparnisAltEinkG);
         }

         // Riester
         if (!this.szenario.getVersorgungsWegRiester(this.gesamtErsparnisRiester, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).isIgnore()) {
            // Riester builds its labels the other way round. The start-year text is stored in
            // strSteuerErsparnis and the fixed "Riesterförderung" in strSteuerErsparnisAltEinkG.
            grafikName = "<IMAGE_NETTOAUFWANDRIESTER>";
            prozentProduktfoerderung = this.szenario.getVersorgungsWegRiester(this.gesamtErsparnisRiester, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentProduktfoerderung();
            prozentSteuerersparnisAlterseinkuenftegesetz = this.szenario.getVersorgungsWegRiester(this.gesamtErsparnisRiester, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentErsparnis(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
            prozentRealbeitrag = this.szenario.getVersorgungsWegRiester(this.gesamtErsparnisRiester, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getProzentRealbeitrag(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis());
            strSteuerErsparnis = $"Vorsorge-Ersparnis {this.szenario.getVersorgungsWegRiester(this.gesamtErsparnisRiester, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()).getVersicherungsbeginnVI().getYear()}";
            strSteuerErsparnisAltEinkG = "Riesterförderung";
            // The two label arguments are passed in swapped order, so the chart's first label
            // parameter gets "Riesterförderung" and the second gets the "Vorsorge-Ersparnis" year
            // text. That gives the same order as the other products: the funding label first, the
            // saving label second.
            this.SetPieChart3DNettoAufwand(grafikName, prozentProduktfoerderung, prozentSteuerersparnisAlterseinkuenftegesetz, prozentRealbeitrag, strSteuerErsparnisAltEinkG, strSteuerErsparnis);
         }
      }


      /// <summary>
      /// Draws one 500 by 300 pie chart and inserts it into the named placeholder. The three
      /// percentages and the first two labels come from the caller; the third label is read from
      /// the labelRealbeitrag field at call time.
      /// </summary>
      private void SetPieChart3DNettoAufwand(String grafikName, Decimal prozentProduktfoerderung, Decimal prozentSteuerersparnisAlterseinkuenftegesetz, Decimal prozentRealbeitrag, String strSteuerErsparnis, String strSteuerErsparnisAltEinkG) {
         PieChart3DNettoAufwand chart = new PieChart3DNettoAufwand();
         chart.Width = 500;
         chart.Height = 300;
         // The color flag is true only when the print setting equals GraphicsColor.Color; any
         // other setting, such as Monochrom, gives false.
         chart.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.Color);
         chart.setData(prozentProduktfoerderung, prozentSteuerersparnisAlterseinkuenftegesetz, prozentRealbeitrag, strSteuerErsparnis, strSteuerErsparnisAltEinkG, this.labelRealbeitrag);
         // The rendered chart image is converted to JPEG bytes before it is handed to the
         // template.
         this.setTxCGrafikIfExists(grafikName, ImageUtil.ImageToByteArray(chart.Image, ImageFormat.Jpeg));
      }

      /// <summary>
      /// Fills the reinvestment figures. The average-per-month placeholder is written only when the
      /// total tax saving is zero or negative; for a positive total this method leaves it alone.
      /// Three reinvestment runs then follow that differ only in the interest rate.
      /// </summary>
      private void setWiederAnlageSteuerErsparnis() {
         Decimal steuerErsparnisGesamt = this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzGesamt();

         // Example: a total of 0 with an average of 1200 writes one twelfth, 100; a total of 500
         // skips the placeholder.
         if (steuerErsparnisGesamt <= 0) {
            this.setTxCTextIfExists("<varGRVErspProMonatDurchschnitt>", FormatJN.EUROWert(this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt() / 12m));
         }
         // The rates are shown in the order 1, 2, 3 and correspond to the suffixes ZinsA, ZinsB
         // and ZinsC of the results below.
         this.setTxCTextIfExists("<varSERZins1>", FormatJN.ProzentWert(this.getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getSERZins1()));
         this.setTxCTextIfExists("<varSERZins2>", FormatJN.ProzentWert(this.getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getSERZins2()));
         this.setTxCTextIfExists("<varSERZins3>", FormatJN.ProzentWert(this.getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getSERZins3()));


         IListJN<KeyValuePair<Decimal, Decimal>> list = new ListJN<KeyValuePair<Decimal, Decimal>>();
         // The first run passes the calculation date, the VI retirement start date, the average
         // saving, SERZins1, the missing years from the scenario's Wiederanlage and
         // Zeitraum.Monat12. Its reinvestment capital and missing capital are written in euro
         // format.
         Calc_Financial_Types.OutputWiederanlageKapital output = Calc_Financial.FinancialRechner.getOutputWiederanlageKapital(AppContextProvider.getApplicationContext().getBerechnungsdatum(), this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getSERZins1(), this.getKunde().getSzenario().getWiederanlage().getFehlendeJahre(), Zeitraum.Monat12);
         this.setTxCTextIfExists("<varWiederanlageKapitalSteuerersparnisAlterseinkuenftegesetzSchnitt_{ZinsA}>", FormatJN.EUROWert(output.getWiederanlageKapital()));
         this.setTxCTextIfExists("<varFehlendesKapitalSteuerersparnisAlterseinkuenftegesetzSchnitt_{ZinsA}>", FormatJN.EUROWert(output.getFehlendesKapital()));
         list.add(new KeyValuePair<Decimal, Decimal>(output.getZins(), output.getWiederanlageKapital()));

         // The second run changes only the rate, to SERZins2, and reuses the output variable; its
         // results go to the ZinsB placeholders.
         output = Calc_Financial.FinancialRechner.getOutputWiederanlageKapital(AppContextProvider.getApplicationContext().getBerechnungsdatum(), this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getSERZins2(), this.getKunde().getSzenario().getWiederanlage().getFehlendeJahre(), Zeitraum.Monat12);
         this.setTxCTextIfExists("<varWiederanlageKapitalSteuerersparnisAlterseinkuenftegesetzSchnitt_{ZinsB}>", FormatJN.EUROWert(output.getWiederanlageKapital()));
         this.setTxCTextIfExists("<varFehlendesKapitalSteuerersparnisAlterseinkuenftegesetzSchnitt_{ZinsB}>", FormatJN.EUROWert(output.getFehlendesKapital()));
         list.add(new KeyValuePair<Decimal, Decimal>(output.getZins(), output.getWiederanlageKapital()));

         // The third run uses SERZins3, and its results go to the ZinsC placeholders.
         output = Calc_Financial.FinancialRechner.getOutputWiederanlageKapital(AppContextProvider.getApplicationContext().getBerechnungsdatum(), this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getSERZins3(), this.getKunde().getSzenario().getWiederanlage().getFehlendeJahre(), Zeitraum.Monat12);
         this.setTxCTextIfExists("<varWiederanlageKapitalSteuerersparnisAlterseinkuenftegesetzSchnitt_{ZinsC}>", FormatJN.EUROWert(output.getWiederanlageKapital()));
         this.setTxCTextIfExists("<varFehlendesKapitalSteuerersparnisAlterseinkuenftegesetzSchnitt_{ZinsC}>", FormatJN.EUROWert(output.getFehlendesKapital()));
         list.add(new KeyValuePair<Decimal, Decimal>(output.getZins(), output.getWiederanlageKapital()));
      }

      /// <summary>
      /// Each of the first six questions has an image a and an image b, chosen by comparing the
      /// answer with one status: NIEDRIGE_TOTALVERLUST_MOEGLICH for a, MEDIUM_TEILVERLUST_MOEGLICH
      /// for b. If the answer is neither, both images get false. The scenario is cast again on each
      /// line, so a scenario of another type throws at the first line.
      /// </summary>
      private void setWUZRadioButtonSER() {
         this.setTxCGrafikIfExists("<varWUZS1a>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(((FenleBexSzenario)(this.getKunde().getSzenario())).getAnlagewuenscheFenleBex().getFrage1() == Anlagewuensche.STATUS.NIEDRIGE_TOTALVERLUST_MOEGLICH))));
         this.setTxCGrafikIfExists("<varWUZS1b>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(((FenleBexSzenario)(this.getKunde().getSzenario())).getAnlagewuenscheFenleBex().getFrage1() == Anlagewuensche.STATUS.MEDIUM_TEILVERLUST_MOEGLICH))));
         this.setTxCGrafikIfExists("<varWUZS2a>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(((FenleBexSzenario)(this.getKunde().getSzenario())).getAnlagewuenscheFenleBex().getFrage2() == Anlagewuensche.STATUS.NIEDRIGE_TOTALVERLUST_MOEGLICH))));
         this.setTxCGrafikIfExists("<varWUZS2b>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(((FenleBexSzenario)(this.getKunde().getSzenario())).getAnlagewuenscheFenleBex().getFrage2() == Anlagewuensche.STATUS.MEDIUM_TEILVERLUST_MOEGLICH))));
         this.setTxCGrafikIfExists("<varWUZS3a>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(((FenleBexSzenario)(this.getKunde().getSzenario())).getAnlagewuenscheFenleBex().getFrage3() == Anlagewuensche.STATUS.NIEDRIGE_TOTALVERLUST_MOEGLICH))));
         this.setTxCGrafikIfExists("<varWUZS3b>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(((FenleBexSzenario)(this.getKunde().getSzenario())).getAnlagewuenscheFenleBex().getFrage3() == Anlagewuensche.STATUS.MEDIUM_TEILVERLUST_MOEGLICH))));
         this.setTxCGrafikIfExists("<varWUZS4a>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(((FenleBexSzenario)(this.getKunde().getSzenario())).getAnlagewuenscheFenleBex().getFrage4() == Anlagewuensche.STATUS.NIEDRIGE_TOTALVERLUST_MOEGLICH))));
         this.setTxCGrafikIfExists("<varWUZS4b>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(((FenleBexSzenario)(this.getKunde().getSzenario())).getAnlagewuenscheFenleBex().getFrage4() == Anlagewuensche.STATUS.MEDIUM_TEILVERLUST_MOEGLICH))));
         this.setTxCGrafikIfExists("<varWUZS5a>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(((FenleBexSzenario)(this.getKunde().getSzenario())).getAnlagewuenscheFenleBex().getFrage5() == Anlagewuensche.STATUS.NIEDRIGE_TOTALVERLUST_MOEGLICH))));
         this.setTxCGrafikIfExists("<varWUZS5b>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(((FenleBexSzenario)(this.getKunde().getSzenario())).getAnlagewuenscheFenleBex().getFrage5() == Anlagewuensche.STATUS.MEDIUM_TEILVERLUST_MOEGLICH))));
         this.setTxCGrafikIfExists("<varWUZS6a>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(((FenleBexSzenario)(this.getKunde().getSzenario())).getAnlagewuenscheFenleBex().getFrage6() == Anlagewuensche.STATUS.NIEDRIGE_TOTALVERLUST_MOEGLICH))));
         this.setTxCGrafikIfExists("<varWUZS6b>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(((FenleBexSzenario)(this.getKunde().getSzenario())).getAnlagewuenscheFenleBex().getFrage6() == Anlagewuensche.STATUS.MEDIUM_TEILVERLUST_MOEGLICH))));
         // Question 7 is compared against two different statuses, LEBENSLANGER_ERHALT_WICHTIG for
         // a and MAXIMALE_AUSZHALUNGSLEISTUNG_WICHTIG for b. The same either-or rule applies.
         this.setTxCGrafikIfExists("<varWUZS7a>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(((FenleBexSzenario)(this.getKunde().getSzenario())).getAnlagewuenscheFenleBex().getFrage7() == Anlagewuensche.STATUS.LEBENSLANGER_ERHALT_WICHTIG))));
         this.setTxCGrafikIfExists("<varWUZS7b>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZRadioButtonAsIMGString(((FenleBexSzenario)(this.getKunde().getSzenario())).getAnlagewuenscheFenleBex().getFrage7() == Anlagewuensche.STATUS.MAXIMALE_AUSZHALUNGSLEISTUNG_WICHTIG))));
         // The four traffic-light images come from the scenario's anlagewuensche values for
         // Basisrente, betriebliche Altersversorgung, Riester and private provision. Each value is
         // turned into a resource image name by ReportAnlagewuensche.
         this.setTxCGrafikIfExists("<varEmpfWUZS1>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZAmpelAsIMGString(((FenleBexSzenario)(this.getKunde().getSzenario())).getAnlagewuenscheFenleBex().getBasisrente()))));
         this.setTxCGrafikIfExists("<varEmpfWUZS2>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZAmpelAsIMGString(((FenleBexSzenario)(this.getKunde().getSzenario())).getAnlagewuenscheFenleBex().getBetrieblichAlterversorgung()))));
         this.setTxCGrafikIfExists("<varEmpfWUZS3>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZAmpelAsIMGString(((FenleBexSzenario)(this.getKunde().getSzenario())).getAnlagewuenscheFenleBex().getRiesterRente()))));
         this.setTxCGrafikIfExists("<varEmpfWUZS4>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetWUZAmpelAsIMGString(((FenleBexSzenario)(this.getKunde().getSzenario())).getAnlagewuenscheFenleBex().getPrivateVersorgung()))));
         // The plain red, yellow and green images are inserted whatever the answers are.
         this.setTxCGrafikIfExists("<varAmpelRot>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetFilePathAmpelRot())));
         this.setTxCGrafikIfExists("<varAmpelGelb>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetFilePathAmpelGelb())));
         this.setTxCGrafikIfExists("<varAmpelGruen>", this.LoadImageInStream(ResourceHelper.getResourceImage(ReportAnlagewuensche.GetFilePathAmpelGruen())));

         // The two blocks use complementary flags, with Selbstaendig and Sonstige counting
         // together. Example: Berufsgruppe Sonstige gives false for the first and true for the
         // second; any other group gives the reverse.
         this.hideTxCTextConditional("<varVIIstSelbständigStart>", "<varVIIstSelbständigEnde>", this.getKunde().getInteressent().getBerufsgruppe() != Berufsgruppe.Selbstaendig && this.getKunde().getInteressent().getBerufsgruppe() != Berufsgruppe.Sonstige);
         this.hideTxCTextConditional("<varVIIstNichtSelbstaendigStart>", "<varVIIstNichtSelbständigEnde>", this.getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.Selbstaendig || this.getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.Sonstige);
      }

      /// <summary>
      /// Builds the product comparison from getRentenprodukteAsList. It produces six
      /// newline-separated column strings, a cylinder column chart of the same products and flags
      /// for several explanation blocks. gesamtErsparnisBasis is passed as the saving for this
      /// list, whatever products it contains.
      /// </summary>
      private void setProduktAuswahlRenten() {
         // counter only controls the separator. zNr is empty for the first row and a newline from
         // the second row on, so no column starts with a break. Example: products A and B give
         // "A", NewLine, "B".
         Int32 counter = 0;
         String prod = String.Empty;
         String nr = String.Empty;
         String bb = String.Empty;
         String br = String.Empty;
         String nb = String.Empty;
         String nr1 = String.Empty;
         String zNr = String.Empty;

         IListJN<IChartNettoRenditeAuswahlItem> listeNeuesGeschaeft = new ListJN<IChartNettoRenditeAuswahlItem>();

         this.szenario = (FenleBexSzenario)this.getKunde().getSzenario();
         // Each flag starts false and can only turn true inside the loop, so one matching product
         // is enough to show its block.
         bool dvFound = false;
         bool rendMaxFound = false;
         bool wkgMaxFound = false;

         foreach (VersorgungswegRente weg in this.szenario.getRentenprodukteAsList(this.gesamtErsparnisBasis, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt())) {
            if (counter > 0) zNr = Environment.NewLine; // Zeilenumbruch

            // dvFound is set for any DirektversicherungDsPBav product, whatever its rates.
            if (weg.getRententyp() == Rententyp.DirektversicherungDsPBav) dvFound = true;
            // Only these five types are checked for the two fixed values, and the comparison is
            // exact decimal equality. The same values on other types, or a value that differs in
            // the last digit, leave the flags false.
            if (weg.getRententyp() == Rententyp.DirektversicherungDsPBav
                || weg.getRententyp() == Rententyp.BasisrenteBav
                || weg.getRententyp() == Rententyp.RiesterBav
                || weg.getRententyp() == Rententyp.BasisrenteDrv
                || weg.getRententyp() == Rententyp.RiesterDrv) {
               if (weg.getNettorendite() == 0.9999m) rendMaxFound = true;
               if (weg.getWirkungsgrad() == 9.9999m) wkgMaxFound = true;
            }

            // The chart list receives every product from the enumeration, in the same order as the
            // table rows.
            listeNeuesGeschaeft.add(weg);

            // Every one of the six columns gets exactly one entry per product, so the rows line up
            // across the columns in the template.
            prod += zNr + weg.getProduktDruckName();
            // The second column holds the net return or the Wirkungsgrad, depending on the
            // scenario's comparison choice. Any value other than Nettorendite falls to
            // Wirkungsgrad.
            if (this.szenario.getProduktauswahl() == Produktvergleichsauswahl.Nettorendite) {
               nr += zNr + FormatJN.ProzentWert(weg.getNettorendite());
            } else {
               nr += zNr + FormatJN.ProzentWert(weg.getWirkungsgrad());
            }
            bb += zNr + FormatJN.EUROWert(weg.getBruttobeitrag());
            br += zNr + FormatJN.EUROWert(weg.getBruttorente());
            nb += zNr + FormatJN.EUROWert(weg.getNettobeitrag());
            nr1 += zNr + FormatJN.EUROWert(weg.getNettorente());

            counter++;
         }

         // The chart is 600 by 300. Its second setData argument is false when the special
         // investment-wish setting is on and true otherwise; the third passes the comparison
         // choice.
         CylinderColumnChart3DNettoRendite chart = new CylinderColumnChart3DNettoRendite();
         chart.Width = 600;
         chart.Height = 300;
         if (UserConfigManager.getInstance().getCustomSettings().isUseSpecialAnlageWuensche()) {
            chart.setData(listeNeuesGeschaeft, false, this.szenario.getProduktauswahl());
         } else {
            chart.setData(listeNeuesGeschaeft, true, this.szenario.getProduktauswahl());
         }
         // The color flag is true only for GraphicsColor.Color, the same rule as the pie charts.
         chart.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.Color);
         this.setTxCGrafikIfExists("<IMAGE_RENDITEVERGLEICH>", ImageUtil.ImageToByteArray(chart.Image, ImageFormat.Jpeg));
         this.setTxCTextIfExists("<varTabAuswProdukt>", prod);
         this.setTxCTextIfExists("<varTabAuswNettorendite>", nr);
         this.setTxCTextIfExists("<varTabAuswBruttobeitrag>", bb);
         this.setTxCTextIfExists("<varTabAuswBruttorente>", br);
         this.setTxCTextIfExists("<varTabAuswNettobeitrag>", nb);
         this.setTxCTextIfExists("<varTabAuswNettorente>", nr1);
         // The DV and fixed-value blocks get true as their flag unless the loop found a match.
         this.hideTxCTextConditional("<varDVVorhandenStart>", "<varDVVorhandenEnde>", !dvFound);
         this.hideTxCTextConditional("<varRenditebAV99,99%Start>", "<varRenditebAV99,99%Ende>", !rendMaxFound);
         this.hideTxCTextConditional("<varWirkungsgradbAV999,99%Start>", "<varWirkungsgradbAV999,99%Ende>", !wkgMaxFound);
         // The column heading is "Rendite nach Steuer" for Nettorendite and "Wirkungsgrad" for any
         // other choice.
         this.setTxCTextConditional("<varNettorenditeWirkungsgrad>", this.szenario.getProduktauswahl() == Produktvergleichsauswahl.Nettorendite, "Rendite nach Steuer", "Wirkungsgrad");
         // The two choice blocks are tested against different values. If the comparison choice is
         // neither Nettorendite nor Wirkungsgrad, both flags are true.
         this.hideTxCTextConditional("<varNettorenditeGewaehltStart>", "<varNettorenditeGewaehltEnde>", !(this.szenario.getProduktauswahl() == Produktvergleichsauswahl.Nettorendite));
         this.hideTxCTextConditional("<varWirkungsgradGewaehltStart>", "<varWirkungsgradGewaehltEnde>", !(this.szenario.getProduktauswahl() == Produktvergleichsauswahl.Wirkungsgrad));
         // The color-print block is flagged only for Monochrom; any other color setting leaves the
         // flag false.
         this.hideTxCTextConditional("<varStartFarbdruck>", "<varEndeFarbdruck>", PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.Monochrom);

         // The inflation rate comes from the scenario's Rentenbedarf and is shown in percent
         // format.
         this.setTxCTextIfExists("<varInflationsrate>", FormatJN.ProzentWert(this.szenario.getRentenbedarf().getInflation()));
      }

      /// <summary>
      /// Passes every product from getRentenProdukteAlle to the base setVersorgungswegeRente. As in
      /// the comparison table, gesamtErsparnisBasis serves as the saving. It is protected, so
      /// derived report classes can call it with the same setup.
      /// </summary>
      protected void setVersorgungswegeRenteFenleBex() {
         this.szenario = (FenleBexSzenario)this.getKunde().getSzenario();
         this.setVersorgungswegeRente(this.szenario.getRentenProdukteAlle(this.gesamtErsparnisBasis, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()));
      }

      /// <summary>
      /// varWeg is spliced into every placeholder name as "&lt;var" + varWeg + suffix&gt;. For an
      /// ignored product, only the net-cost block flag is set and the method returns before any
      /// amount is written. Most amounts are one twelfth of the product figure, while Bruttobeitrag
      /// and Nettobeitrag are written unchanged.
      /// </summary>
      private void setNettoAufwand(string varWeg, IVersorgungswegRente weg) {
         this.hideTxCTextConditional("<varNettoAufwand" + varWeg + "Start>", "<varNettoAufwand" + varWeg + "Ende>", weg.isIgnore());

         if (weg.isIgnore()) {
            return;
         }
         // The two contribution blocks depend on the customer's NettoaufwandBerechnung. Konstant
         // keeps only the first block and Dynamisch only the second; any other value flags both.
         this.hideTxCTextConditional("<var" + varWeg + "BeitragKonstantStart>", "<var" + varWeg + "BeitragKonstantEnde>", this.getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() != NettoaufwandBerechnung.Konstant);
         this.hideTxCTextConditional("<var" + varWeg + "BeitragDynamischStart>", "<var" + varWeg + "BeitragDynamischEnde>", this.getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() != NettoaufwandBerechnung.Dynamisch);
         // The "_{Gesamt}" and "AktuellesJahr" placeholders partly receive the same figures: both
         // Sparleistung placeholders get the Bruttobeitrag, both Gesamtfoerderung placeholders get
         // one twelfth of the current-year funding, and both Nettobeitrag placeholders get the
         // Nettobeitrag.
         this.setTxCTextIfExists("<var" + varWeg + "Sparleistung_{Gesamt}>", FormatJN.EUROWert(weg.getBruttobeitrag()));
         this.setTxCTextIfExists("<var" + varWeg + "Gesamtfoerderung_{Gesamt}>", FormatJN.EUROWert(weg.getGesamtfoerderungAktuellesJahr() / 12));
         // This real contribution uses the configured BerechnungsBasis, while RealbeitragNullJahrI
         // below always uses Brutto. When the setting is not Brutto, the two placeholders can show
         // different amounts.
         this.setTxCTextIfExists("<var" + varWeg + "RealbeitragNull_{Gesamt}>", FormatJN.EUROWert(weg.getRealbeitragNull(ConfigManager.getInstance().getApplicationSettings().getBerechnungsBasis()) / 12));
         this.setTxCTextIfExists("<var" + varWeg + "Nettobeitrag_{Gesamt}>", FormatJN.EUROWert(weg.getNettobeitrag()));

         this.setTxCTextIfExists("<var" + varWeg + "SparleistungAktuellesJahr>", FormatJN.EUROWert(weg.getBruttobeitrag()));
         // The first-year tax saving of the saving phase is divided by 12, e.g. 600 becomes 50.
         this.setTxCTextIfExists("<var" + varWeg + "SteuerersparnisAktuellesJahr>", FormatJN.EUROWert(weg.getSteuerErsparnisErstesJahrAnsparphase() / 12));
         this.setTxCTextIfExists("<var" + varWeg + "GesamtfoerderungAktuellesJahr>", FormatJN.EUROWert(weg.getGesamtfoerderungAktuellesJahr() / 12));
         this.setTxCTextIfExists("<var" + varWeg + "NettobeitragAktullesJahr>", FormatJN.EUROWert(weg.getNettobeitrag()));
         // The saving is looked up again in the total-saving series at this product's own
         // insurance start, not taken from a stored field. It is passed with VIPA.Gesamt and the
         // average saving, and the result is divided by 12.
         this.setTxCTextIfExists("<var" + varWeg + "GesamtErsparnis_VersBeginn>", FormatJN.EUROWert(weg.getRelevanteErparnis(VIPA.Gesamt, this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(weg.getVersicherungsbeginnVI())) / 12));
         this.setTxCTextIfExists("<var" + varWeg + "VersicherungsbeginnJahr>", weg.getVersicherungsbeginnVI().getYear().ToString());
         this.setTxCTextIfExists("<var" + varWeg + "RealbeitragNullJahrI>", FormatJN.EUROWert(weg.getRealbeitragNull(BerechnungsBasis.Brutto) / 12));

         // Only a PrivateRente product writes this placeholder, and its name does not contain
         // varWeg. The dynamic is shown with a floor of 0.05: 0.03 gives 0.05 and 0.07 stays 0.07.
         if (weg.getRententyp() == Rententyp.PrivateRente) {
            this.setTxCTextIfExists("<varMaxDynamikPrivateRente>", FormatJN.ProzentWert(Math.Max(0.05m, weg.getBeitragsDynamik())));
         }
         this.setTxCTextIfExists("<var" + varWeg + "SchnittSparleistung_{Gesamt}>", FormatJN.EUROWert(weg.getSchnittSparleistung() / 12));
         // The Sparleistung for a real contribution of zero also receives the saving at the
         // product's own start date, plus the three tax-output values, and the result is divided
         // by 12.
         this.setTxCTextIfExists("<var" + varWeg + "SparleistungRealbeitragNull_{Gesamt}>", FormatJN.EUROWert(weg.getSparleistungBeginnJahr(this.outputSteuerersparnis.getGesamtersparnis().getJahresWertBetragDatum(weg.getVersicherungsbeginnVI()), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), this.outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetz(), this.outputSteuerersparnis.getGesamtErsparnisSchnitt()) / 12));
         this.setTxCTextIfExists("<var" + varWeg + "SchnittGesamtfoerderung_{Gesamt}>", FormatJN.EUROWert(weg.getSchnittGesamtfoerderung() / 12));
         this.setTxCTextIfExists("<var" + varWeg + "SchnittNettobeitrag_{Gesamt}>", FormatJN.EUROWert(weg.getSchnittNettobeitrag() / 12));
         this.setTxCTextIfExists("<var" + varWeg + "SchnittRealbeitragNull_{Gesamt}>", FormatJN.EUROWert(weg.getSchnittRealbeitragNull() / 12));
      }

      /// <summary>
      /// Builds a numbered table of contents from the print-setting checkboxes and writes each
      /// section's number into its own placeholder, so the headings match the contents. The section
      /// order is fixed, and numbers count only checked sections.
      /// </summary>
      private void setTextNummer() {
         String zNr = String.Empty;
         String inhalt = String.Empty;
         int aktNr = 1;


         IListJN<PrintSettingsDetail> listePrintSettingsDetail = PrintSettings.getInstance().getPrintSettingsDetailListe();
         // The personal-situation line is always numbered 1 and sets no number placeholder.
         // Checking it moves the next number to 2.
         if (PrintSettingsDetail.getPrintSetting(listePrintSettingsDetail, "chkPersEinkommen")) {
            inhalt = inhalt + "1. Ihre persönliche Situation";
            aktNr = aktNr + 1;
         }


         if (PrintSettingsDetail.getPrintSetting(listePrintSettingsDetail, "chkSteuerErsparnis")) {
            // A separator is needed only when an earlier line exists, i.e. aktNr above 1. Since
            // aktNr only grows, zNr never returns to empty once set. Example: only
            // chkSteuerErsparnis and chkInfoHinweis checked gives "1. Vorsorge-Ersparnis" plus the
            // year, a newline, then "2. Informationen und Hinweise", with number placeholders "1."
            // and "2.".
            if (aktNr > 1) zNr = Environment.NewLine; // Zeilenumbruch
            // The text starts with ". " so that it joins the number before it: aktNr 2 gives "2.
            // Vorsorge-Ersparnis" followed by the year of the calculation date.
            string vorsorgeErsparnis = $". Vorsorge-Ersparnis {AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()}";
            inhalt = inhalt + zNr + aktNr + vorsorgeErsparnis;
            this.setTxCTextIfExists("<varNummerSteuerersparnis>", aktNr + ".");
            aktNr = aktNr + 1;
         }

         // Any one of the five product checkboxes enables the real-contribution section, and it
         // takes a single number however many are checked.
         if (PrintSettingsDetail.getPrintSetting(listePrintSettingsDetail, "chkRealbeitragBasisrente")
             || PrintSettingsDetail.getPrintSetting(listePrintSettingsDetail, "chkRealbeitragBAV_DVPKPF")
             || PrintSettingsDetail.getPrintSetting(listePrintSettingsDetail, "chkRealbeitragBAV_UKDZ")
             || PrintSettingsDetail.getPrintSetting(listePrintSettingsDetail, "chkRealbeitragRiester")
             || PrintSettingsDetail.getPrintSetting(listePrintSettingsDetail, "chkRealbeitragKlassischeRente")
            ) {
            if (aktNr > 1) zNr = Environment.NewLine; // Zeilenumbruch
            inhalt = inhalt + zNr + aktNr + ". Realbeitrag zu möglichen Vorsorgeprodukten";
            this.setTxCTextIfExists("<varNummerRealbeitrag>", aktNr + ".");
            aktNr = aktNr + 1;
         }

         // The product comparison section depends on a single checkbox and writes its number to
         // the Renditevergleich placeholder.
         if (PrintSettingsDetail.getPrintSetting(listePrintSettingsDetail, "chkProduktalternativen")) {
            if (aktNr > 1) zNr = Environment.NewLine; // Zeilenumbruch
            inhalt = inhalt + zNr + aktNr + ". Produktvergleich";
            this.setTxCTextIfExists("<varNummerRenditevergleich>", aktNr + ".");
            aktNr = aktNr + 1;
         }

         // Like the real-contribution section, any of the five analysis checkboxes enables one
         // numbered section.
         if (PrintSettingsDetail.getPrintSetting(listePrintSettingsDetail, "chkProduktAnalyseBasisrente")
             || PrintSettingsDetail.getPrintSetting(listePrintSettingsDetail, "chkProduktAnalyseBAV_DVPKPF")
             || PrintSettingsDetail.getPrintSetting(listePrintSettingsDetail, "chkProduktAnalyseBAV_UKDZ")
             || PrintSettingsDetail.getPrintSetting(listePrintSettingsDetail, "chkProduktAnalyseRiester")
             || PrintSettingsDetail.getPrintSetting(listePrintSettingsDetail, "chkProduktAnalyseKlassischeRente")) {
            if (aktNr > 1) zNr = Environment.NewLine; // Zeilenumbruch
            inhalt = inhalt + zNr + aktNr + ". Detailanalysen zu den Vorsorgeprodukten";
            this.setTxCTextIfExists("<varNummerVorsorgeprodukte>", aktNr + ".");
            aktNr = aktNr + 1;
         }


         // The last section does not advance aktNr, because no later section needs a number.
         if (PrintSettingsDetail.getPrintSetting(listePrintSettingsDetail, "chkInfoHinweis")) {
            if (aktNr > 1) zNr = Environment.NewLine; // Zeilenumbruch
            inhalt = inhalt + zNr + aktNr + ". Informationen und Hinweise";
            this.setTxCTextIfExists("<varNummerHinweise>", aktNr + ".");
         }

         // With no checkbox set, inhalt stays empty and the contents placeholder receives an empty
         // string.
         this.setTxCTextIfExists("<varInhalt>", inhalt);
      }
   }
}
