/*
 * Works out how much private capital closes a retirement gap and the yearly saving rate that
 * builds it. The constructor runs calculate once. That first derives a blended end-tax rate: each
 * asset class with a positive share is priced through the capital-product mapper on a notional
 * contribution, and the summed end tax is divided by the summed capital before end tax. The
 * private gap is grossed up by that rate. A saving rate is then refined against per-class
 * capital-product runs until the summed capital is within 1 of that target. That rate is turned
 * into a first-year yearly amount, and both results go into the output object returned by
 * getOutputVersorgungsluecke.
 */
using System;
using Common_Core.Model.Adapter.Versorgungsluecke.Input;
using ZaldeNor.Versorgungsluecke.Output;
using EvraRia.Util;
using EvraRia.Collection;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Calc_Mapper;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Calc_Financial;

namespace Common_Core.Model.Adapter.Versorgungsluecke
{
  /// <summary>
  /// All work happens inside the constructor, so a new instance already carries its results and has
  /// no methods to call in a set order.
  /// </summary>
  public class VersorgungslueckeKapitalService
  {
    /// <summary>
    /// Source of every rate, date, share and personal datum used below; it is only read, never
    /// written.
    /// </summary>
    private readonly IInputVersorgungslueckeKapital input;
    /// <summary>
    /// Created empty in the constructor and filled exactly once by calculate; callers get this same
    /// instance back.
    /// </summary>
    private readonly IOutputVersorgungsluecke outputVersorgungsluecke;

    public VersorgungslueckeKapitalService(IInputVersorgungslueckeKapital inputVersorgungsluecke)
    {
      input = inputVersorgungsluecke;
      outputVersorgungsluecke = new OutputVersorgungsluecke();
      // Must come after both fields are assigned, because calculate reads input and writes into
      // outputVersorgungsluecke.
      calculate();
    }

