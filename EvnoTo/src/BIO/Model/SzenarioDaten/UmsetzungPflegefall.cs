/*
 * Extends the implementation record with a care level. Unlike the inherited setters, neither
 * setEnumPflegestufe nor the property setter raises a data-changed event.
 */
using EvnoTo.BIO.Types.Enum;

namespace EvnoTo.BIO.Model.Szenariodaten
{
    public class UmsetzungPflegefall : SzenarioDaten.Umsetzung
    {
        private EnumPflegestufe enumPflegestufe;

        public void setEnumPflegestufe(EnumPflegestufe value)
        {
            this.enumPflegestufe = value;
        }

        public EnumPflegestufe getEnumPflegestufe()
        {
            return enumPflegestufe;
        }

        public EnumPflegestufe EnumPflegestufe
        {
            get { return enumPflegestufe; }
            set { this.enumPflegestufe = value; }
        }
    }
}
