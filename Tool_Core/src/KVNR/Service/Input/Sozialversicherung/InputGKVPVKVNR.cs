/*
 * Feeds the statutory health and care insurance calculation with one person's monthly incomes and
 * insurance status for one year, building on InputSV, whose accessors for customer, person, year,
 * SV gross, ceiling and pension amounts it uses throughout. Incomes from supply ways are summed
 * item by item: each annual amount is rounded, divided by 12 and rounded again. getBerufsgruppe
 * turns the person into a pensioner once the retirement year is reached or any pension income
 * exists, and getVersicherungsstatus and isIstBeitragsvorgabe both switch on that group. FAMILIE
 * is returned only when the two KVNRDaten instances are both statutory or both private; otherwise
 * those branches end in PKV.
 */
using System;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Kundendaten;
using Common_Core.Module;
using ZaldeNor.Sozialversicherung.Input;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.KVNR.Types.Enums;
using Common_Base.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Core.UserConfig;

namespace Tool_Core.KVNR.Service.Input.Sozialversicherung
{
  public class InputGKVPVKVNR : InputSV, IInputGKVPV
  {
    private readonly KVNRDaten kvnrDaten;
    /// <summary>
    /// A second scenario data set, compared with kvnrDaten in every family-insurance check of
    /// getVersicherungsstatus.
    /// </summary>
    private readonly KVNRDaten kvnrDatenPA;

    public InputGKVPVKVNR(Kunde kunde1, VIPA vipa1, int year1, KVNRDaten kvnrDaten1, KVNRDaten kvnrDatenPA1, decimal bavBeitragUKDZ_AG) : base(kunde1, vipa1, year1, bavBeitragUKDZ_AG)
    {
      kvnrDaten = kvnrDaten1;
      kvnrDatenPA = kvnrDatenPA1;
    }

    public decimal getArbeitseinkommen()
    {
      var renteID = getKunde().getGrunddatenOutputs().getRentenbeginnDatum(getVipa()).getYear();
      var arbeitseinkommen = Common_Core.Module.ModulEinkommen.getEinkommen(Common_Base_Calc.Types.Enums.Einkommensart.ARBEITSEINKOMMEN, getKunde().getPerson(getVipa()), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), renteID);
      // Rounds twice, first the annual amount and then the monthly twelfth, so 30000 a year gives
      // 2500 a month.
      return MathUtilsJN.roundDefault(MathUtilsJN.roundDefault(arbeitseinkommen.getBetragJahrI(getYear()))/12);
    }

    public virtual decimal getBeitragVorgegeben()
    {
      return 0;
    }

    public Berufsgruppe? getBerufsgruppe()
    {   // Rentnerstatus geht vor        
      // Order matters: the retirement-year check and the three pension inputs all override the
      // person's own group. Anyone with LAK, Rente or BVBP above 0 is treated as RENTNER even
      // before the retirement year.
      if (getYear() >= getKunde().getGrunddatenOutputs().getRentenbeginnDatum(getVipa()).getYear())
        return Berufsgruppe.RENTNER;
      // wenn es Renteneingaben gibt immer Rentner
      if (getLAK() > 0)
        return Berufsgruppe.RENTNER;
      if (getRente() > 0)
        return Berufsgruppe.RENTNER;
      if (getBVBP() > 0)
        return Berufsgruppe.RENTNER;
      return getKunde().getPerson(getVipa()).getBerufsgruppe();
    }

    public KVNRDaten getKVNRDaten()
    {
      return kvnrDaten;
    }

    public decimal getRenteAusland()
    {
      return 0;
    }

    public decimal getSonstige()
    {
      // Takes the third-layer types plus private pensions and other receipts; if no matching
      // supply way exists the sum stays 0.
      var vsarten = EnumHelper.getValuesSchicht3();
      vsarten.add(VersorgungswegType.PRIVATE_RENTE);
      vsarten.add(VersorgungswegType.SONSTIGE_EINNAHMEN);

      decimal summeSonstige = 0;
      var versorgungswege = getKunde().getVersorgungssituation().getVersorgungsweg(vsarten, getVipa());
      foreach (var vw in versorgungswege)
      {
        IListJN<Einkommen> einkommenVersorgungsweg = vw.getListVersorgungswegAlsEinkommen();
        foreach (var einkommen in einkommenVersorgungsweg)
        {
          // Each income is rounded to a month on its own, so several items can add up to a few
          // cents more or less than rounding their total once.
          summeSonstige = summeSonstige + MathUtilsJN.roundDefault(MathUtilsJN.roundDefault(einkommen.getBetragJahrI(getYear()))/12);
        }
      }
      return summeSonstige;
    }

