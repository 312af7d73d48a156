/*
 * Gathers, for capital-market products, the inputs a pension-gap calculation needs from one
 * customer and one investment horizon. The expensive values are computed once in the constructor;
 * the other values are read on demand from the customer's calculation parameters and scenario,
 * mostly keyed by investment strategy and product type. The constructor runs, in this order, time
 * data, the pension-gap service, the tax-saving service, social insurance and a year-by-year tax
 * loop, and then derives a blended savings-phase interest rate and a unisex end date. Later steps
 * read fields that earlier steps set, so the order matters. The blended rate comes from simulating
 * a share-weighted model contribution in each fund type with a positive asset share, summing their
 * yearly cash flows and taking the internal rate of return.
 */
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Calc_Financial;
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Versorgungsluecke.Input;
using ZaldeNor.Zeitdaten.Input;
using log4net;
using Common_Base.Application;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Versorgungsluecke.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Basisdaten.AssetAllocations;
using Common_Core.Model.Calc_Mapper;
using Common_Core.Model.Kundendaten;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using ZaldeNor.Zeitdaten.Output;
using System;

namespace Common_Core.Model.Adapter.Versorgungsluecke.Input
{
    /**
     * <summary>Adapter f&uuml;r Kapitalprodukte.</summary>
     */



   public class InputVersorgungslueckeKapital : IInputVersorgungslueckeKapital
   {



      /// <summary>
      /// Flat withholding tax rate of the calculation year, set only in the first pass of the
      /// constructor's year loop; it keeps its default of 0 when that loop runs no year.
      /// </summary>
      private readonly decimal abschlagsSteuersatzGesamt;
      private readonly AnlagehorizontType anlagehorizont;
      private readonly decimal gesamtersparnis;
      private readonly decimal gesamtErsparnisSchnitt;
      private readonly decimal grenzsteuersatzGesamtHeute;
      private readonly decimal grenzsteuersatzGesamtImAlter;
      private readonly Kunde kunde;
      /// <summary>
      /// One entry per year, from the calculation year up to the year before the death year, each
      /// holding that year's statutory health insurance status.
      /// </summary>
      private readonly IListJN<StatusGKV> listStatusGesetzlicheKrankenversicherung;
      /// <summary>
      /// Year-by-year tax savings; the empty list first assigned in the constructor is replaced by
      /// the tax-saving service's list.
      /// </summary>
      private readonly IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz;
      private readonly decimal steuerersparnisAlterseinkuenftegesetzSchnitt;
      private readonly VersorgungslueckeService versorgungslueckeService;
      private readonly decimal vollerSatzKrankenPflegeVersicherung;
      private readonly IOutputZeitdaten zeitdaten;
      /// <summary>
      /// Internal rate of return of the blended model savings plan, never below 0.
      /// </summary>
      private readonly decimal zinsAnsparphaseNachSofortsteuer;

      /// <summary>
      /// End date from the unisex adjustment, computed last in the constructor.
      /// </summary>
      private readonly DateTimeJN unisexEnddatum;

      /**
      * <summary>Konstruktor, der die Parameter &uuml;bernimmt und Ergebnisse berechnet.</summary>
      * 
      * @param kunde
      * @param anlagehorizont
      */

