/*
 * Input contract for a BAV benefit calculation. Its paired setters and getters cover contribution
 * and its dynamics, the insurance start, birth and pension-start dates, age, gender, pension type,
 * guarantee period, BU premium waiver, product variant and value development. It also holds net
 * cost, the partial-surrender choice and a nested IParametersBU with the BU details.
 */
using EvnoTo.Common;
using EvnoTo.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace EvnoTo.Service.Input
{
    public interface IInputBAVLeistung
    {
        void setRentengarantiezeit(int value);
        int getRentengarantiezeit();
        void setBeitragsBefreiungBU(bool value);
        bool isBeitragsBefreiungBU();
        /// <summary>
        /// ProduktVariante is nullable, so a caller can leave the variant unset.
        /// </summary>
        void setProduktVariante(ProduktVariante? value);
        ProduktVariante? getProduktVariante();
        void setProduktbeitrag(decimal value);
        decimal getProduktbeitrag();
        void setWertentwicklung(Wertentwicklung value);
        Wertentwicklung getWertentwicklung();
        void setRentenbeginnalter(int value);
        int getRentenbeginnalter();
        void setVersicherungsbeginn(DateTimeJN value);
        DateTimeJN getVersicherungsbeginn();
        void setGeburtsdatum(DateTimeJN value);
        DateTimeJN getGeburtsdatum();
        void setAlterExakt(int value);
        int getAlterExakt();
        void setRententyp(Rententyp value);
        Rententyp getRententyp();
        void setBeitragsDynamik(decimal value);
        decimal getBeitragsDynamik();
        void setGeschlecht(Geschlecht value);
        Geschlecht getGeschlecht();
        void setRentenbeginnDatum(DateTimeJN value);
        DateTimeJN getRentenbeginnDatum();

        void setNettoaufwand(decimal aufwand);

        decimal getNettoaufwand();

        void setPartsurrender(Partsurrender value);

        Partsurrender getPartsurrender();

        /// <summary>
        /// BU details travel as a separate object, and IParametersBU has its own
        /// BeitragsBefreiungBU pair besides the one on this interface.
        /// </summary>
        void setParametersBU(IParametersBU paramBU);

        IParametersBU getParametersBU();

    }
}