    /// <param name="prozentsatz">Pozentsatz der Anlageform am ermittelten Bedarf für die Lebensversicherung.</param>
    public VersorgungswegeOutput berechneEndSteuerAbschlagProzent(Rententyp rententyp, Anlageform anlageform, DateTimeJN rentenbeginnJahr, decimal prozentsatz)
    {
      // Gathers the rates for one product type and runs the capital-product mapper for a notional
      // contribution of 1000 times prozentsatz. berechneEndsteuerAbschlag reads only end tax, the
      // advance lump-sum tax projection and capital before end tax from the result.
      decimal beitragsdynamik = input.getBeitragsdynamik();
      decimal zinssatz;
      decimal bruttoVerrentungsZinssatz = input.getBruttoVerrentungsZinssatz(rententyp);
      decimal rentensteigerung = input.getRentensteigerung();
      decimal faktorSofortsteuerabschlag;
      decimal basiszinsVorabpauschale = input.getBasiszinsVorabpauschale();
      decimal wkPauschaleBasiszins = input.getWkPauschaleBasiszins();
      decimal satzTeilfreistellung;

      // A new mapper per call, given the customer before the calculation so the run uses that
      // person's data.
      Calc_Kapitalprodukte_Mapper mapper = new Calc_Kapitalprodukte_Mapper();
      mapper.setKunde(input.getKunde());
      // Read for every type, including the default branch, and always passed to the mapper. The
      // fund branch below reads the same value again.
      bool thesErtrag = input.isThesErtrag(rententyp);

      // Cost rates, distribution years and issue surcharge are taken from input for every type and
      // are not touched by the switch.
      decimal verwaltungskostenSatz = input.getVerwaltungskostenSatz(rententyp);
      decimal abschlusskostenSatz = input.getAbschlusskostenSatz(rententyp);
      int anzahlVerteiljahre = input.getAnzahlVerteiljahre(rententyp);
      decimal ausgabeaufschlagSatz = input.getAusgabeaufschlagSatz(rententyp);

      // Fund types get their own interest rate, immediate-tax factor and partial-exemption rate.
      // KLV uses the life-insurance gross yield and no immediate tax. AKTIEN, ANLEIHEN, GOLD and
      // any other value run with all three set to zero.
      switch (rententyp)
      {
        case Rententyp.SOFORTRENTE_AKTIENFONDS:
        case Rententyp.SOFORTRENTE_RENTENFONDS:
        case Rententyp.SOFORTRENTE_IMMOBILIEN:
        case Rententyp.SOFORTRENTE_MIX:
          zinssatz = input.getZinssatz(rententyp);
          faktorSofortsteuerabschlag = input.getFaktorSofortSteuerabschlag(rententyp);
          satzTeilfreistellung = input.getSatzTeilfreistellung(rententyp, anlageform);
          thesErtrag = input.isThesErtrag(rententyp);
          break;
        case Rententyp.SOFORTRENTE_KLV:
          zinssatz = input.getBruttorenditeLebensversicherung();
          faktorSofortsteuerabschlag = 0;
          satzTeilfreistellung = input.getSatzTeilfreistellung(rententyp, anlageform);
          break;
        case Rententyp.AKTIEN:
        case Rententyp.ANLEIHEN:
        case Rententyp.GOLD:
        default:
          zinssatz = 0;
          faktorSofortsteuerabschlag = 0;
          satzTeilfreistellung = 0;
          break;
      }

      // First day of the month after the calculation date's month. For example, a calculation date
      // in March gives the first of April of the same year, and a December date rolls into January
      // of the next year.
      DateTimeJN rentenbeginnDatum = new DateTimeJN(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getMonth(), 1).addMonths(1);
      // The contribution is 1000 × prozentsatz, so a share of 0.4 gives 400, with the input's
      // premium dynamics from the calculation date to the end of the saving phase. The run uses
      // monthly payment, variant BASISRENTE_KAPITAL with Beitragsvariante PLUS, and an empty list
      // of extra amounts. It also passes the year gap between rentenbeginnJahr and
      // rentenbeginnDatum.
      return mapper.berechneKapitalprodukt(VIPA.PERSON_VI, new Betrag((1000.0m * prozentsatz), beitragsdynamik, AppContextProvider.getApplicationContext().getBerechnungsdatum(), input.getZeitdaten().getStartdatumAnsparphaseEndjahr()), zinssatz, bruttoVerrentungsZinssatz, rentensteigerung, faktorSofortsteuerabschlag, basiszinsVorabpauschale, wkPauschaleBasiszins, satzTeilfreistellung,
                                           rententyp, rentenbeginnJahr, rentenbeginnDatum, new ListJN<BetragDatum>(), false, thesErtrag, false, 0, verwaltungskostenSatz, abschlusskostenSatz, anzahlVerteiljahre, Zahlungsweise.MONATLICH, ausgabeaufschlagSatz, rentenbeginnJahr.getYear() - rentenbeginnDatum.getYear(), ProduktVariante.BASISRENTE_KAPITAL, rententyp, Beitragsvariante.PLUS, 0, false, false, SetzungAnsparjahre.UEBER_ANSPARZEITPUNKT,
                                           input.getZeitdaten(), input.getGesamtersparnis(), input.getSteuerersparnisAlterseinkuenftegesetz(), input.getGesamtErsparnisSchnitt(), input.getSteuerersparnisAlterseinkuenftegesetzSchnitt());
    }

    /// <summary>
    /// Returns the object filled during construction; no recalculation happens here.
    /// </summary>
    public IOutputVersorgungsluecke getOutputVersorgungsluecke()
    {
      return outputVersorgungsluecke;
    }