      public InputVersorgungslueckeKapital (Kunde kunde1, AnlagehorizontType anlagehorizont1)
      {

         // Must be set first, because the next call reads the retirement start date through this
         // field.
         kunde = kunde1;
         anlagehorizont = anlagehorizont1;

         // Computed before the savings-phase rate, because the product simulation passes these
         // time data and their savings-phase end year to the mapper.
         zeitdaten = ermittleZeitdaten();

         // Versorgungsl&uuml;cke: 
         IInputVersorgungsluecke inputVersorgungsluecke = new InputVersorgungsluecke (getKunde (),
               Rententyp.Aktienfonds, getKunde ().getSzenario ().getVersorgungsluecke ().getDynamisierung (),
               getKunde ().getSzenario ().getVersorgungsluecke ().getProduktVariante ());

         // Built with Aktienfonds as the product type, whatever the asset allocation; its output
         // feeds getNoetigerKapitalbedarfAltersversorgungsLueckePrivat.
         versorgungslueckeService = new VersorgungslueckeService (inputVersorgungsluecke);

         // Steuerliche Beg&uuml;nstigung: 
         steuerersparnisAlterseinkuenftegesetz = new ListJN<BetragDatum>();

         IInputSteuerersparnis inputSteuerersparnis = new InputSteuerersparnis (getKunde ());
         // The total saving is reduced to the yearly value at the contribution start date; that
         // value and the year-by-year list read next are forwarded to the product simulation, so
         // both must exist before berechneZinsAnsparphase runs.
         SteuerersparnisService steuerersparnisService = new SteuerersparnisService (inputSteuerersparnis);

         //Gesamte Ersparnis:
         gesamtersparnis = ListHelper.getJahresWertBetragDatum (steuerersparnisService.getOutputSteuerersparnis ().getGesamtersparnis (),
               getBeitragsBeginnDatum());

         // Steuers&auml;tze: 
         steuerersparnisAlterseinkuenftegesetz = steuerersparnisService.getOutputSteuerersparnis ().getSteuerersparnisAlterseinkuenftegesetz ();
         gesamtErsparnisSchnitt = steuerersparnisService.getOutputSteuerersparnis ().getGesamtErsparnisSchnitt ();

         steuerersparnisAlterseinkuenftegesetzSchnitt = steuerersparnisService.getOutputSteuerersparnis ().getSteuerersparnisAlterseinkuenftegesetzSchnitt ();

         // Input built without a year; the util derives the combined health and long-term care
         // rate from it.
         IInputSozialversicherung sozInputVollSatz = new InputSozialversicherung (getKunde (), VIPA.Neutral);
         vollerSatzKrankenPflegeVersicherung = SozialversicherungsUtil.getBeitragssatzGesamtKVPV (sozInputVollSatz);

         listStatusGesetzlicheKrankenversicherung = new ListJN<StatusGKV>();

         // Collects one marginal tax rate per year, from the retirement start year up to the year
         // before death.
         IListJN<BetragDatum> grenzsteuerkurveImAlter = new ListJN<BetragDatum>();

         // Marker value that stays -1 when the loop runs no year; it is then passed to SteuerUtil
         // as it stands.
         decimal grenzsteuersatzGesamtFuerHeute = -1;

         // Runs from the calculation year inclusive to the death year exclusive; a death year 30
         // years after the calculation year gives 30 passes, and a death year not after the
         // calculation year gives none.
         for (int jahr = Common_Base.Application.AppContextProvider.getApplicationContext()
                  .getBerechnungsdatum().getYear();
               jahr < getTodesdatum ().getYear (); jahr++)
         {

            // A per-year social insurance input, so the health insurance status can change from
            // year to year.
            IInputSozialversicherung inputVersOoeD =
                  new InputSozialversicherung (getKunde(), VIPA.Neutral, jahr);
            listStatusGesetzlicheKrankenversicherung.add (new StatusGKV (
                  jahr, inputVersOoeD.getInputGKV().getVersicherungsstatus()));

            // A tax service per year, because today's rates and the retirement-age curve both come
            // from this loop.
            IInputSteuer inputSteuerOoeD = new InputSteuer(getKunde(), jahr);
            SteuerService steuerServiceOoeD = new SteuerService(inputSteuerOoeD);
            // Only the first pass supplies today's rates.
            if (jahr == Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear())
            {
               abschlagsSteuersatzGesamt = steuerServiceOoeD.getOutput().getAbgeltungsteuersatz();
               grenzsteuersatzGesamtFuerHeute = steuerServiceOoeD.getOutput().getGrenzsteuersatz();
            }


            // Years before retirement are left out of the retirement-age curve.
            if (jahr >= getRentenbeginnDatum().getYear())
            {
               grenzsteuerkurveImAlter.add(new BetragDatum(steuerServiceOoeD.getOutput().getGrenzsteuersatz(), jahr));
            }
         }

         // Combines today's marginal rate with customer data into the total rate used today.
         grenzsteuersatzGesamtHeute = SteuerUtil.getGrenzsteuersatzGesamtHeute(
               getKunde(), grenzsteuersatzGesamtFuerHeute);


         // Reduces the per-year retirement-age curve to one total rate.
         grenzsteuersatzGesamtImAlter = SteuerUtil.getGrenzsteuersatzGesamtImAlter(getKunde(), grenzsteuerkurveImAlter);

         // Needs zeitdaten, gesamtersparnis and the tax-savings list, which are all set above.
         zinsAnsparphaseNachSofortsteuer = berechneZinsAnsparphase();
         // Depends only on customer data, the death date and the contribution start.
         unisexEnddatum = ermittleUnisexEnddatum();
      }



