/*
 * Supplies one person's monthly health and care insurance figures for one year to the social
 * insurance calculation, reading the scenario data held in KVNRDaten. For private cover the
 * monthly premium is built here from annual amounts, each divided by 12 and rounded separately.
 * For statutory cover the premium getters return whatever beitragKV the calculation stored through
 * setBeitragKV, so that setter has to run before they are read. beitragPV and zuschussPKV are
 * likewise only stored and returned. Both premium getters return 0 from the year of death onward.
 */
using Tool_Core.KVNR.Types.Enums;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using ZaldeNor.Sozialversicherung.Input;
using EvraRia.Util;

namespace Tool_Core.KVNR.Service.Input.Sozialversicherung
{
  public class InputBasisKVKVNR : IInputBasisKV
  {
    private readonly Kunde kunde;
    private readonly VIPA vipa;
    /// <summary>
    /// Not readonly: setYear can change it after construction, which moves every year-dependent
    /// getter to the new year.
    /// </summary>
    private int year;
    // KV 
    private readonly KVNRDaten kvnrDaten;
    /// <summary>
    /// Returned only by the statutory branches of getBeitragKV and getBeitragKVGesamt, and stays 0
    /// until setBeitragKV is called.
    /// </summary>
    private decimal beitragKV;
    private decimal zuschussPKV;
    private readonly bool kinderoption;
    private readonly Kinderauswahl kinderauswahl;

    // PV
    private decimal beitragPV;


    public InputBasisKVKVNR(Kunde kunde1, VIPA vipa1, int year1, KVNRDaten kvnrDaten1, bool kinderoption1, Kinderauswahl kinderauswahl1)
    {
      kunde = kunde1;
      vipa = vipa1;
      setYear(year1);
      kvnrDaten = kvnrDaten1;
      kinderoption = kinderoption1;
      kinderauswahl = kinderauswahl1;
    }

    /// <summary>
    /// Divides the annual deductible amount by 12 and rounds it, so 6000 a year gives 500 a month.
    /// </summary>
    public decimal getBasisTarifVorgegeben()
    {
      // Steuerlich abzugsfähiger Jahresbetrag / 12 = Monatsbetrag <-- das ist der Basistarif
      return MathUtilsJN.roundDefault(kvnrDaten.getSteuerlichAbzugsfaehigerBeitrag() / 12);
    }

    public decimal getBeitragKV()
    {
      // The comparison is >=, so the year of death itself already yields 0.
      if (getYear() >= kunde.getGrunddatenOutputs().getTodesDatum(vipa).getYear())
        return 0;
      if (kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV)
      {
        // Each part is rounded before it is added, so the total can differ by a few cents from
        // rounding the annual sum once.
        decimal PKV = MathUtilsJN.roundDefault(kvnrDaten.getBeitragPrivateKV() / 12);
        PKV += MathUtilsJN.roundDefault(kvnrDaten.getBeitragsentlastungstarif() / 12);
        // The children's premium is added unless kinderoption is set and the selection is
        // something other than A.
        if (kinderoption == false || (kinderoption == true && kinderauswahl == Kinderauswahl.A))
          PKV += MathUtilsJN.roundDefault(kvnrDaten.getBeitragPrivateKVKinder() / 12);
        return PKV;
      }
      else
        // GKV EIgene Berechnung in SV Logik erfolgt
        return beitragKV;
    }

    /// <summary>
    /// Builds the same sum as getBeitragKV and adds the supplementary care and daily allowance
    /// premiums, each rounded to a month on its own.
    /// </summary>
    public decimal getBeitragKVGesamt()
    {
      if (getYear() >= kunde.getGrunddatenOutputs().getTodesDatum(vipa).getYear())
        return 0;
      if (kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV)
      {
        decimal PKV = MathUtilsJN.roundDefault(kvnrDaten.getBeitragPrivateKV() / 12);
        PKV += MathUtilsJN.roundDefault(kvnrDaten.getBeitragsentlastungstarif() / 12);
        PKV += MathUtilsJN.roundDefault(kvnrDaten.getBeitragPflegezusatzversicherung() / 12);
        PKV += MathUtilsJN.roundDefault(kvnrDaten.getBeitragTagegelder() / 12);
        if (kinderoption == false || (kinderoption == true && kinderauswahl == Kinderauswahl.A))
          PKV += MathUtilsJN.roundDefault(kvnrDaten.getBeitragPrivateKVKinder() / 12);
        return PKV;
      }
      else
        // GKV EIgene Berechnung in SV Logik erfolgt
        return beitragKV;
    }

    public decimal getBeitragPV()
    {
      return beitragPV;
    }

    public decimal getSatzAbsetzbarerBeitrag()
    {
      // gebe Prozentangabe zurück
      return kvnrDaten.getSteuerlichAbzugsfaehigerSatz();
    }

    public int getYear()
    {
      return year;
    }

    public decimal getZuschussPKV()
    {
      return zuschussPKV;
    }

    /// <summary>
    /// There is no entitlement from the retirement-start year onward. Before that, the four listed
    /// occupational groups always qualify, and any other group uses the flag stored in KVNRDaten.
    /// </summary>
    public bool isIstAnspruchKrankengeld()
    {
      if (getYear() >= kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear())
        return false;
      if (kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.ARBEITER
       || kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.SELBSTAENDIGER
       || kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.ANGESTELLTER
       || kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.AUSZUBILDENDE)
        return true;
      // Berufsgruppe Sonstige
      return kvnrDaten.isAnspruchKrankentageGeld();
    }

    public bool isIstBasistarifBekannt()
    {
      // The amount counts as known exactly when the deductible figure is not given as a
      // percentage.
      return !kvnrDaten.isVorgabeSteuerlichAbzugsfaehigerBeitragInProzent();
    }

    public bool isIstPrivat()
    {
      return (kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV);
    }

    public bool isPV100()
    {
      return true;
    }

    public void setBeitragKV(decimal beitrag)
    {
      beitragKV = beitrag;
    }

    public void setBeitragPV(decimal beitrag)
    {
      beitragPV = beitrag;
    }

    public void setYear(int value)
    {
      year = value;
    }

    public void setZuschussPKV(decimal p0)
    {
      zuschussPKV = p0;
    }
  }
}
