/*
 * Declares the read-only inputs of the Versorgungslücke Kapital computation, which are only
 * getters. Cost, interest, Verrentung, Prozentsatz and Sofortsteuer figures are requested per
 * Rententyp. Customer data, dates as DateTimeJN, tax rates, inflation and the Zeitdaten output are
 * single values.
 */
using ZaldeNor.Zeitdaten.Output;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Basisdaten.AssetAllocations;
using Common_Core.Model.Kundendaten;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace Common_Core.Model.Adapter.Versorgungsluecke.Input
{
    public interface IInputVersorgungslueckeKapital
    {
        decimal getAbschlusskostenSatz(Rententyp rententyp);

        int getAnzahlVerteiljahre(Rententyp rententyp);

        decimal getAusgabeaufschlagSatz(Rententyp rententyp);

        decimal getBeitragsdynamik();

        decimal getBruttorenditeLebensversicherung();

        decimal getBruttoVerrentungsZinssatz(Rententyp rententyp);

        decimal getGesamtersparnis();

        decimal getGesamtErsparnisSchnitt();

        Kunde getKunde();

        decimal getZinssatz(Rententyp rententyp);

        decimal getNoetigerKapitalbedarfAltersversorgungsLueckePrivat();

        DateTimeJN getRentenbeginnDatum();

        /// <summary>
        /// The saving comes as a list of BetragDatum entries here and as one Schnitt decimal below;
        /// Gesamtersparnis has the same pairing above.
        /// </summary>
        IListJN<BetragDatum> getSteuerersparnisAlterseinkuenftegesetz();

        decimal getSteuerersparnisAlterseinkuenftegesetzSchnitt();

        decimal getVerwaltungskostenSatz(Rententyp rententyp);

        bool isThesErtrag(Rententyp rententyp);

        IOutputZeitdaten getZeitdaten();

        decimal getZinsAnsparphaseNachSofortsteuer();

        DateTimeJN getBeitragsBeginnDatum();

        Asset getAsset();

        Anlageform getAnlageform();

        DateTimeJN getBerechnungsdatum();

        decimal getAbschlagsSteuersatzGesamt();

        decimal getGrenzsteuersatzGesamtHeute();

        decimal getGrenzsteuersatzGesamtImAlter();

        decimal getInflation();

        decimal getRentensteigerung();

        DateTimeJN getGeburtsdatum();

        Familienstand getFamilienstand();

        DateTimeJN getTodesdatum();

        /// <summary>
        /// Berufsgruppe is nullable, so callers must handle a missing value.
        /// </summary>
        Berufsgruppe? getBerufsgruppe();

        Krankenversicherung getStatusKrankenversicherung();

        /// <summary>
        /// This is a list covering all years, next to the single status returned by
        /// getStatusKrankenversicherung.
        /// </summary>
        IListJN<StatusGKV> getStatusGesetzlicheKrankenversicherungAlleJahre();

        decimal getVollerSatzKrankenPflegeVersicherung();

        decimal getErtragssteuersatz(); //Steht im Exceltabellenblatt zur Steuererechnung

        decimal getFaktorSofortSteuerabschlag(Rententyp rententyp);

        /// <summary>
        /// Takes the Anlageform explicitly instead of using getAnlageform, so a caller can ask for
        /// the rate of another form.
        /// </summary>
        decimal getSatzTeilfreistellung(Rententyp rententyp, Anlageform anlageform);

        decimal getBasiszinsVorabpauschale();

        decimal getWkPauschaleBasiszins();

        decimal getProzentsatz(Rententyp rententyp);

        DateTimeJN getUnisexEnddatum();
    }
}