      public decimal getAbschlagsSteuersatzGesamt ()
      {
         return abschlagsSteuersatzGesamt;
      }



      /// <summary>
      /// Looked up by the scenario's investment strategy and the product type.
      /// </summary>
      public decimal getAbschlusskostenSatz (Rententyp rententyp)
      {
         return getKunde ().getBerechnungsparameter ().getKapitalprodukteParameter ().getAbschlusskostenSatz (
               getKunde ().getSzenario ().getAnlagewuensche ().getAnlagestrategie (), rententyp);
      }



      public int getAnzahlVerteiljahre (Rententyp rententyp)
      {
         return getKunde ().getBerechnungsparameter ().getKapitalprodukteParameter ().getAnzahlVerteiljahre (
               getKunde ().getSzenario ().getAnlagewuensche ().getAnlagestrategie (), rententyp);
      }



      /// <summary>
      /// Only place the investment horizon is used; the asset is chosen by strategy and horizon,
      /// and its shares weight the model contributions.
      /// </summary>
      public Asset getAsset ()
      {
         return getKunde ().getBerechnungsparameter ().getAssetAllocation ().getRelevanteAsset (
               getKunde ().getSzenario ().getAnlagewuensche ().getAnlagestrategie (), anlagehorizont);
      }

      /// <summary>
      /// Konservativ and Ausgewogen map to Vorsorgeanlage, every other strategy to Normalanlage;
      /// the result selects the partial exemption rate.
      /// </summary>
      public Anlageform getAnlageform ()
      {
         Anlageform form;
         switch (getKunde ().getSzenario ().getAnlagewuensche ().getAnlagestrategie ())
         {
         case Anlagestrategie.Konservativ:
         case Anlagestrategie.Ausgewogen:
            form = Anlageform.Vorsorgeanlage;
            break;
         default:
            form = Anlageform.Normalanlage;
            break;
         }
         return form;
      }
      /// <summary>
      /// Depends on the product type only, not on the strategy.
      /// </summary>
      public decimal getAusgabeaufschlagSatz (Rententyp rententyp)
      {
         return getKunde ().getBerechnungsparameter ().getKapitalprodukteParameter ().getAusgabeaufschlagSatz (rententyp);
      }



      public DateTimeJN getBeitragsBeginnDatum ()
      {
         return getKunde ().getSzenario ().getVersorgungsluecke ().getBeitragsbeginnDatum ();
      }



      public decimal getBeitragsdynamik ()
      {
         return getKunde ().getSzenario ().getVersorgungsluecke ().getBeitragsdynamikKapitalProdukte ();
      }



      /// <summary>
      /// Taken from the application context, not from the customer.
      /// </summary>
      public DateTimeJN getBerechnungsdatum ()
      {
         return  Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum ();
      }



      public Berufsgruppe? getBerufsgruppe ()
      {
         return getKunde ().getInteressent ().getBerufsgruppe ();
      }



      public decimal getBruttorenditeLebensversicherung ()
      {
         return getKunde ().getBerechnungsparameter ().getKapitalprodukteParameter ().getBruttorenditeLebensversicherung (
               getKunde ().getSzenario ().getAnlagewuensche ().getAnlagestrategie ());
      }



      /// <summary>
      /// Read from the scenario's pension-gap section, not from the product parameters.
      /// </summary>
      public decimal getBruttoVerrentungsZinssatz (Rententyp rententyp)
      {
         return kunde.getSzenario().getVersorgungsluecke().getBruttoVerrentungsZinssatz(rententyp);
      }



      /// <summary>
      /// Uses the tax core parameters of the calculation year, with the age at retirement taken as
      /// the retirement year minus the birth year and months ignored; birth and retirement years 67
      /// apart give age 67.
      /// </summary>
      public decimal getErtragssteuersatz ()
      {
         var kernParameterST =
               ZaldeNor.Steuer.Input.Kernparameter.KernparameterST.getKernparameter(
               Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum ().getYear());

         decimal ertragssteuersatz = kernParameterST.getErtragsanteilSatz (getRentenbeginnDatum ().getYear () - getKunde ().getInteressent ().getGeburtsdatum ().getYear ());

         return ertragssteuersatz;
      }