    public decimal getVBEZ()
    {
      return getVBEZ_OhneBAV() + getVBEZ_NurBAV();
    }

    public decimal getVBEZ_OhneBAV()
    {
      IListJN<VersorgungswegType> vsarten = new ListJN<VersorgungswegType>();
      vsarten.add(VersorgungswegType.BETRIEBLICHE_RENTE);
      vsarten.add(VersorgungswegType.PRIVATE_UND_BETRIEBL_KV);
      decimal summeBAV = 0;
      var versorgungswege = getKunde().getVersorgungssituation().getVersorgungsweg(vsarten, getVipa());
      foreach (var vw in versorgungswege)
      {
        IListJN<Einkommen> einkommenVersorgungsweg = vw.getListVersorgungswegAlsEinkommen();
        // A supply way of the 40b type contributes its fictitious pension list instead of its
        // regular income list.
        if (vw.getVersorgungswegType() == VersorgungswegType.BETRIEBSRENTE_P40B_EIN_ZUSCHUSS40B)
        {
          einkommenVersorgungsweg = vw.getListVersorgungswegAlsEinkommenDirektversicherung40bFiktiveRente();
        }
        foreach (var einkommen in einkommenVersorgungsweg)
        {
          summeBAV = summeBAV + MathUtilsJN.roundDefault(MathUtilsJN.roundDefault(einkommen.getBetragJahrI(getYear()))/12);
        }
      }

      return summeBAV;
    }

    /// <summary>
    /// Covers the eight company pension types listed below, with the same 40b substitution and the
    /// same per-item monthly rounding as getVBEZ_OhneBAV.
    /// </summary>
    public decimal getVBEZ_NurBAV()
    {
      // nur bAV + Direkvers.
      IListJN<VersorgungswegType> vsarten = new ListJN<VersorgungswegType>();
      vsarten.add(VersorgungswegType.BETRIEBSRENTE_P18);
      vsarten.add(VersorgungswegType.BETRIEBSRENTE_P19_ALLE);
      vsarten.add(VersorgungswegType.BETRIEBSRENTE_P19_EIN_ZUSCHUSS);
      vsarten.add(VersorgungswegType.BETRIEBSRENTE_OHNE_P6A_P19_EIN);
      vsarten.add(VersorgungswegType.BETRIEBSRENTE_VERMOEGENSWIRKSAM);
      vsarten.add(VersorgungswegType.BETRIEBSRENTE_EIGENBETRIEB);
      vsarten.add(VersorgungswegType.BETRIEBSRENTE_RUECK);
      vsarten.add(VersorgungswegType.BETRIEBSRENTE_P40B_EIN_ZUSCHUSS40B);
      decimal summeBAV = 0;
      var versorgungswege = getKunde().getVersorgungssituation().getVersorgungsweg(vsarten, getVipa());
      foreach (var vw in versorgungswege)
      {
        IListJN<Einkommen> einkommenVersorgungsweg = vw.getListVersorgungswegAlsEinkommen();
        if (vw.getVersorgungswegType() == VersorgungswegType.BETRIEBSRENTE_P40B_EIN_ZUSCHUSS40B)
        {
          einkommenVersorgungsweg = vw.getListVersorgungswegAlsEinkommenDirektversicherung40bFiktiveRente();
        }
        foreach (var einkommen in einkommenVersorgungsweg)
        {
          summeBAV = summeBAV + MathUtilsJN.roundDefault(MathUtilsJN.roundDefault(einkommen.getBetragJahrI(getYear()))/12);
        }
      }
      return summeBAV;
    }

