/*
 * Describes a postal address made up of six separate string parts, each with its own getter and
 * setter, plus two combined read-only views. It extends ICloneable, so an address can be copied,
 * for example when a bank connection needs its own address.
 */
using System;

namespace Common_Base_Calc.Types.Personendaten.Interfaces
{
    public interface IAdresse : ICloneable
    {
        void setStrasse(System.String value);

        System.String getStrasse();

        void setHausnummer(System.String value);

        System.String getHausnummer();

        void setPlz(System.String value);

        System.String getPlz();

        void setOrt(System.String value);

        System.String getOrt();

        /// <summary>
        /// Neither combined getter has a setter, so a combined value can only be changed by setting
        /// its separate parts.
        /// </summary>
        System.String getStrasseUndHausnummer();

        System.String getPlzUndOrt();

        void setPostfach(System.String value);

        System.String getPostfach();

        void setLand(System.String value);

        System.String getLand();
    }
}
