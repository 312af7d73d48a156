/*
 * Holds two professional contact records that are filled with fixed firm, person, address and
 * contact values when an instance is built. The constructor creates both records before filling
 * them, because the fill method writes into each record's existing address and contact objects.
 * Setters and properties replace a whole record reference. Clone builds a new instance, which
 * first receives the defaults, and then replaces both records with clones of the current ones. The
 * copy therefore reflects the present data, not the defaults.
 */
using Common_Base_Calc.Exceptions;
using Common_Base_Calc.Types.Enums;
using System;

namespace Common_Core.Model.Beraterdaten
{
    [Serializable]
    public class Ombudsleute : System.ICloneable
    {
        #region felder

        private Berufstaetiger ersterOmbuds;

        private Berufstaetiger zweiterOmbuds;

        #endregion

        /// <summary>
        /// The order is required: fillDefaultOmbuds dereferences both fields and their
        /// getAdresse/getKontaktdaten objects, so both fields must be assigned first.
        /// </summary>
        public Ombudsleute()
        {
            this.ersterOmbuds = new Berufstaetiger();
            this.zweiterOmbuds = new Berufstaetiger();

            this.fillDefaultOmbuds();
        }

        #region getter und setter

        public void setErsterOmbuds(Berufstaetiger value)
        {
            this.ersterOmbuds = value;
        }

        public Berufstaetiger getErsterOmbuds()
        {
            return this.ersterOmbuds;
        }

        public void setZweiterOmbuds(Berufstaetiger value)
        {
            this.zweiterOmbuds = value;
        }

        public Berufstaetiger getZweiterOmbuds()
        {
            return this.zweiterOmbuds;
        }

        #endregion

        #region speziellerMethoden

        /// <summary>
        /// Overwrites firm, salutation, title, names, address and contact fields of both records.
        /// Calling it again after edits discards the edits to every field it touches. Some fields
        /// are set to empty strings rather than left alone: the title, street and house number of
        /// the second record, and the second phone of both. Those fields are cleared even if a
        /// caller had filled them.
        /// </summary>
        public void fillDefaultOmbuds()
        {
            //Ombudsfirma: Versicherungsombudsmann e.V.
            this.ersterOmbuds.setFirma("Versicherungsombudsmann e.V.");
            this.ersterOmbuds.setAnrede(Anrede.HERR);
            this.ersterOmbuds.setTitel("Dr. h.c.");
            this.ersterOmbuds.setVorname("Karl");
            this.ersterOmbuds.setName("Beispielmann");
            this.ersterOmbuds.getAdresse().setStrasse("Leipziger Str.");
            this.ersterOmbuds.getAdresse().setHausnummer("121");
            this.ersterOmbuds.getAdresse().setPostfach("08 06 32");
            this.ersterOmbuds.getAdresse().setPlz("10006");
            this.ersterOmbuds.getAdresse().setOrt("Berlin");
            this.ersterOmbuds.getKontaktdaten().setTelefon1("0800-3696000");
            this.ersterOmbuds.getKontaktdaten().setFax("0800-3699000");
            this.ersterOmbuds.getKontaktdaten().setTelefon2(string.Empty);
            this.ersterOmbuds.getKontaktdaten().setEmail("beschwerde@versicherungsombudsmann.de");

            //Ombudsfirma: PKV-Ombudsmann
            this.zweiterOmbuds.setFirma("Ombudsmann Private Kranken- und Pflegeversicherung");
            this.zweiterOmbuds.setAnrede(Anrede.HERR);
            this.zweiterOmbuds.setTitel(string.Empty);
            this.zweiterOmbuds.setVorname("Otto");
            this.zweiterOmbuds.setName("Mustermann");
            this.zweiterOmbuds.getAdresse().setStrasse(string.Empty);
            this.zweiterOmbuds.getAdresse().setHausnummer(string.Empty);
            this.zweiterOmbuds.getAdresse().setPostfach("06 02 22");
            this.zweiterOmbuds.getAdresse().setPlz("10052");
            this.zweiterOmbuds.getAdresse().setOrt("Berlin");
            this.zweiterOmbuds.getKontaktdaten().setTelefon1("0800 - 25 50 44 4 (kostenfrei aus deutschen Telefonnetzen)");
            this.zweiterOmbuds.getKontaktdaten().setFax("0 30 – 20 45 89 31");
            this.zweiterOmbuds.getKontaktdaten().setTelefon2(string.Empty);
            this.zweiterOmbuds.getKontaktdaten().setEmail("ombudsmann@pkv-ombudsmann.de");
        }

        #endregion

        /// <summary>
        /// The defaults that the new instance's constructor writes are discarded right away. The
        /// copy holds whatever Berufstaetiger.Clone returns for each current record, not the
        /// source's references.
        /// </summary>
        public System.Object Clone()
        {
            Ombudsleute oml = new Ombudsleute();

            oml.setErsterOmbuds((Berufstaetiger)this.getErsterOmbuds().Clone());
            oml.setZweiterOmbuds((Berufstaetiger)this.getZweiterOmbuds().Clone());

            return oml;
        }

        #region properties

        /// <summary>
        /// Reads and writes the same field as setErsterOmbuds/getErsterOmbuds.
        /// </summary>
        public Berufstaetiger ErsterOmbuds
        {
            get
            {
                return ersterOmbuds;
            }
            set
            {
                ersterOmbuds = value;
            }
        }

        /// <summary>
        /// Reads and writes the same field as setZweiterOmbuds/getZweiterOmbuds.
        /// </summary>
        public Berufstaetiger ZweiterOmbuds
        {
            get
            {
                return zweiterOmbuds;
            }
            set
            {
                zweiterOmbuds = value;
            }
        }

        #endregion properties
    }
}