      /// <summary>
      /// The taxable share for the product type; fund types use it as the immediate tax factor, and
      /// other types pass 0 instead.
      /// </summary>
      public decimal getFaktorSofortSteuerabschlag (Rententyp rententyp)
      {

         return getKunde ().getBerechnungsparameter ().getKapitalprodukteParameter ().getSteuerpflichtigAnteil (rententyp);
      }

      public decimal getSatzTeilfreistellung (Rententyp rententyp, Anlageform anlageform)
      {

         return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getSatzTeilfreistellung (rententyp, anlageform);
      }

      public decimal getBasiszinsVorabpauschale ()
      {

         return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getBasiszinsVorabpauschale();
      }

      public decimal getWkPauschaleBasiszins ()
      {

         return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getWkPauschaleBasiszins();
      }

      public Familienstand getFamilienstand ()
      {
         return kunde.getFamilienstand ();
      }



      public DateTimeJN getGeburtsdatum ()
      {
         return getKunde().getInteressent ().getGeburtsdatum ();
      }



      public decimal getGesamtersparnis ()
      {
         return gesamtersparnis;
      }



      public decimal getGesamtErsparnisSchnitt ()
      {
         return gesamtErsparnisSchnitt;
      }



      public decimal getGrenzsteuersatzGesamtHeute ()
      {
         return grenzsteuersatzGesamtHeute;
      }
      public decimal getGrenzsteuersatzGesamtImAlter ()
      {
         return grenzsteuersatzGesamtImAlter;
      }
      public decimal getInflation ()
      {
         return getKunde ().getSzenario ().getRentenbedarf ().getInflation ();
      }



      public Kunde getKunde ()
      {
         return kunde;
      }
      /// <summary>
      /// Read from the pension-gap service that the constructor built.
      /// </summary>
      public decimal getNoetigerKapitalbedarfAltersversorgungsLueckePrivat ()
      {

         return versorgungslueckeService.getOutputVersorgungsluecke ().getNoetigerKapitalbedarfAltersversorgungsLuecke ();
      }



      /// <summary>
      /// Returns the asset share for the product type; types not listed fall back to the equity
      /// fund share.
      /// </summary>
      public decimal getProzentsatz (Rententyp rententyp)
      {

         switch (rententyp)
         {
         case Rententyp.Aktienfonds:
            return getAsset().getAnteilAktienfonds();
         case Rententyp.Rentenfonds:
            return getAsset().getAnteilRentenfonds();
         case Rententyp.OffeneImmobilienfonds:
            return getAsset().getAnteilOffeneImmobilienfonds();
         case Rententyp.Mischfonds:
            return getAsset().getAnteilMischfonds();
         case Rententyp.Lebensversicherung:
            return getAsset().getAnteilLebensversicherung();
         default:
            return getAsset().getAnteilAktienfonds();
         }
      }
      public DateTimeJN getUnisexEnddatum()
      {
         return unisexEnddatum;
      }
      /// <summary>
      /// Always the neutral variant of the customer's base data.
      /// </summary>
      public DateTimeJN getRentenbeginnDatum ()
      {
         return kunde.getGrunddatenOutputs ().getRentenbeginnDatum (VIPA.Neutral);
      }



      public decimal getRentensteigerung ()
      {
         return getKunde().getBerechnungsparameter().getRentenprodukteParameter().getSteigerungBetrieblichePrivateRenten();
      }

      public IListJN<StatusGKV> getStatusGesetzlicheKrankenversicherungAlleJahre ()
      {
         return listStatusGesetzlicheKrankenversicherung;
      }
      public Krankenversicherung getStatusKrankenversicherung ()
      {
         return getKunde().getInteressent().getSozialversicherungsdaten().getStatusKrankenversicherung();
      }



      public IListJN<BetragDatum> getSteuerersparnisAlterseinkuenftegesetz ()
      {
         return steuerersparnisAlterseinkuenftegesetz;
      }
      public decimal getSteuerersparnisAlterseinkuenftegesetzSchnitt ()
      {
         return steuerersparnisAlterseinkuenftegesetzSchnitt;
      }



      public DateTimeJN getTodesdatum ()
      {
         return getKunde ().getGrunddatenOutputs ().getTodesDatum (VIPA.Neutral);
      }



      public decimal getVerwaltungskostenSatz (Rententyp rententyp)
      {
         return getKunde ().getBerechnungsparameter ().getKapitalprodukteParameter ().getVerwaltungskostenSatz (
               getKunde ().getSzenario ().getAnlagewuensche ().getAnlagestrategie (), rententyp);
      }