    /// <summary>
    /// Berechnet den Abschlagsteuersatz anhand der Höhe der in den Assets vergebenen Prozentsätze
    /// für die Anlageformen. Jede Anlageform wird als asugewähltes Kapitalanlageprodukt berechnet und der Anteil des Steuerabschlags zur totalen Rente
    /// wird in Relation gesetzt. Daraus ergibt sich dann der Abschlagsteuersatz.
    /// </summary>
    /// <returns>Der Endsteuerabschlag in Prozent. </returns>
    private decimal berechneEndsteuerAbschlag()
    {
      // Each class starts at zero, so a class with no positive share adds nothing to either sum
      // below.
      decimal endsteuerAbschlagAktienfonds = 0;
      decimal endsteuerAbschlagRentenfonds = 0;
      decimal endsteuerAbschlagImmfonds = 0;
      decimal endsteuerAbschlagMischfonds = 0;
      decimal endsteuerAbschlagLebensversicherung = 0;

      // Capital before end tax in the retirement start year, per class; these form the
      // denominator.
      decimal kwVorESAAktienfonds = 0;
      decimal kwVorESARentenfonds = 0;
      decimal kwVorESAImmfonds = 0;
      decimal kwVorESAMischfonds = 0;
      decimal kwVorESAlebensversicherung = 0;

      // Without an asset object every total stays zero, the method returns 0, and calculate then
      // uses the private gap without any gross-up.
      if (input.getAsset() != null)
      {
        if (input.getAsset().getAnteilAktienfonds() > 0)
        {
          // Funds are always priced as Anlageform.FLV with their asset share, and both pieces of
          // tax are counted: end tax plus the projected advance lump-sum tax.
          VersorgungswegeOutput versorgungwegeAktienfonds = berechneEndSteuerAbschlagProzent(Rententyp.SOFORTRENTE_AKTIENFONDS, Anlageform.FLV, input.getRentenbeginnDatum(), input.getAsset().getAnteilAktienfonds());
          endsteuerAbschlagAktienfonds = versorgungwegeAktienfonds.getVersorgungVI().getKapitalwerte().getEndSteuerabschlag() + versorgungwegeAktienfonds.getVersorgungVI().getKapitalwerte().getSummeHochrechnungSteuerVorabpauschale();
          kwVorESAAktienfonds = versorgungwegeAktienfonds.getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
        }
        if (input.getAsset().getAnteilRentenfonds() > 0)
        {
          VersorgungswegeOutput versorgungwegeRentenfonds = berechneEndSteuerAbschlagProzent(Rententyp.SOFORTRENTE_RENTENFONDS, Anlageform.FLV, input.getRentenbeginnDatum(), input.getAsset().getAnteilRentenfonds());
          endsteuerAbschlagRentenfonds = versorgungwegeRentenfonds.getVersorgungVI().getKapitalwerte().getEndSteuerabschlag() + versorgungwegeRentenfonds.getVersorgungVI().getKapitalwerte().getSummeHochrechnungSteuerVorabpauschale();
          kwVorESARentenfonds = versorgungwegeRentenfonds.getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
        }
        if (input.getAsset().getAnteilOffeneImmobilienfonds() > 0)
        {
          // The open real-estate fund share maps to the SOFORTRENTE_IMMOBILIEN product type.
          VersorgungswegeOutput versorgungwegeOffeneImmobilien = berechneEndSteuerAbschlagProzent(Rententyp.SOFORTRENTE_IMMOBILIEN, Anlageform.FLV, input.getRentenbeginnDatum(), input.getAsset().getAnteilOffeneImmobilienfonds());
          endsteuerAbschlagImmfonds = versorgungwegeOffeneImmobilien.getVersorgungVI().getKapitalwerte().getEndSteuerabschlag() + versorgungwegeOffeneImmobilien.getVersorgungVI().getKapitalwerte().getSummeHochrechnungSteuerVorabpauschale();
          kwVorESAImmfonds = versorgungwegeOffeneImmobilien.getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
        }
        if (input.getAsset().getAnteilMischfonds() > 0)
        {
          VersorgungswegeOutput versorgungwegeMischfonds = berechneEndSteuerAbschlagProzent(Rententyp.SOFORTRENTE_MIX, Anlageform.FLV, input.getRentenbeginnDatum(), input.getAsset().getAnteilMischfonds());
          endsteuerAbschlagMischfonds = versorgungwegeMischfonds.getVersorgungVI().getKapitalwerte().getEndSteuerabschlag() + versorgungwegeMischfonds.getVersorgungVI().getKapitalwerte().getSummeHochrechnungSteuerVorabpauschale();
          kwVorESAMischfonds = versorgungwegeMischfonds.getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
        }
        if (input.getAsset().getAnteilLebensversicherung() > 0)
        {
          // Life insurance uses the input's own Anlageform instead of FLV, and only its end tax is
          // counted, without an advance lump-sum tax part.
          VersorgungswegeOutput versorgungwegeLebensversicherung = berechneEndSteuerAbschlagProzent(Rententyp.SOFORTRENTE_KLV, input.getAnlageform(), input.getRentenbeginnDatum(), input.getAsset().getAnteilLebensversicherung());
          endsteuerAbschlagLebensversicherung = versorgungwegeLebensversicherung.getVersorgungVI().getKapitalwerte().getEndSteuerabschlag();
          kwVorESAlebensversicherung = versorgungwegeLebensversicherung.getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
        }
      }

      // Worked example: fund end tax 20 and life-insurance end tax 10, against capitals of 150 and
      // 50. That gives 30 / 200 = 0.15.
      decimal zaehler = endsteuerAbschlagAktienfonds + endsteuerAbschlagRentenfonds + endsteuerAbschlagImmfonds + endsteuerAbschlagMischfonds + endsteuerAbschlagLebensversicherung;
      decimal nenner = kwVorESAAktienfonds + kwVorESARentenfonds + kwVorESAImmfonds + kwVorESAMischfonds + kwVorESAlebensversicherung;

      // Reached when no class had a positive share, or when all priced capitals were zero; the
      // result is then no deduction at all.
      if (nenner == 0) // Division by ZERO
        return 0;

      return zaehler / nenner;
    }

