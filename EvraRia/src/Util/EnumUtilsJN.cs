using System;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;

namespace EvraRia.Util
{
    public class EnumUtilsJN
    {
        #region public IListJN<Enum> getEnumValues(Type type)
        /// <summary>
        /// Gibt eine Liste der Enum-Values zurück.
        /// </summary>
        /// <param name="type">Enum-Typ</param>
        public static IListJN<Enum> getEnumValues(Type type)
        {
            IListJN<Enum> result = new ListJN<Enum>();
            // A value with several names (aliases) is listed once.
            foreach (Enum e in Enum.GetValues(type))
            {
                if (!result.contains(e))
                {
                    result.add(e);
                }
            }
            return result;
        }
        #endregion

        #region public static String getEnumTypeName(Enum e)
        /// <summary>
        /// Gibt den Klassennamen einen Enum-Wertes zurück.
        /// </summary>
        /// <param name="e">Enum-Wert</param>
        public static String getEnumTypeName(Enum e)
        {
            // Full name includes the namespace and, for nested enums, a '+' before the inner type.
            return e.GetType().FullName;
        }
        #endregion

        #region public static String getEnumValueName(Enum e)
        /// <summary>
        /// Gibt den Namen des Enum-Wertes zurück.
        /// </summary>
        /// <param name="e">Enum-Wert</param>
        public static String getEnumValueName(Enum e)
        {
            // A value with several names (aliases) gives its first declared name, the one
            // XmlSerializer writes; ToString may pick any of them.
            foreach (System.Reflection.FieldInfo field in e.GetType().GetFields(System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.Static))
            {
                if (e.Equals(field.GetValue(null)))
                {
                    return field.Name;
                }
            }
            return e.ToString();
        }
        #endregion
    }
}
