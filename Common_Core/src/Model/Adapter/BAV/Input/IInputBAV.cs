/*
 * Describes every value one BAV calculation reads: calculation date, contribution targets,
 * existing BAV contributions, VL amounts before and after conversion, employer contributions,
 * social insurance and wage tax input, salary parts and contribution limits. The interface only
 * returns values, so an implementation must supply them all before a calculation starts. Three
 * getters return nullable enums, which lets an implementation report a value as unset instead of
 * inventing a default.
 */
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using ZaldeNor.Lohnsteuer.Input;
using Common_Base_Calc.Types.Finance;

namespace Common_Core.Model.Adapter.BAV.Input
{
    public interface IInputBAV
    {
        /// <summary>
        /// DateTimeJN is a library type, not System.DateTime.
        /// </summary>
        DateTimeJN getBerechnungsDatum();
        /// <summary>
        /// Null means no Beitragsvorgabe has been chosen.
        /// </summary>
        Beitragsvorgabe? getBeitragsvorgabe();
        decimal getBruttoumwandlungVorgabe();
        decimal getBAVGesamtbeitrag363Bestand();
        decimal getBAVGesamtbeitragUKDZBestand();
        bool isInvestitionErsparnisVL();
        bool isAGBeitragSVErsparnis();
        /// <summary>
        /// The nested social insurance and wage tax inputs come as separate objects, not as flat
        /// values on this interface.
        /// </summary>
        IInputSozialversicherung getInputSozialversicherung();
        ILohnsteuerInput getInputLohnsteuer();
        bool isVLUmwandlung();
        /// <summary>
        /// VL amounts are given twice, as they stand before and after conversion.
        /// </summary>
        decimal getVLBeitragANVorgabeVorUmwandlung();
        decimal getVLBeitragANVorgabeNachUmwandlung();
        Rententyp getRententyp();
        decimal getVLBeitragAGVorgabe();
        /// <summary>
        /// The Erstbezug variants sit beside the normal employer VL values and do not replace them.
        /// </summary>
        decimal getVLBeitragAGVorgabeErstbezug();
        bool isBestehendeVL();
        decimal getAGBeitragFix();
        decimal getArbeitgeberBeitragStattVL();
        decimal getArbeitgeberBeitragStattVLErstbezug();
        ProzentAGZuschussArt getAGBeitragProzentArt();
        decimal getAGBeitragProzentVorgabe();
        decimal getAGBeitragParagraph100();
        /// <summary>
        /// The three Uebertrag values are amounts moved onto §100.
        /// </summary>
        decimal getUebertragBeitragAGAufPG100();
        decimal getUebertragVLBeitragAGAufPG100();
        decimal getUebertragVLBeitragAGErstbezugAufPG100();
        bool isAzubi();
        decimal getSVBruttoVorgabe();
        decimal getSteuerBruttoVorgabe();
        Krankenversicherung getStatusKrankenversicherung();
        decimal getProduktbeitragVorgabe();
        decimal getNettoumwandlungVorgabe();
        decimal getBruttogehalt();
        decimal getSonstigeBruttoBezuegeGB();
        decimal getSonstigeBruttoBezuegeSV();
        decimal getSonstigeBruttoBezuegeSteuer();
        decimal getSonstigeNettoAbzuege();
        decimal getSonstigeNettoBezuege();
        /// <summary>
        /// Existing (Bestand) contributions are split by employer and employee and by §100, 363 and
        /// UKDZ.
        /// </summary>
        decimal getBAVBeitragAG100Bestand();
        decimal getBAVBeitragAG363Bestand();
        decimal getBAVBeitragAN363Bestand();
        decimal getBAVBeitragAGUKDZBestand();
        decimal getBAVBeitragANUKDZBestand();
        bool isSVBruttoAnpassen();
        bool isSteuerBruttoAnpassen();
        bool isBegrenzungBAVAGZuschussProzent();
        /// <summary>
        /// The contribution limits and the Minijob threshold come from the input rather than from
        /// constants.
        /// </summary>
        decimal getBBGGKV();
        decimal getBBGGRV();
        decimal getMinijobgrenze();
        decimal getFreibetragSV();
        decimal getFreibetragSteuer();   
        decimal getSonstigeBruttoBezuege();     
        VLUmwidmung getVLUmwidmung();        
        /// <summary>
        /// Berufsgruppe and Pflichtversorgung may be null when not given.
        /// </summary>
        Berufsgruppe? getBerufsgruppe();
        Pflichtversorgung? getPflichtversorgung();
    }
}