      public decimal getVollerSatzKrankenPflegeVersicherung ()
      {
         return vollerSatzKrankenPflegeVersicherung;
      }


      public IOutputZeitdaten getZeitdaten ()
      {
         return zeitdaten;
      }
      public decimal getZinsAnsparphaseNachSofortsteuer ()
      {
         return zinsAnsparphaseNachSofortsteuer;
      }



      /// <summary>
      /// Always uses the Hochkompetitiv product variant, whatever variant the scenario sets.
      /// </summary>
      public decimal getZinssatz(Rententyp rententyp)
      {
         return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getRendite(ProduktVariante.Hochkompetitiv, rententyp);
      }
      public bool isThesErtrag (Rententyp rententyp)
      {
         return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().isThesErtragJaNein(rententyp);
      }

      /// <summary>Ermittelt den gemittelten Zinssatz zur Ansparphase.</summary>
      private decimal berechneZinsAnsparphase ()
      {
         // A type's output stays null when its share is not positive; the summation below checks
         // for null to skip that type.
         VersorgungswegeOutput aktOut = null;
         VersorgungswegeOutput rentenOut = null;
         VersorgungswegeOutput offeneImmobilienOut = null;
         VersorgungswegeOutput mischfondsOut = null;
         VersorgungswegeOutput lebensversOut = null;

         IListJN<decimal> cashFlowAkt = new ListJN<decimal>();
         IListJN<decimal> cashFlowRentenfonds = new ListJN<decimal>();
         IListJN<decimal> cashFlowOffeneImmobilienf = new ListJN<decimal>();
         IListJN<decimal> cashFlowMischfonds = new ListJN<decimal>();
         IListJN<decimal> cashFlowLebensvers = new ListJN<decimal>();

         // Each type's block overwrites this count, so the last positive type sets it; the
         // per-type lists are therefore expected to be equally long.
         int anzahlAnsparjahre = 0;

         // A null asset leaves every output null and the count at 0.
         if (getAsset() != null)
         {

            if (getAsset().getAnteilAktienfonds() > 0)
            {
               aktOut = berechneZinsansparphaseNachSofortSteuer(Rententyp.Aktienfonds, getAnlageform());
               // One cash flow per savings year of the simulated plan, built from that year's
               // contribution and, in the last year, the capital.
               for (int i = 0; i < aktOut.getVersorgungVI().getAnsparphase().size (); i++)
               {
                  cashFlowAkt.add(getCashFlowKapitalprodukte (aktOut, aktOut.getVersorgungVI().getAnsparphase().get(i).getEinzahlungsjahr()));
               }

               anzahlAnsparjahre = cashFlowAkt.size ();
            }

            if (getAsset().getAnteilRentenfonds() > 0)
            {
               rentenOut = berechneZinsansparphaseNachSofortSteuer(Rententyp.Rentenfonds, getAnlageform());
               for (int i = 0; i < rentenOut.getVersorgungVI().getAnsparphase().size (); i++)
               {
                  cashFlowRentenfonds.add(getCashFlowKapitalprodukte (rentenOut,
                        rentenOut.getVersorgungVI().getAnsparphase().get(i).getEinzahlungsjahr()));
               }
               anzahlAnsparjahre = cashFlowRentenfonds.size ();
            }

            if (getAsset().getAnteilOffeneImmobilienfonds() > 0)
            {
               offeneImmobilienOut = berechneZinsansparphaseNachSofortSteuer(Rententyp.OffeneImmobilienfonds, getAnlageform());
               for (int i = 0; i < offeneImmobilienOut.getVersorgungVI().getAnsparphase().size (); i++)
               {
                  cashFlowOffeneImmobilienf.add(getCashFlowKapitalprodukte (offeneImmobilienOut,
                        offeneImmobilienOut.getVersorgungVI().getAnsparphase().get(i).getEinzahlungsjahr()));
               }
               anzahlAnsparjahre = cashFlowOffeneImmobilienf.size ();
            }

            if (getAsset().getAnteilMischfonds() > 0)
            {
               mischfondsOut = berechneZinsansparphaseNachSofortSteuer(Rententyp.Mischfonds, getAnlageform());
               for (int i = 0; i < mischfondsOut.getVersorgungVI().getAnsparphase().size (); i++)
               {
                  cashFlowMischfonds.add(getCashFlowKapitalprodukte (mischfondsOut,
                        mischfondsOut.getVersorgungVI().getAnsparphase().get(i).getEinzahlungsjahr()));
               }

               anzahlAnsparjahre = cashFlowMischfonds.size ();
            }

            if (getAsset().getAnteilLebensversicherung() > 0)
            {
               lebensversOut = berechneZinsansparphaseNachSofortSteuer(Rententyp.Lebensversicherung, getAnlageform());
               for (int i = 0; i < lebensversOut.getVersorgungVI().getAnsparphase().size (); i++)
               {
                  cashFlowLebensvers.add(getCashFlowKapitalprodukte (lebensversOut,
                        lebensversOut.getVersorgungVI().getAnsparphase().get(i).getEinzahlungsjahr()));
               }
               anzahlAnsparjahre = cashFlowLebensvers.size ();
            }
         }

         // With no positive share the array is empty when it goes to the IRR calculation.
         decimal[] cashFlow = new decimal[anzahlAnsparjahre];

         // Adds up the yearly cash flows of every simulated type; because each contribution was
         // scaled by its share, the sum is a share-weighted mix.
         for (int i = 0; i < anzahlAnsparjahre; i++)
         {
            decimal gemittelt = 0;

            if (aktOut != null)
            {
               gemittelt = gemittelt + cashFlowAkt.get(i);
            }

            if (rentenOut != null)
            {
               gemittelt = gemittelt + cashFlowRentenfonds.get(i);
            }
            if (offeneImmobilienOut != null)
            {
               gemittelt = gemittelt + cashFlowOffeneImmobilienf.get(i);
            }
            if (mischfondsOut != null)
            {
               gemittelt = gemittelt + cashFlowMischfonds.get(i);
            }
            if (lebensversOut != null)
            {
               gemittelt = gemittelt + cashFlowLebensvers.get(i);
            }
            cashFlow[i] = gemittelt;
         }

         // A negative internal rate is reported as 0.
         return Math.Max (FinancialRechner.getInternerZinsfuss (cashFlow), 0);
      }

