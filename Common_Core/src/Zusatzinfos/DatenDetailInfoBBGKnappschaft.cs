/*
 * Supplies fixed German caption, source and notice texts, plus two year-indexed lists of amounts,
 * one for West and one for East. They feed a chart on changes of the contribution assessment
 * ceilings of the miners' pension insurance. The constructor fills both lists once, and callers
 * read the texts and lists only through getters.
 */
using System;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace Common_Core.Zusatzinfos
{
  /// <summary>
  /// Enthält Zusatzinformationen für BBG-Knappschaft;  u. a. statische Basisdate zur Steigerung für die Charts
  /// </summary>
  public class DatenDetailInfoBBGKnappschaft
  {
    private const String TEXT_BAR_STEIGERUNG_BBGRV_WEST            = "Veränderung der BBG knappschaftliche Rentenversicherung (West)";
    private const String TEXT_BAR_STEIGERUNG_BBGRV_OST             = "Veränderung der BBG knappschaftliche Rentenversicherung (Ost)";	
    private const String TEXT_CHART_CAPTION                       = "Veränderung der Beitragsbemessungsgrenzen der knappschaftlichen Rentenversicherung ";
    private const String TEXT_QUELLE                              = "Quelle: Deutsche Rentenversicherung ";
    private const String HINWEIS = "Hinweis: Zukünftige Veränderungen der Beitragsbemessungsgrenzen der knappschaftlichen Rentenversicherung können von den Vergangenheitswerten zur Entwicklung der Beitragsbemessungsgrenzen abweichen." ;
    private const String TEXT_MASK_CAPTION                        = "Veränderung der Beitragsbemessungsgrenzen in der knappschaftlichen Rentenversicherung ";
    
    /// <summary>
    /// Each instance builds its own two lists. The fields are readonly references, but the list
    /// contents remain changeable through the getters.
    /// </summary>
    private readonly IListJN<BetragDatum> listSteigerungBBGRVWest = new ListJN<BetragDatum>() ;
		private readonly IListJN<BetragDatum> listSteigerungBBGRVOst  = new ListJN<BetragDatum>() ;
    
    /// <summary>
    /// Fills West before East; the order does not matter because the two lists share nothing.
    /// </summary>
    public DatenDetailInfoBBGKnappschaft() {
      initListSteigerungBBGRVWest() ;
		  initListSteigerungBBGRVOst() ;
    }

    /// <summary>
    /// Sixteen entries, one per year from 2004 to 2019 in ascending order, each pairing an amount
    /// with its year. -600 for 2011 is the only negative value and 2007 the only zero.
    /// </summary>
    private void initListSteigerungBBGRVWest() {
      getListSteigerungBBGRVWest().add(new BetragDatum( 1200, 2004));
      getListSteigerungBBGRVWest().add(new BetragDatum(  600, 2005));
      getListSteigerungBBGRVWest().add(new BetragDatum(  600, 2006));
      getListSteigerungBBGRVWest().add(new BetragDatum(    0, 2007));
      getListSteigerungBBGRVWest().add(new BetragDatum( 1200, 2008));
      getListSteigerungBBGRVWest().add(new BetragDatum( 1200, 2009));
      getListSteigerungBBGRVWest().add(new BetragDatum( 1800, 2010));
      getListSteigerungBBGRVWest().add(new BetragDatum( -600, 2011));
      getListSteigerungBBGRVWest().add(new BetragDatum( 1800, 2012));
      getListSteigerungBBGRVWest().add(new BetragDatum( 2400, 2013));
      getListSteigerungBBGRVWest().add(new BetragDatum( 2400, 2014));
      getListSteigerungBBGRVWest().add(new BetragDatum( 1800, 2015));
      getListSteigerungBBGRVWest().add(new BetragDatum( 2400, 2016));
      getListSteigerungBBGRVWest().add(new BetragDatum( 1800, 2017));
      getListSteigerungBBGRVWest().add(new BetragDatum( 1800, 2018));
      getListSteigerungBBGRVWest().add(new BetragDatum( 2400, 2019));
    }
    
    /// <summary>
    /// Same sixteen years in the same order as the West list. The amounts differ, with zero for
    /// 2006, 2008 and 2012 and no negative entry.
    /// </summary>
    private void initListSteigerungBBGRVOst() {
      getListSteigerungBBGRVOst().add(new BetragDatum(  1200, 2004));
      getListSteigerungBBGRVOst().add(new BetragDatum(   600, 2005));
      getListSteigerungBBGRVOst().add(new BetragDatum(     0, 2006));
      getListSteigerungBBGRVOst().add(new BetragDatum(  1800, 2007));
      getListSteigerungBBGRVOst().add(new BetragDatum(     0, 2008));
      getListSteigerungBBGRVOst().add(new BetragDatum(   600, 2009));
      getListSteigerungBBGRVOst().add(new BetragDatum(  1200, 2010));
      getListSteigerungBBGRVOst().add(new BetragDatum(  2400, 2011));
      getListSteigerungBBGRVOst().add(new BetragDatum(     0, 2012));
      getListSteigerungBBGRVOst().add(new BetragDatum(  1800, 2013));
      getListSteigerungBBGRVOst().add(new BetragDatum(  1200, 2014));
      getListSteigerungBBGRVOst().add(new BetragDatum(  2400, 2015));
      getListSteigerungBBGRVOst().add(new BetragDatum(  3600, 2016));
      getListSteigerungBBGRVOst().add(new BetragDatum(  4200, 2017));
      getListSteigerungBBGRVOst().add(new BetragDatum(  1800, 2018));
      getListSteigerungBBGRVOst().add(new BetragDatum(  5400, 2019));
    }
    
    public String getTextMaskCaption() {
		  return TEXT_MASK_CAPTION;
	  }

    public String getTextQuelle() {
		  return TEXT_QUELLE;
	  }

    public String getTextChartCaption() {
		  return TEXT_CHART_CAPTION;
	  }

    public String getTextBarSteigerungBBGRVOst() {
		  return TEXT_BAR_STEIGERUNG_BBGRV_OST;
	  }

    public String getTextBarSteigerungBBGRVWest() {
		  return TEXT_BAR_STEIGERUNG_BBGRV_WEST;
	  }
    
    /// <summary>
    /// Returns the live list, so a caller that adds or removes entries changes what every later
    /// caller of this instance sees; the same holds for the East list.
    /// </summary>
    public IListJN<BetragDatum> getListSteigerungBBGRVWest() {
		  return listSteigerungBBGRVWest;
	  }

    public IListJN<BetragDatum> getListSteigerungBBGRVOst() {
      return listSteigerungBBGRVOst;
	  }

    /// <summary>
    /// Meant to accompany the chart, since the texts and lists come only as separate getters.
    /// </summary>
    public String getHinweis() {
		  return HINWEIS;
	  }
  } // end class
} // end namespace