    /// <summary>
    /// Berechnet den fehlenden Kapitalbedarf und die fehlende Rentensparrate für die Altersversorgungslücke.
    /// </summary>
    private void calculate()
    {
      // Grosses up the gap so that it still covers the need after end tax. For example, a gap of
      // 85000 with a rate of 0.15 gives 85000 / 0.85 = 100000 before rounding. A rate of 1 would
      // leave a zero divisor here.
      decimal noetigeKapitalbedarfAltersversorgungsLueckeBeginnJahr = MathUtilsJN.roundDefault(input.getNoetigerKapitalbedarfAltersversorgungsLueckePrivat() / (1 - berechneEndsteuerAbschlag()));

      // The grossed-up capital is stored first and then becomes the target that the saving-rate
      // iteration has to reach.
      outputVersorgungsluecke.setNoetigerKapitalbedarfAltersversorgungsLuecke(noetigeKapitalbedarfAltersversorgungsLueckeBeginnJahr);
      decimal noetigeSparrateAltersversorgungsLuecke = berechneNoetigeSparrateAltersversorgungsLuecke(noetigeKapitalbedarfAltersversorgungsLueckeBeginnJahr);
      outputVersorgungsluecke.setNoetigeSparrateAltersversorgungsLuecke(noetigeSparrateAltersversorgungsLuecke);
    }

    /// <summary>
    /// Die noetige Sparrate für die Altersversorgungslüecke wird für das aktuelle Jahr ermittelt.
    /// </summary>
    private decimal ermittleNoetigeSparrateAltersversorgungsLuecke_Vorlaeufig_AktuellesJahr(decimal noetigerKapitalbedarfAltersversorgungsLuecke)
    {
      decimal sparrate;
      // The starting guess is a monthly payment series from the calculation date to one year
      // before retirement that reaches the capital. It uses the saving-phase rate after immediate
      // tax and the premium dynamics, and the result is rounded.
      sparrate = MathUtilsJN.roundDefault(FinancialRechner.getNoetigeZahlungsreiheFuerEndkapitalBeginnJahr(input.getBerechnungsdatum(), input.getRentenbeginnDatum().addYears(-1), noetigerKapitalbedarfAltersversorgungsLuecke, input.getZinsAnsparphaseNachSofortsteuer(), input.getBeitragsdynamik(), true, Zahlungsweise.MONATLICH));
      return sparrate;
    }