      /// <summary>Erzeugt einen <code>VersorgungswegeOutput</code> f&uuml;r den &uuml;bergebenen Rententyp. </summary>
      private VersorgungswegeOutput berechneZinsansparphaseNachSofortSteuer(Rententyp rententyp, Anlageform anlageform)
      {
         decimal beitragsdynamik = getBeitragsdynamik();

         // Defaults of 0 stay in place for the types that the switch below does not fill.
         decimal zinssatz = 0, bruttoVerrentungsZinssatz = getBruttoVerrentungsZinssatz(rententyp),
               rentensteigerung = getRentensteigerung(), faktorSofortSteuerabschlag = 0, basiszinsIFSSteuer = 0, pauschaleBasiszinsIFSSteuer = 0, satzTeilfreistellung = 0;

         DateTimeJN endjahrAnsparphase;

         // The mapper gets the customer and simulates one product; the contribution is 1000 times
         // the type's share, and since scaling all flows by one factor leaves an IRR unchanged,
         // only the relative shares matter.
         Calc_Kapitalprodukte_Mapper mapper = new Calc_Kapitalprodukte_Mapper();
         mapper.setKunde(kunde);

         bool thesErtrag = false;

         decimal verwaltungskostenSatz = getVerwaltungskostenSatz(rententyp),
               abschlusskostenSatz = getAbschlusskostenSatz(rententyp);
         int anzahlVerteiljahre = getAnzahlVerteiljahre(rententyp);
         decimal ausgabeaufschlagSatz = getAusgabeaufschlagSatz(rententyp);

         // The four fund types share one parameter set, including taxation ahead of payout and the
         // accumulating-income flag.
         switch (rententyp)
         {
         case Rententyp.Aktienfonds:
         case Rententyp.Rentenfonds:
         case Rententyp.OffeneImmobilienfonds:
         case Rententyp.Mischfonds:
            zinssatz = getZinssatz(rententyp);
            faktorSofortSteuerabschlag = getFaktorSofortSteuerabschlag(rententyp);
            basiszinsIFSSteuer = getBasiszinsVorabpauschale();
            pauschaleBasiszinsIFSSteuer = getWkPauschaleBasiszins();
            satzTeilfreistellung = getSatzTeilfreistellung (rententyp, anlageform);
            thesErtrag = isThesErtrag(rententyp);
            break;
         // A life insurance uses its gross return and gets no immediate-tax parameters, but it
         // still gets a partial exemption rate for the given form.
         case Rententyp.Lebensversicherung:
            zinssatz = getBruttorenditeLebensversicherung();
            faktorSofortSteuerabschlag = 0;
            basiszinsIFSSteuer = 0;
            pauschaleBasiszinsIFSSteuer = 0;
            satzTeilfreistellung = getSatzTeilfreistellung(rententyp, anlageform);
            break;
         // Every other type is simulated at a zero rate with no tax parameters.
         default: // Pflegerenten, Lebenslang aufgeschobene Leibrentenversicherung, Dynamikrenten 
            zinssatz = 0;
            faktorSofortSteuerabschlag = 0;
            basiszinsIFSSteuer = 0;
            pauschaleBasiszinsIFSSteuer = 0;
            satzTeilfreistellung = 0;
            break;
         }


         // The first day of the month after the calculation month; the retirement year minus this
         // year is passed as a year count in the mapper call below.
         endjahrAnsparphase = new DateTimeJN(Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum ().getYear()
               , Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getMonth(), 1).addMonths(1);

         // Mapper aufrufen 
         return mapper.berechneKapitalprodukt(VIPA.Neutral,
               new Betrag(1000.0m * getProzentsatz(rententyp), beitragsdynamik, Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum (),
                     zeitdaten.getStartdatumAnsparphaseEndjahr ()),
               zinssatz, bruttoVerrentungsZinssatz, rentensteigerung, faktorSofortSteuerabschlag, basiszinsIFSSteuer,
               pauschaleBasiszinsIFSSteuer, satzTeilfreistellung, rententyp, getRentenbeginnDatum(),
               endjahrAnsparphase, new ListJN<BetragDatum>(), false, thesErtrag, false, 0, verwaltungskostenSatz,
               abschlusskostenSatz, anzahlVerteiljahre, Zahlungsweise.Eine, ausgabeaufschlagSatz,
               getRentenbeginnDatum().getYear() - endjahrAnsparphase.getYear(), ProduktVariante.Hochkompetitiv, rententyp, Beitragsvariante.Dynamisch,
               0, false, false, SetzungAnsparjahre.Automatisch, zeitdaten, gesamtersparnis, steuerersparnisAlterseinkuenftegesetz, 0, 0);
      }


