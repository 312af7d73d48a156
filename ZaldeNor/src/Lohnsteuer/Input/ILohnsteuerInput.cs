/*
 * Inputs for the Lohnsteuer step. All members are getters except setPKPV and setBruttoeinkommen,
 * so the calculation can overwrite those two values on the input object. KRV, PKV and PVZ return
 * int, while PKPV and ZahlKinderfreibetraege return decimal.
 */
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Lohnsteuer.Input
{
    /// <summary>
    /// Inputparameter Lohnsteuer
    /// </summary>
    public interface ILohnsteuerInput
    {

        DateTimeJN getGeburtsdatum();

        DateTimeJN getBerechnungsDatum();

        decimal getFaktorF();

        Lohnsteuerklasse getLohnsteuerklasse();

        decimal getLohnsteuerfreibetrag();

        Zahlungsweise getZahlungsweise();

        decimal getLohnsteuerhinzurechnungsbetrag();

        int getKRV();

        decimal getPKPV();

        int getPKV();

        Bundesland? getBundesland();

        bool isKirchensteuerpflichtig();

        decimal getBruttoeinkommen();

        decimal getZahlKinderfreibetraege();

        int getPVZ();

        void setPKPV(decimal getBasistarif);

        decimal getZusatzbeitragssatzGKV();

        void setBruttoeinkommen(decimal steuerbrutto);
    }
}
