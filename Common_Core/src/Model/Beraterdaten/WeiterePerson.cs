/*
 * Stores the first and last name of an additional person, both starting as empty strings. They are
 * reached through set/get methods and through properties over the same fields. Clone delegates to
 * ObjectUtilsJN.shallowCopy.
 */
using EvraRia.Util;
using System;

namespace Common_Core.Model.Beraterdaten
{
    [Serializable]
    public class WeiterePerson : System.ICloneable
    {
        #region felder

        private string vorname = string.Empty;

        private string name = string.Empty;

        #endregion

        #region getter und setter

        public void setVorname(string value)
        {
            this.vorname = value;
        }

        public string getVorname()
        {
            return this.vorname;
        }

        public void setName(string value)
        {
            this.name = value;
        }

        public string getName()
        {
            return this.name;
        }

        #endregion

        /// <summary>
        /// Both fields are immutable strings, so a member-wise copy still leaves the two objects
        /// independent of each other.
        /// </summary>
        public System.Object Clone()
        {
            return ObjectUtilsJN.shallowCopy(this);
        }

        #region properties

        public string Vorname
        {
            get
            {
                return vorname;
            }
            set
            {
                vorname = value;
            }
        }

        public string Name
        {
            get
            {
                return name;
            }
            set
            {
                name = value;
            }
        }

        #endregion properties

    }
}