    /// <summary>
    /// The status follows getBerufsgruppe, so a null group or one without a case reaches the final
    /// PKV. Self-employed people, employees and workers whose SV gross exceeds the statutory
    /// ceiling go private.
    /// </summary>
    public VersicherungsstatusGKVPV getVersicherungsstatus()
    {
      switch (getBerufsgruppe())
      {
        case Berufsgruppe.SELBSTAENDIGER:
          {
            if (getSVBrutto() > getBBGGKV())
              return VersicherungsstatusGKVPV.PKV;
            else
              return VersicherungsstatusGKVPV.GKV_SELBST;
          }
        case Berufsgruppe.ARBEITER:
        case Berufsgruppe.ANGESTELLTER:
        {
            if (getSVBrutto() > getBBGGKV())
              return VersicherungsstatusGKVPV.PKV;
            else if (getSVBrutto() > 0)  //Minijob hat keine Auswirkung
            {
              // For an employee with gross pay who is married and has income under the limit, the
              // result is FAMILIE if both data sets are GKV or GKV_ZUSATZ, or both PKV, and PKV
              // otherwise. Unmarried employees, or those above the limit, stay GKV_SELBST.
              if(isEinnahmenUnterhalbBezugsgroesse(0) && getKunde().isVerheiratet())
              {
                if (   ((kvnrDatenPA.getVersicherungsSituation() == VersicherungsSituation.GKV || kvnrDatenPA.getVersicherungsSituation() == VersicherungsSituation.GKV_ZUSATZ)
                    && (kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.GKV || kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.GKV_ZUSATZ))
                    || (kvnrDatenPA.getVersicherungsSituation() == VersicherungsSituation.PKV && kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV))
                {
                  return VersicherungsstatusGKVPV.FAMILIE;
                }
                else
                {                  
                  return VersicherungsstatusGKVPV.PKV;
                }
              }
              else
                return VersicherungsstatusGKVPV.GKV_SELBST;   
            }
            else // ungleich Null nicht notwendig
            {
              // Without SV gross, any other income or company pension forces PKV before marital
              // status is looked at.
              if (getSonstige() > 0 || getVBEZ() > 0)
                return VersicherungsstatusGKVPV.PKV;
              else if (getKunde().isVerheiratet())
              {
                if (   ((kvnrDatenPA.getVersicherungsSituation() == VersicherungsSituation.GKV || kvnrDatenPA.getVersicherungsSituation() == VersicherungsSituation.GKV_ZUSATZ)
                    && (kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.GKV || kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.GKV_ZUSATZ))
                    || (kvnrDatenPA.getVersicherungsSituation() == VersicherungsSituation.PKV && kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV))
                  {
                    return VersicherungsstatusGKVPV.FAMILIE;
                  }
                  else
                  {
                    return VersicherungsstatusGKVPV.PKV;
                  }
                }
              else
                return VersicherungsstatusGKVPV.PKV;
            }
          }

          case Berufsgruppe.HAUSHALTSFUEHRENDE:
        case Berufsgruppe.ARBEITSSUCHENDE:
        {
          return VersicherungsstatusGKVPV.PKV;
          }

          case Berufsgruppe.SONSTIGE:
          {
            if (getSVBrutto() > 0)
            {
              // For SONSTIGE with gross pay, the retirement year already yields GKV_FAMILIE before
              // the income limit is tested.
              if (getYear() >= getKunde().getGrunddatenOutputs().getRentenbeginnDatum(getVipa()).getYear())
                return VersicherungsstatusGKVPV.GKV_FAMILIE;
              else
              if (isEinnahmenUnterhalbBezugsgroesse(0))
              {
                if (getKunde().isVerheiratet())
                {
                  if (   ((kvnrDatenPA.getVersicherungsSituation() == VersicherungsSituation.GKV || kvnrDatenPA.getVersicherungsSituation() == VersicherungsSituation.GKV_ZUSATZ)
                      && (kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.GKV || kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.GKV_ZUSATZ))
                      || (kvnrDatenPA.getVersicherungsSituation() == VersicherungsSituation.PKV && kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV))
                  {
                    return VersicherungsstatusGKVPV.FAMILIE;
                  }
                  else
                  {
                      return VersicherungsstatusGKVPV.PKV;
                  }
                }
                else
                  return VersicherungsstatusGKVPV.GKV_SELBST;
              }
              else
                return VersicherungsstatusGKVPV.PKV;
            }
            else
            {
              // Without gross pay, only the married, low-income pairing can avoid PKV.
              if(isEinnahmenUnterhalbBezugsgroesse(0) && getKunde().isVerheiratet())
                {
                if (   ((kvnrDatenPA.getVersicherungsSituation() == VersicherungsSituation.GKV || kvnrDatenPA.getVersicherungsSituation() == VersicherungsSituation.GKV_ZUSATZ)
                    && (kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.GKV || kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.GKV_ZUSATZ))
                    || (kvnrDatenPA.getVersicherungsSituation() == VersicherungsSituation.PKV && kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV))
                  {
                  return VersicherungsstatusGKVPV.FAMILIE;
                }
                  else
                  {
                      return VersicherungsstatusGKVPV.PKV;
                }
              }
              else
                return VersicherungsstatusGKVPV.PKV;
            }
            }

          case Berufsgruppe.RENTNER:
          {
            // GKV_LANDWIRTE needs the pre-insurance condition, which is itself true only from the
            // retirement year, and LAK as the mandatory scheme. A LAK pension before that year
            // falls through to the later checks.
            if (getLAK() > 0 || isAnspruecheGesetzlicheAltersrente())
            {
              if (isErfuellungVorversicherungszeit()
                  && getKunde().getPerson(getVipa()).getPflichtversorgung() == Pflichtversorgung.LAK)
                return VersicherungsstatusGKVPV.GKV_LANDWIRTE;
            }
            // The same pattern applies to ordinary pensions and yields GKV_FAMILIE.
            if (getRente() > 0 || isAnspruecheGesetzlicheAltersrente())
            {
              if (isErfuellungVorversicherungszeit())
                return VersicherungsstatusGKVPV.GKV_FAMILIE;
            }
            // Unlike the other branches, a failed pairing here does not return at once; it reaches
            // the PKV at the end.
            if (isEinnahmenUnterhalbBezugsgroesse(0) && getKunde().isVerheiratet())
            {
              if (   ((kvnrDatenPA.getVersicherungsSituation() == VersicherungsSituation.GKV || kvnrDatenPA.getVersicherungsSituation() == VersicherungsSituation.GKV_ZUSATZ)
                  && (kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.GKV || kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.GKV_ZUSATZ))
                  || (kvnrDatenPA.getVersicherungsSituation() == VersicherungsSituation.PKV && kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV))
              {
                return VersicherungsstatusGKVPV.FAMILIE;
              }
            }
            return VersicherungsstatusGKVPV.PKV;
          }

          case Berufsgruppe.STUDENT:
        case Berufsgruppe.AUSZUBILDENDE:
          {
              return VersicherungsstatusGKVPV.PKV;
          }
      }
      // Reached for a null Berufsgruppe or any value without a case.
      return VersicherungsstatusGKVPV.PKV;
    }

