using Common_Core.Model.Adapter.Steuer;
using Common_Core.Model.Kundendaten;
using ZaldeNor.Steuer.Input;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using EvraRia.Collection;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;
using Common_Base.Config;

namespace Common_Core.Util
{
    public class SteuerUtil
    {
    /// <summary>
    /// Faktor zur Umrechnung des Grenzsteuersatzes von heute auf den im Alter
    /// </summary>
    /// <returns></returns>
    public static decimal getFaktorUmrechnungSteuersatzVonHeuteAufImAlter()
    {
        // Fixed factor with no configuration behind it; e.g. a marginal rate of 0.42 today becomes
        // 0.294 in old age when no per-year calculation is done.
        return 0.7M;
    }


     /// <summary>
    /// Berechne den Grenzsteuersatz der unter Berücksichtigung des persönlich eingegebenen Steuersatzes 
    /// </summary>
     /// <param name="k"></param>
     /// <returns></returns>
    public static decimal getGrenzsteuersatzGesamtHeute(Kunde k)
    {
        // -1 marks the marginal rate as still unknown, so the tax service computes it.
        return getGrenzsteuersatzGesamtHeute(k, -1);
    }

    /// <summary>
    /// Berechne den Grenzsteuersatz der unter Berücksichtigung des persönlich eingegebenen Steuersatzes 
    /// </summary>
    /// <param name="k"></param>
    /// <param name="grenzsteuersatz"></param>
    /// <returns></returns>
    public static decimal getGrenzsteuersatzGesamtHeute(Kunde k, decimal grenzsteuersatz)
    {
        // A personally entered rate takes precedence over both a passed-in value and the
        // calculation.
        if (k.getSteuerdatenAllgemein().isGrenzsteuersatzGesamtHeuteEingegeben())
        {
            return k.getSteuerdatenAllgemein().getGrenzsteuersatzGesamtHeuteIndividuell();
        }
        // -1 is the only reserved value; any other argument, including 0, is returned as given.
        if (grenzsteuersatz == -1)
        {
            IInputSteuer input = new InputSteuer(k);
            SteuerService service = new SteuerService(input);
            return service.getOutput().getGrenzsteuersatz();
        }
        else
        {
            return grenzsteuersatz;
        }

    }



    /// <summary>
    /// berechne Grenzsteuersatz 
    /// Berechnung nach Steuerprogression mit persönlich eingegebenem Grenzsteuersatz
    /// </summary>
    /// <param name="k"></param>
    /// <returns></returns>
    public static decimal getGrenzsteuersatzKapitalauszahlung(Kunde k) {
        return getGrenzsteuersatzKapitalauszahlung(k, -1);
    }

    /// <summary>
    /// berechne Grenzsteuersatz 
    /// Berechnung nach Steuerprogression mit persönlich eingegebenem Grenzsteuersatz
    /// </summary>
    /// <param name="k"></param>
    /// <param name="grenzsteuerSatz"></param>
    /// <returns></returns>
    public static decimal getGrenzsteuersatzKapitalauszahlung(Kunde k, decimal grenzsteuerSatz) {
	    if (k.getSteuerdatenAllgemein().isGrenzsteuersatzKapitalauszahlungEingegeben()) {
		    return k.getSteuerdatenAllgemein().getGrenzsteuersatzKapitalauszahlungIndividuell();
	    }

	    // Same precedence as for today's rate: entered value first, then the passed-in rate, then
	    // the service calculation.
	    decimal grenzSatz = grenzsteuerSatz;
	    if (grenzsteuerSatz == -1) {
		    IInputSteuer input = new InputSteuer(k);
		    SteuerService service = new SteuerService(input);
		    grenzSatz = service.getOutput().getGrenzsteuersatz();
	    }
	    return grenzSatz;

    }

    /// <summary>
    /// Grenzsteuersatz Zschnk.f.d.Entnahmen abhängig von der Rentenbezugszeit (erste bis letzte Rente?)
    /// Begrenzung auf 14% unten
    /// </summary>
    /// <param name="k"></param>
    /// <returns></returns>
    public static decimal getGrenzsteuersatzGesamtImAlter(Kunde k) {
        return getGrenzsteuersatzGesamtImAlter(k, null);
    }

