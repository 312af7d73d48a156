/*
 * Describes a child: name, salutation, birth date and end of education. It also holds two
 * allowance factors with their combined total, a read-only identifier and a selection flag. It
 * checks child-benefit eligibility for a given year and can be copied.
 */
using System;

namespace Common_Base_Calc.Types.Personendaten.Interfaces
{
    public interface IKind : ICloneable
    {
        void setAusbildungsende(EvraRia.Util.DateTimeJN value);

        EvraRia.Util.DateTimeJN getAusbildungsende();

        /// <summary>
        /// There is a factor for each of two people, P1 and P2, and
        /// getSummeKinderfreibetragFaktoren gives a single combined figure. That combined figure
        /// has no setter of its own.
        /// </summary>
        void setKinderfreibetragFaktorP1(System.Decimal value);

        System.Decimal getKinderfreibetragFaktorP1();

        void setKinderfreibetragFaktorP2(System.Decimal value);

        System.Decimal getKinderfreibetragFaktorP2();

        void setName(System.String value);

        System.String getName();

        void setVorname(System.String value);

        System.String getVorname();

        void setGeburtsdatum(EvraRia.Util.DateTimeJN value);

        EvraRia.Util.DateTimeJN getGeburtsdatum();

        void setAnrede(Common_Base_Calc.Types.Enums.Anrede value);

        Common_Base_Calc.Types.Enums.Anrede getAnrede();

        /// <summary>
        /// Eligibility depends on a calendar year and an integer mode. The meaning of each mode is
        /// left to the implementation.
        /// </summary>
        System.Boolean isKindergeldberechtigt(System.Int32 jahr, System.Int32 modus);

        System.Decimal getSummeKinderfreibetragFaktoren();

        /// <summary>
        /// The Id has no setter, so callers can read it but cannot assign it.
        /// </summary>
        System.String getId();

        System.Boolean isSelected();

        void setSelected(System.Boolean value);

        System.Object Clone();
    }
}