    public decimal getZusatzBeitrag()
    {
      return kvnrDaten.getZusatzBeitragGKV();
    }

    /// <summary>
    /// Compares one month of all income plus the given rente against a limit; every caller in this
    /// class passes 0. The limit is getBezugsgroesseGKVPV divided by 7, so 3500 gives 500: income
    /// of 480 returns true and 520 returns false. When SV gross is at or below the mini-job
    /// threshold, that threshold replaces the limit outright, whether it is higher or lower.
    /// </summary>
    public bool isEinnahmenUnterhalbBezugsgroesse(decimal rente)
    {
      IPerson p = getKunde().getPerson(getVipa());
      int todesJahr = getKunde().getGrunddatenOutputs().getTodesDatum(getVipa()).getYear();
      // Sums all income for the current year through ModulEinkommen, passing the death year, then
      // converts the result to a rounded monthly figure.
      decimal einnahmen = MathUtilsJN.roundDefault(ModulEinkommen.getSummeAlleEinnahmenJahrI(p, getYear(), getKunde().getVersorgungssituation().getVersorgungswegListe(), getVipa(), todesJahr) / 12);
      //+ bAV
      einnahmen += rente;
      decimal limit = Convert.ToDecimal(getBezugsgroesseGKVPV()) / 7;
      // minijober
      if (getSVBrutto() <= KernparameterSV.getKernparameter(getYear()).getMinijobgrenze())
        limit = KernparameterSV.getKernparameter(getYear()).getMinijobgrenze();
      if (einnahmen <= limit)
        return true;
      else
        return false;
    }