    public static decimal getGrenzsteuersatzGesamtImAlter(Kunde k, IListJN<BetragDatum> listGrenzsteuer) {
    // An entered old-age rate is returned as is, without the 14% floor.
    if (k.getSteuerdatenAllgemein().isGrenzsteuersatzGesamtImAlterEingegeben()) {
	    return k.getSteuerdatenAllgemein().getGrenzsteuersatzGesamtImAlterIndividuell();
    }
    return getGrenzsteuersatzGesamtImAlterBerechnet(k, listGrenzsteuer);
    }

    /// <summary>
    /// Grenzsteuersatz berechnet im Alter
    /// Begrenzung auf 14% unten
    /// </summary>
    /// <param name="k"></param>
    /// <param name="listGrenzsteuer"></param>
    /// <returns></returns>
    private static decimal getGrenzsteuersatzGesamtImAlterBerechnet(Kunde k, IListJN<BetragDatum> listGrenzsteuer ) {
        
     // The configuration chooses between the yearly average and a flat reduction of today's rate;
     // the 14% floor applies only to the yearly average.
     if (isGrenzsteuersatzGesamtImAlterBerechnet())
     {
         return calcGrenzsteuersatzImAlter(k, listGrenzsteuer);
     }
     else
     {
         // Today's rate here can itself be a personally entered value, and this result has no
         // lower limit.
         return getGrenzsteuersatzGesamtHeute(k) * getFaktorUmrechnungSteuersatzVonHeuteAufImAlter();
     }
    }

    /// <summary>
    /// Grenzsteuersatz im Alter
    /// Berechnung der Steuerbelastung ab Renteninizio bis Todesdatum (entspricht der Dauer der GRV-Rente)
    /// Bildung des Mittelwertes
    /// Begrenzung auf 14% unten
    /// </summary>
    /// <param name="k"></param>
    /// <param name="listGrenzsteuer"></param>
    /// <returns></returns>
    private static decimal calcGrenzsteuersatzImAlter(Kunde k, IListJN<BetragDatum> listGrenzsteuer) {


	    decimal satz = 0;
	    int count = 0;
	    decimal smallSum = 0;

	    IListJN<BetragDatum> listGrenzsteuer2 ;

	    // Without a passed-in list, one rate per year from S1's pension start up to, but not
	    // including, S1's death year is computed; S2 is not considered.
	    if (listGrenzsteuer == null) {
		    listGrenzsteuer2 = new ListJN<BetragDatum>();
            int endeBezugszeitraum = k.getGrunddatenOutputs().getTodesDatum(VIPA.S1).getYear();
		    for (int year = k.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.S1).getYear(); year < endeBezugszeitraum;  year++) {
			    IInputSteuer input = new InputSteuer(k, year);
			    SteuerService service = new SteuerService(input);
			    listGrenzsteuer2.add(new BetragDatum(service.getOutput().getGrenzsteuersatz(), year));
		    }
	    } else {
        	listGrenzsteuer2 = listGrenzsteuer;
	    }

	    foreach (BetragDatum bd in listGrenzsteuer2){
		    smallSum = smallSum + bd.getBetragswert();
		    count ++;
	    }

	    // An empty list leaves the rate at 0, which the floor below then raises to 0.14.
	    if (count > 0) {
		     // Plain average over the years, rounded to four places; e.g. 0.25, 0.30 and 0.20 give
		     // 0.25.
		     satz = MathUtilsJN.round(smallSum / count, 4);
	    }

	    // The lower limit also catches negative or missing yearly values from a passed-in list.
	    if (satz < 0.14M) {
		    satz = 0.14M;
	    }

	    return satz;
    }



    /// <summary>
    /// Flag, ob der durchschnittlicher  Grenzsteuersatz im Alter ermittelt wird
    /// unter Berücksichtigung der Default-Einstellung
    /// </summary>
    /// <returns></returns>
    public static bool isGrenzsteuersatzGesamtImAlterBerechnet()
    {
       return ConfigManager.getInstance().getApplicationSettings().getDefaultSettings().isGrenzsteuersatzImAlterBerechnet();

    }

     /// <summary>
    /// Liefert den Abgeltungsteuersatz
    /// </summary>
     /// <param name="k"></param>
     /// <returns></returns>
    public static decimal getAbschlagsSteuersatzGesamt(Kunde k)
    {
        IInputSteuer input = new InputSteuer(k);
        SteuerService service = new SteuerService(input);
        // Unlike the marginal rates, there is no personal override or caching; the service is
        // computed again on every call.
        return service.getOutput().getAbgeltungsteuersatz();
    
    }





    }
}
