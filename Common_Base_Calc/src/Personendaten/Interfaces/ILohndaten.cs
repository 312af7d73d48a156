/*
 * Holds payroll data. There are gross amounts for tax and for social insurance, each with its own
 * adjust flag, plus the child allowance, a care surcharge flag, and employer and employee VL
 * amounts. Two lists hold the extra gross items and the net additions and deductions. Several
 * totals are read-only and are derived by the implementation.
 */
using System;

namespace Common_Base_Calc.Types.Personendaten.Interfaces
{
    public interface ILohndaten
    {
        /// <summary>
        /// Each adjust flag stands next to the gross amount it belongs to; the interface does not
        /// make the flag and the amount depend on each other.
        /// </summary>
        void setSteuerBruttoAnpassen(System.Boolean anpassen);

        System.Boolean isSteuerBruttoAnpassen();

        void setSVBruttoAnpassen(System.Boolean anpassen);

        System.Boolean isSVBruttoAnpassen();

        void setSVBrutto(System.Decimal value);

        System.Decimal getSVBrutto();

        void setSteuerBrutto(System.Decimal value);

        System.Decimal getSteuerBrutto();

        void setKinderfreibetrag(System.Decimal freibetrag);

        System.Decimal getKinderfreibetrag();

        System.Boolean isPflegezuschlag();

        void setPflegezuschlag(System.Boolean zuschlag);

        /// <summary>
        /// There are setters for the employer VL amount and its Erstbezug amount, but Gesamt only
        /// has a getter. So callers cannot assign the total directly, and isBestehendeVL is
        /// read-only too.
        /// </summary>
        System.Decimal getVLBeitragArbeitgeber();

        void setVLBeitragArbeitgeber(System.Decimal value);

        System.Decimal getVLBeitragArbeitgeberErstbezug();

        void setVLBeitragArbeitgeberErstbezug(System.Decimal value);

        System.Decimal getVLBeitragArbeitgeberGesamt();

        System.Decimal getVLBeitragArbeitnehmer();

        void setVLBeitragArbeitnehmer(System.Decimal value);

        System.Boolean isBestehendeVL();

        /// <summary>
        /// The lists are typed to the concrete BruttoBezug and NettoAbBezug classes, not to their
        /// interfaces. So only those classes can be added to them.
        /// </summary>
        void setBruttoBezuege(EvraRia.Collection.Interfaces.IListJN<Common_Base_Calc.Types.Personendaten.Lohndaten.BruttoBezug> value);

        EvraRia.Collection.Interfaces.IListJN<Common_Base_Calc.Types.Personendaten.Lohndaten.BruttoBezug> getBruttoBezuege();

        void setNettoAbBezuege(EvraRia.Collection.Interfaces.IListJN<Common_Base_Calc.Types.Personendaten.Lohndaten.NettoAbBezug> value);

        EvraRia.Collection.Interfaces.IListJN<Common_Base_Calc.Types.Personendaten.Lohndaten.NettoAbBezug> getNettoAbBezuege();

        /// <summary>
        /// None of these six totals has a setter. The implementation must derive them, since
        /// callers cannot write them through this interface.
        /// </summary>
        System.Decimal getSonstigeBruttoBezuege();

        System.Decimal getSonstigeNettoAbzuege();

        System.Decimal getSonstigeNettoBezuege();

        System.Decimal getSonstigeBruttoBezuegeSteuer();

        System.Decimal getSonstigeBruttoBezuegeSV();

        System.Decimal getSonstigeBruttoBezuegeGB();
    }
}