    /// <summary>
    /// Before retirement the four working groups qualify and other groups read the KVNRDaten flag.
    /// This check uses the person's stored group, not getBerufsgruppe, so pension inputs do not
    /// remove the entitlement.
    /// </summary>
    public bool isIstAnspruchKrankengeld()
    {
      if ((getYear() >= getKunde().getGrunddatenOutputs().getRentenbeginnDatum(getVipa()).getYear()))
        return false;
      if (getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.ARBEITER
       || getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.SELBSTAENDIGER
       || getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.ANGESTELLTER
       || getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.AUSZUBILDENDE)
        return true;
      // Berufsgruppe Sonstige
      return kvnrDaten.isAnspruchKrankentageGeld();
    }

    /// <summary>
    /// Returns true for household, job-seeking and pensioner groups, and for SONSTIGE only when
    /// getVersicherungsstatus yields PKV. Working groups, students, trainees and a null group give
    /// false. Because getBerufsgruppe applies the pension override, an employee with pension inputs
    /// counts as RENTNER here.
    /// </summary>
    public bool isIstBeitragsvorgabe()
    {
      switch (getBerufsgruppe())
      {
        case Berufsgruppe.ARBEITER: return false;
        case Berufsgruppe.SELBSTAENDIGER: return false;
        case Berufsgruppe.ANGESTELLTER: return false;
        case Berufsgruppe.STUDENT: return false;
        case Berufsgruppe.AUSZUBILDENDE: return false;
        case Berufsgruppe.HAUSHALTSFUEHRENDE: return true;
        case Berufsgruppe.ARBEITSSUCHENDE: return true;
        case Berufsgruppe.SONSTIGE:
        {
            var iGKVPV = getVersicherungsstatus();
            if (iGKVPV == VersicherungsstatusGKVPV.PKV)
              return true;
            return false;
          }
        case Berufsgruppe.RENTNER: return true;
      }
      return false;
    }

    public bool isIstBerechnungTatsaechlicherBeitrag()
    {
      // Ausweisung tatsaechlicher Beitrag - Mitglied des Haushalts
      return false;
    }

    public bool isIstExistenzgruender()
    {
      return false;
    }

    /// <summary>
    /// Age is the plain difference of years, so the birthday is ignored: born 1990 with year 2014
    /// gives 24, which qualifies if the customer has no children. Anyone born in 1939 or earlier
    /// never qualifies.
    /// </summary>
    public bool isPflegezuschlag()
    {
      // jemand alleinstehend kein Kind
      if (getAlter() > 23 && !getKunde().isHatKinder() && getKunde().getPerson(getVipa()).getGeburtsdatum().getYear() > 1939)  
        return true;
      else
        return false;
    }

    // ------------------------- INTERNAL METHODS

    public decimal getBezugsgroesseGKVPV()
    {
      // Builds a new KernparameterSVUtil on every call from the year and three growth rates taken
      // from the presets for new customers. isEinnahmenUnterhalbBezugsgroesse calls this each
      // time, and the result depends on getBundesland.
      KernparameterSVUtil kernparUtil = new KernparameterSVUtil(getYear()
        , UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest()
        , UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst()
        , UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
      return kernparUtil.getBezugsgroesseKVPV(getBundesland());
    }

    private int getAlter()
    {
      return getYear() - getKunde().getPerson(getVipa()).getGeburtsdatum().getYear();
    }

    private bool isAnspruecheGesetzlicheAltersrente()
    {
      // Both helpers are false before the retirement-start year, whatever the stored social
      // insurance flag says. This is why the RENTNER branch reaches GKV_LANDWIRTE or GKV_FAMILIE
      // only from that year on.
      return getYear() >= getKunde().getGrunddatenOutputs().getRentenbeginnDatum(getVipa()).getYear() 
                 && getKunde().getPerson(getVipa()).getSozialversicherungsdaten().isAnspruecheGesetzlicheAltersrente();
    }

    private bool isErfuellungVorversicherungszeit()
    {
      return getYear() >= getKunde().getGrunddatenOutputs().getRentenbeginnDatum(getVipa()).getYear() 
                 && getKunde().getPerson(getVipa()).getSozialversicherungsdaten().isErfuellungVorversicherungszeit();
    }

  }
}