    /// <summary>
    /// Berechnung der noetigen Sparrate für die anhand der Anlageformen ermittelten Höhe des Kapitalbedarfs in der Altersvorgungslücke.
    /// Die Sparrate wird für die Anlageformen Aktien-, Renten-, Immo-, Mischfonds und Lebensversicherung errechnet. Es erfolgt eine Iteration so dass der
    /// Kapitalbedarf erreicht wird.
    /// </summary>
    private decimal berechneNoetigeSparrateAltersversorgungsLuecke(decimal noetigerKapitalbedarfAltersversorgungsLuecke)
    {
      // Set only when the computed capital is within 1 of the target, or when nothing was
      // computed; the loop has no other exit.
      bool schwellwertErreicht = false;
      decimal kapitalBerechnet;
      // Seeded with the closed-form estimate, so the loop only corrects for product details that
      // the simple formula ignores.
      decimal sparrateAktuell = ermittleNoetigeSparrateAltersversorgungsLuecke_Vorlaeufig_AktuellesJahr(noetigerKapitalbedarfAltersversorgungsLuecke);
      decimal kapitalbedarfAktienfond, kapitalbedarfRentenfonds, kapitalbedarfImmfonds, kapitalbedarfMischfonds, kapitalbedarfLebensversicherung;
      VersorgungswegeOutput versorgungswegeOutput;
      decimal differenz;
      decimal korrektur;
      do
      {
        // Reset on every pass, so a class that is not selected contributes zero to this pass's
        // total.
        kapitalbedarfAktienfond = 0;
        kapitalbedarfRentenfonds = 0;
        kapitalbedarfImmfonds = 0;
        kapitalbedarfMischfonds = 0;
        kapitalbedarfLebensversicherung = 0;

        // Berechne anhand der vorgegebenen Anlageformen die noetige Sparrate
        if (input.getProzentsatz(Rententyp.SOFORTRENTE_AKTIENFONDS) > 0)
        {
          // Each selected class gets the full current rate; berechneKapitalprodukt multiplies it
          // by that class's share. Selection here uses input.getProzentsatz, not the asset shares
          // used for the end-tax rate.
          versorgungswegeOutput = berechneKapitalprodukt(Rententyp.SOFORTRENTE_AKTIENFONDS, Anlageform.FLV, sparrateAktuell);
          kapitalbedarfAktienfond = versorgungswegeOutput.getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
        }
        if (input.getProzentsatz(Rententyp.SOFORTRENTE_RENTENFONDS) > 0)
        {
          versorgungswegeOutput = berechneKapitalprodukt(Rententyp.SOFORTRENTE_RENTENFONDS, Anlageform.FLV, sparrateAktuell);
          kapitalbedarfRentenfonds = versorgungswegeOutput.getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
        }
        if (input.getProzentsatz(Rententyp.SOFORTRENTE_IMMOBILIEN) > 0)
        {
          versorgungswegeOutput = berechneKapitalprodukt(Rententyp.SOFORTRENTE_IMMOBILIEN, Anlageform.FLV, sparrateAktuell);
          kapitalbedarfImmfonds = versorgungswegeOutput.getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
        }
        if (input.getProzentsatz(Rententyp.SOFORTRENTE_MIX) > 0)
        {
          versorgungswegeOutput = berechneKapitalprodukt(Rententyp.SOFORTRENTE_MIX, Anlageform.FLV, sparrateAktuell);
          kapitalbedarfMischfonds = versorgungswegeOutput.getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
        }
        if (input.getProzentsatz(Rententyp.SOFORTRENTE_KLV) > 0)
        {
          versorgungswegeOutput = berechneKapitalprodukt(Rententyp.SOFORTRENTE_KLV, input.getAnlageform(), sparrateAktuell);
          kapitalbedarfLebensversicherung = versorgungswegeOutput.getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
        }

        // Total capital before end tax across all selected classes at the current saving rate.
        kapitalBerechnet = kapitalbedarfAktienfond + kapitalbedarfRentenfonds + kapitalbedarfImmfonds + kapitalbedarfMischfonds + kapitalbedarfLebensversicherung;
        differenz = kapitalBerechnet - noetigerKapitalbedarfAltersversorgungsLuecke;

        // Proportional correction: if the computed total is 110000 and the target is 100000,
        // korrektur is 1.1 and the rate is divided by 1.1. A zero total means no class is
        // selected, so the loop stops with kapitalBerechnet at 0.
        if ((Math.Abs(differenz) > 1) && (kapitalBerechnet != 0))
        {
          korrektur = kapitalBerechnet / noetigerKapitalbedarfAltersversorgungsLuecke;
          if (korrektur != 0)
            sparrateAktuell = sparrateAktuell / korrektur;
        }
        else
          schwellwertErreicht = true;
      } while (!schwellwertErreicht);

      // What is passed on is the converged capital total. Only when the saving-phase rate is zero
      // is the iterated rate itself used instead.
      decimal sparrateNachsteuerSchicht = kapitalBerechnet;
      if (input.getZinsAnsparphaseNachSofortsteuer() == 0)
        sparrateNachsteuerSchicht = sparrateAktuell;

      // Builds a yearly in-arrears payment series from the first of January of the contribution
      // start year to the first of January of the year the saving phase ends. Its first element is
      // the first-year amount returned.
      EvraRia.Collection.Interfaces.IListJN<BetragDatum> sparrateActuarial = FinancialRechner.getNoetigeZahlungsreiheFuerEndkapitalAlleJahre(new DateTimeJN(input.getBeitragsBeginnDatum().getYear(), 1, 1), new DateTimeJN(input.getZeitdaten().getStartdatumAnsparphaseEndjahr().getYear(), 1, 1), sparrateNachsteuerSchicht, input.getZinsAnsparphaseNachSofortsteuer(), input.getBeitragsdynamik(), true, Zahlungsweise.JAEHRLICH_NACHSCHUESSIG);
      return sparrateActuarial.get(0).getBetragswert();
    }

