using System;
using System.Xml.Serialization;
using EvraRia.Util;

namespace Common_Base.Enums
{
    /// <summary>
    /// Die Klasse stellt Informationen zu einem Enumerationswert,
    /// den diese repräsentiert mit einem Objekt dar. Dieses Objekt
    /// wird nicht hart mittels OrdinalPosition identifiziert,
    /// sondern ist dank der Eigenschaften Name und Type, mit denen
    /// man Type und Name des enum konkretisieren kann, bei Kooperermen benutzbar.
    /// </summary>
    public class EnumTextPair
    {
        private string type;
        private string name;
        private string text;

        protected EnumTextPair() { }

        /// <summary>
        /// Main Constructor. In ihm kann man die erwartete Ausgabe für
        /// das Label setzen.
        /// </summary>
        /// <param name="type">Type des enums z.B. "Versorgungsweg".</param>
        /// <param name="name">Name der enumeration z.B."RieterFamilie".</param>
        /// <param name="text">Text, welcher das Label später ausgeben soll, z.B."Riester-Rente für Familien".</param>
        public EnumTextPair(string type, string name, string text)
        {
            this.type = type;
            this.name = name;
            this.text = text;
        }
        ///<summary>
        /// Ruft den Namen der enumeration ab.
        /// </summary>
        ///<returns>Name</returns>
        public string getName() { return this.name; }

        ///<summary>
        /// Setzt den Namen der enumeration.
        /// </summary>
        ///<param name="value">Name der enumeration als String</param>
        public void setName(string value) { this.name = value; }

        ///<summary>
        /// Ruft den Text ab, welcher später im Formular das Label ersetzen soll.
        /// </summary>
        ///<returns>Text, welcher das Label ersetzen soll.</returns>
        public string getText() { return this.text; }

        ///<summary>
        /// Setzt den Text, welcher später im Formulare das Label ersetzen soll.
        /// </summary>
        ///<param name="value">Text, welcher das Label ersetzen soll.</param>
        public void setText(string value) { this.text = value; }

        ///<summary>
        /// Ruft den Type des enums, den man mit diesem Objekt
        /// beschreibt ab.
        /// </summary>
        ///<returns>Type des enums</returns>
        public string getType() { return this.type; }

        ///<summary>
        /// Setzt den Typ des enums.
        /// </summary>
        ///<param name="value">Typ des enums</param>
        public void setType(string value) { this.type = value; }

        [XmlAttribute]
        public string Type { get { return this.type; } set { this.type = value; } }
        [XmlAttribute]
        public string Name { get { return this.name; } set { this.name = value; } }
        [XmlAttribute]
        public string Text { get { return this.text; } set { this.text = value; } }

        public override int GetHashCode()
        {
            if (this.getType() == null && this.getName() == null)
                return base.GetHashCode();

            return ((this.getType() == null ? 0 : this.getType().GetHashCode()) + (this.getName() == null ? 0 : this.getName().GetHashCode())) * 31;
        }

        public override bool Equals(object obj)
        {
            if (obj == null)
            {
                return false;
            }
            else if (obj == this)
            {
                return true;
            }
            else if (obj is EnumTextPair)
            {
                EnumTextPair et = (EnumTextPair)obj;
                return StringUtilJN.equals(this.getName(), et.getName()) && StringUtilJN.equals(this.getType(), et.getType());
            }
            else
            {
                return false;
            }
        }
    }
}