      /// <summary>
      /// Combines the death date, contribution start, sex and the neutral unisex adjustment months
      /// for Gesamtversorgung.
      /// </summary>
      private DateTimeJN ermittleUnisexEnddatum()
      {

         return UnisexUtil.berechneUnisexEnddatum(
               Rententyp.Gesamtversorgung,
               getTodesdatum(),
               getBeitragsBeginnDatum(),
               kunde.getInteressent().getGeschlecht(),
               kunde.getGrunddatenOutputs().getUnisexAnpassungsMonateGrundsaetzlich(VIPA.Neutral));
      }




      private IOutputZeitdaten ermittleZeitdaten()
      {

         // Spans from the calculation date to the retirement start, with automatically set savings
         // years and a single payment.
         IInputZeitdaten inputZeitdaten = new InputZeitdaten(
               Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum(), getRentenbeginnDatum(),
               SetzungAnsparjahre.Automatisch, Zahlungsweise.Eine);

         ZeitdatenService service = new ZeitdatenService(inputZeitdaten);

         return service.getOutputZeitdaten();
      }

      private decimal getCashFlowKapitalprodukte (VersorgungswegeOutput output, int jahr)
      {
         // Years from the calculation year up to two years before the retirement year carry the
         // contribution as an outflow; with retirement three years after the calculation year, the
         // first two years are outflows.
         if (Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() <= jahr && jahr < getRentenbeginnDatum().getYear() - 1)
         {
            return ListHelper.getJahresItem(output.getVersorgungVI().getAnsparphase(), jahr).getSparleistung()
                  * -1;
         }

         // The year before retirement adds, to its outflow, the capital value before the final tax
         // deduction in the retirement start year, which closes the IRR series.
         if (jahr == getRentenbeginnDatum().getYear() - 1)
         {
            return ListHelper.getJahresItem(output.getVersorgungVI().getAnsparphase(), jahr).getSparleistung()
                  * -1 + output.getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr ();
         }

         // Any other year, such as one before the calculation year or from retirement on, adds 0.
         return 0;
      }

   }
}