    /// <summary>
    /// Diese Methode berechnet das Kapitalprodukt zu jeder Instanz mit der noetige Sparrate der Versorgungslücke.
    /// </summary>
    /// <param name="rententyp">Die Rentenart, also welche Anlageform verwendet wird.</param>
    /// <param name="anlageform">Die Anlageform welche in den Assets ausgewählt ist.</param>
    /// <param name="sparrate">Die vorher ermittelte Sparrate der Versorgungslüecke.</param>
    private VersorgungswegeOutput berechneKapitalprodukt(Rententyp rententyp, Anlageform anlageform, decimal sparrate)
    {
      // A fresh input object per call, so nothing carries over between classes or loop passes.
      // Costs start at zero with 5 distribution years, and only the KLV branch overrides them.
      ZaldeNor.Calc_Base_Versorgungswege.Input.VersorgungswegeInput versorgungswegeInput;
      versorgungswegeInput = new ZaldeNor.Calc_Base_Versorgungswege.Input.VersorgungswegeInput();
      versorgungswegeInput.setAbschlagsSteuersatzGesamt(input.getAbschlagsSteuersatzGesamt());
      versorgungswegeInput.setRententyp(rententyp);
      versorgungswegeInput.setGrenzsteuersatzGesamtHeute(input.getGrenzsteuersatzGesamtHeute());
      versorgungswegeInput.setGrenzsteuersatzGesamtImAlter(input.getGrenzsteuersatzGesamtImAlter());
      versorgungswegeInput.setZinsLeistungsphase(input.getBruttoVerrentungsZinssatz(rententyp));
      // The averaged savings figures are zeroed, so this run counts no tax savings from the
      // pension-income law.
      versorgungswegeInput.setSteuerersparnisAlterseinkuenftegesetzSchnitt(0);
      versorgungswegeInput.setGesamtersparnisSchnitt(0);
      versorgungswegeInput.setInflation(input.getInflation());
      versorgungswegeInput.setVerwaltungskostenSatz(0);
      versorgungswegeInput.setAbschlusskostenSatz(0);
      versorgungswegeInput.setAnzahlVerteiljahre(5);
      // Restricts the calculation to the single person VI.
      versorgungswegeInput.setBerechneOnlyVI(true);

      ZaldeNor.Calc_Base_Versorgungswege.Input.Types.Personen personVI = versorgungswegeInput.getPersonendaten(VIPA.PERSON_VI);
      personVI.setRentensteigerung(input.getRentensteigerung());
      // Contribution years run from the calculation year to the year before retirement. For
      // example, retirement 20 years after the calculation year gives 19.
      personVI.setBeitragszahlungsDauer(input.getRentenbeginnDatum().addYears(-1).getYear() - input.getBerechnungsdatum().getYear());
      personVI.setGeburtsdatum(input.getGeburtsdatum());
      personVI.setFamilienstand(input.getFamilienstand());
      personVI.setRentenbeginnDatum(input.getRentenbeginnDatum());
      // The pension ends one year before the input's death date.
      personVI.setRentenEndDatum(input.getTodesdatum().addYears(-1));
      personVI.setBerufsgruppe(input.getBerufsgruppe());
      personVI.setStatusKrankenversicherung(input.getStatusKrankenversicherung());
      personVI.setStatusGesetzlicheKrankenversicherungList(input.getStatusGesetzlicheKrankenversicherungAlleJahre());
      personVI.setVollerSatzKrankenPflegeversicherung_Ermaessigt(input.getVollerSatzKrankenPflegeVersicherung());
      // No lump-sum payment and no given per-year savings, so the only contribution is the
      // Sparleistung set in the switch below.
      personVI.setEinmalBeitragSparleistung(0);
      personVI.setSparleistungAlleJahre(new ListJN<BetragDatum>());
      personVI.setSparleistungFuerAlleJahreGegeben(false);
      personVI.setBruttorenteIstBekannt(false);
      personVI.setBruttorenteBekanntRentenbeginnjahr(0);
      personVI.setKapitalwertRentenBeginnjahrIstBekannt(false);
      personVI.setKapitalwertRentenBeginnjahrBekannt(0);
      personVI.setZahlungsweise(Zahlungsweise.MONATLICH);
      personVI.setBeitragsbeginn(input.getBerechnungsdatum());
      personVI.setStartdatumAnsparphaseEndjahr(input.getZeitdaten().getStartdatumAnsparphaseEndjahr());
      personVI.setAnzahlJahreAnsparphase(input.getZeitdaten().getAnzahlJahreAnsparphase());
      personVI.setAnzahlMonateMitSparleistungAnsparEndjahr(input.getZeitdaten().getAnzahlZahlungenEndjahr());
      personVI.setFaktorErtragsanteilBesteuerung(input.getErtragssteuersatz());
      personVI.setUnisexEnddatum(input.getUnisexEnddatum());

      VersorgungswegeOutput versorgungswegeOutput = new VersorgungswegeOutput();

      // The four fund cases differ only in the calculator method they call. KLV uses the input's
      // cost rates and the life-insurance yield, with no immediate tax, no accumulation and no
      // issue surcharge. Any other type returns the empty output created above.
      switch (rententyp)
      {
        case Rententyp.SOFORTRENTE_AKTIENFONDS:
          versorgungswegeInput.setFaktorSofortSteuerabschlag(input.getFaktorSofortSteuerabschlag(rententyp));
          versorgungswegeInput.setBasiszinsVorabpauschale(input.getBasiszinsVorabpauschale());
          versorgungswegeInput.setWkPauschaleBasiszins(input.getWkPauschaleBasiszins());
          versorgungswegeInput.setSatzTeilfreistellung(input.getSatzTeilfreistellung(rententyp, anlageform));
          versorgungswegeInput.setThesaurierenderFonds(input.isThesErtrag(rententyp));
          versorgungswegeInput.setZinsAnsparphase(input.getZinssatz(rententyp));
          versorgungswegeInput.setAusgabeaufschlagSatz(input.getAusgabeaufschlagSatz(rententyp));
          // The contribution is the rate times this class's share, with premium dynamics, running
          // from the calculation date to one year before retirement.
          personVI.setSparleistung(new Betrag(sparrate * input.getProzentsatz(rententyp), input.getBeitragsdynamik(), input.getBerechnungsdatum(), input.getRentenbeginnDatum().addYears(-1)));
          versorgungswegeOutput = ZaldeNor.Calc_Kapitalanlagen.OutPut.KapitalanlagenRechner.getAKTIEN_AKTIENFONDS(versorgungswegeInput);
          break;
        case Rententyp.SOFORTRENTE_RENTENFONDS:
          versorgungswegeInput.setFaktorSofortSteuerabschlag(input.getFaktorSofortSteuerabschlag(rententyp));
          versorgungswegeInput.setBasiszinsVorabpauschale(input.getBasiszinsVorabpauschale());
          versorgungswegeInput.setWkPauschaleBasiszins(input.getWkPauschaleBasiszins());
          versorgungswegeInput.setSatzTeilfreistellung(input.getSatzTeilfreistellung(rententyp, anlageform));
          versorgungswegeInput.setThesaurierenderFonds(input.isThesErtrag(rententyp));
          versorgungswegeInput.setZinsAnsparphase(input.getZinssatz(rententyp));
          versorgungswegeInput.setAusgabeaufschlagSatz(input.getAusgabeaufschlagSatz(rententyp));
          personVI.setSparleistung(new Betrag(sparrate * input.getProzentsatz(rententyp), input.getBeitragsdynamik(), input.getBerechnungsdatum(), input.getRentenbeginnDatum().addYears(-1)));
          versorgungswegeOutput = ZaldeNor.Calc_Kapitalanlagen.OutPut.KapitalanlagenRechner.getRENTEN_RENTENFONDS(versorgungswegeInput);
          break;
        case Rententyp.SOFORTRENTE_IMMOBILIEN:
          versorgungswegeInput.setFaktorSofortSteuerabschlag(input.getFaktorSofortSteuerabschlag(rententyp));
          versorgungswegeInput.setBasiszinsVorabpauschale(input.getBasiszinsVorabpauschale());
          versorgungswegeInput.setWkPauschaleBasiszins(input.getWkPauschaleBasiszins());
          versorgungswegeInput.setSatzTeilfreistellung(input.getSatzTeilfreistellung(rententyp, anlageform));
          versorgungswegeInput.setThesaurierenderFonds(input.isThesErtrag(rententyp));
          versorgungswegeInput.setZinsAnsparphase(input.getZinssatz(rententyp));
          versorgungswegeInput.setAusgabeaufschlagSatz(input.getAusgabeaufschlagSatz(rententyp));
          personVI.setSparleistung(new Betrag(sparrate * input.getProzentsatz(rententyp), input.getBeitragsdynamik(), input.getBerechnungsdatum(), input.getRentenbeginnDatum().addYears(-1)));
          versorgungswegeOutput = ZaldeNor.Calc_Kapitalanlagen.OutPut.KapitalanlagenRechner.getOFFENE_IMMOBILIENFONDS(versorgungswegeInput);
          break;
        case Rententyp.SOFORTRENTE_MIX:
          versorgungswegeInput.setFaktorSofortSteuerabschlag(input.getFaktorSofortSteuerabschlag(rententyp));
          versorgungswegeInput.setBasiszinsVorabpauschale(input.getBasiszinsVorabpauschale());
          versorgungswegeInput.setWkPauschaleBasiszins(input.getWkPauschaleBasiszins());
          versorgungswegeInput.setSatzTeilfreistellung(input.getSatzTeilfreistellung(rententyp, anlageform));
          versorgungswegeInput.setThesaurierenderFonds(input.isThesErtrag(rententyp));
          versorgungswegeInput.setZinsAnsparphase(input.getZinssatz(rententyp));
          versorgungswegeInput.setAusgabeaufschlagSatz(input.getAusgabeaufschlagSatz(rententyp));
          personVI.setSparleistung(new Betrag(sparrate * input.getProzentsatz(rententyp), input.getBeitragsdynamik(), input.getBerechnungsdatum(), input.getRentenbeginnDatum().addYears(-1)));
          versorgungswegeOutput = ZaldeNor.Calc_Kapitalanlagen.OutPut.KapitalanlagenRechner.getMISCHFONDS(versorgungswegeInput);
          break;
        case Rententyp.SOFORTRENTE_KLV:
          // KLV replaces the zero costs and 5 distribution years set above with its own cost rates
          // and distribution years.
          versorgungswegeInput.setVerwaltungskostenSatz(input.getVerwaltungskostenSatz(rententyp));
          versorgungswegeInput.setAbschlusskostenSatz(input.getAbschlusskostenSatz(rententyp));
          versorgungswegeInput.setAnzahlVerteiljahre(input.getAnzahlVerteiljahre(rententyp));
          versorgungswegeInput.setFaktorSofortSteuerabschlag(0);
          versorgungswegeInput.setBasiszinsVorabpauschale(input.getBasiszinsVorabpauschale());
          versorgungswegeInput.setWkPauschaleBasiszins(input.getWkPauschaleBasiszins());
          versorgungswegeInput.setSatzTeilfreistellung(input.getSatzTeilfreistellung(rententyp, anlageform));
          versorgungswegeInput.setThesaurierenderFonds(false);
          versorgungswegeInput.setZinsAnsparphase(input.getBruttorenditeLebensversicherung());
          versorgungswegeInput.setAusgabeaufschlagSatz(0);
          personVI.setSparleistung(new Betrag(sparrate * input.getProzentsatz(rententyp), input.getBeitragsdynamik(), input.getBerechnungsdatum(), input.getRentenbeginnDatum().addYears(-1)));
          versorgungswegeOutput = ZaldeNor.Calc_Kapitalanlagen.OutPut.KapitalanlagenRechner.getKLV(versorgungswegeInput);
          break;
      }

      return versorgungswegeOutput;
    }

  }
}
