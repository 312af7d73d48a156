/*
 * Holds one applicant of a scenario: a VIPA role, a pension type, and optional salutation, surname
 * and first name. When no surname is stored, the three text getters derive their result instead of
 * returning the stored fields. For five listed pension types the salutation becomes the literal
 * "Firma" and the surname and first name stay the stored values. For every other type the values
 * come from the customer's person for that role, or are empty. The properties delegate to the
 * getter and setter pairs, so property reads get the same derived values.
 */
using System;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen;
using EvraRia.Util;

namespace Common_Core.Model.SzenarioDaten
{
    [Serializable]
    public class Antragsteller : AbstractBaseObject
	{
        /// <summary>
        /// Selects which of the customer's persons the fallback reads from; only VP, or PARTNER
        /// when the customer is married, yields person data.
        /// </summary>
        private VIPA vipa;
        private Rententyp rententyp;
        private String anrede;
        private String name;
        private String vorname;

        public Antragsteller()
		{ }

        /// <summary>
        /// Text fields stay null here, so until setName is called the getters take the derived
        /// path.
        /// </summary>
        public Antragsteller(VIPA vipa1, Rententyp rententyp1)
        {
            vipa = vipa1;
            rententyp = rententyp1;
        }

        public VIPA getVIPA()
        {
            return vipa;
        }

        public void setVIPA(VIPA vipa1)
        {
            vipa = vipa1;
        }

        public Rententyp getRententyp()
        {
            return rententyp;
        }

        public void setRententyp(Rententyp rententyp1)
        {
            rententyp = rententyp1;
        }

        public String getAnrede()
        {
            if (StringUtilJN.isNullOrEmpty(name))
            {
                // This set of five pension types is repeated in getName and getVorname, so a
                // change to it must be made in all three places.
                if (rententyp == Rententyp.BETRIEBSRENTE || rententyp == Rententyp.RIESTER_ANWARTSCHAFT || rententyp == Rententyp.RVALT ||
                    rententyp == Rententyp.RENTE_BEAMTE || rententyp == Rententyp.RIESTERRENTE)
                {
                    return "Firma";
                }
                // VP always qualifies, but PARTNER only does while the customer is married; any
                // other role, or an unmarried PARTNER, ends in string.Empty.
                if ((getKunde().isVerheiratet() && vipa == VIPA.PARTNER) || vipa == VIPA.VP)
                {
                    // The person's salutation is an enum value, turned into its display text
                    // through EnumTextPairProvider.
                    return EnumTextPairProvider.getEnumTextPair(getKunde().getPerson(vipa).getAnrede()).getText();
                }
                return string.Empty;
            }
            // Once a surname is stored, the stored salutation is returned as is, even when it is
            // null or empty.
            return anrede;
        }

        public void setAnrede(String anrede1)
        {
            anrede = anrede1;
        }

        public String getName()
        {
            // Example: no stored surname, type not in the list, role VP returns the VP person's
            // surname; the same with role PARTNER and an unmarried customer returns an empty
            // string.
            if (StringUtilJN.isNullOrEmpty(name) && rententyp != Rententyp.BETRIEBSRENTE && rententyp != Rententyp.RIESTER_ANWARTSCHAFT && rententyp != Rententyp.RVALT &&
                    rententyp != Rententyp.RENTE_BEAMTE && rententyp != Rententyp.RIESTERRENTE)
            {
                if ((getKunde().isVerheiratet() && vipa == VIPA.PARTNER) || vipa == VIPA.VP)
                {
                    return getKunde().getPerson(vipa).getName();
                }
                return string.Empty;
            }
            return name;
        }

        public void setName(String name1)
        {
            name = name1;
        }

        public String getVorname()
        {
            // Like getName, this branch depends on the stored surname, not on the stored first
            // name.
            if (StringUtilJN.isNullOrEmpty(name) && rententyp != Rententyp.BETRIEBSRENTE && rententyp != Rententyp.RIESTER_ANWARTSCHAFT && rententyp != Rententyp.RVALT
                    && rententyp != Rententyp.RENTE_BEAMTE && rententyp != Rententyp.RIESTERRENTE)
            {
                if ((getKunde().isVerheiratet() && vipa == VIPA.PARTNER) || vipa == VIPA.VP)
                {
                    return getKunde().getPerson(vipa).getVorname();
                }
                return string.Empty;
            }
            return vorname;
        }

        public void setVorname(String vorname1)
        {
            vorname = vorname1;
        }


        #region Properties

        /// <summary>
        /// Reads go through the getters, so property access also returns the derived values.
        /// </summary>
        public VIPA VIPA
        {
            get { return getVIPA(); }
            set { setVIPA(value); }
        }

        public Rententyp Rententyp
        {
            get { return getRententyp(); }
            set { setRententyp(value); }
        }

        public String Anrede
        {
            get { return getAnrede(); }
            set { setAnrede(value); }
        }

        public String Name
        {
            get { return getName(); }
            set { setName(value); }
        }

        public String Vorname
        {
            get { return getVorname(); }
            set { setVorname(value); }
        }

        #endregion

        protected override void cleanUp()
        { }

    }
}
