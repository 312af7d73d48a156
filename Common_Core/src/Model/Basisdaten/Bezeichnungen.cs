/*
 * Stores display labels for five investment classes, with three texts per class: the strategy
 * name, its chances and its risks, each with a German default. Classes are numbered 1 to 5. The
 * default wording runs from konservativ with very low risk to chancenorientiert with very high
 * possible losses. Access is through set/get pairs or through properties over the same fields, and
 * Clone moves all fifteen values to a new instance.
 */
using System;

namespace Common_Core.Model.Basisdaten
{
    /// <summary>
    /// [Serializable] marks the class for .NET runtime serialization, which stores the current
    /// labels.
    /// </summary>
    [Serializable]
    public class Bezeichnungen : ICloneable
    {
        public Bezeichnungen() { }

        #region Variablen
        //Beschreibungen KlasseN
        private string klasse1Anlagestrategie = "konservativ";
        /// <summary>
        /// The defaults form five groups of Anlagestrategie, Chancen and Risiken. A caller showing
        /// class N has to read all three with the same N, since only the member names link them.
        /// </summary>
        private string klasse1Chancen = "sichere, aber dafür geringe Erträge";
        private string klasse1Risiken = "sehr gering";
        private string klasse2Anlagestrategie = "sicherheitsorientiert";
        private string klasse2Chancen = "relativ sichere Erträge";
        private string klasse2Risiken = "gering";
        private string klasse3Anlagestrategie = "ertragsorientiert";
        private string klasse3Chancen = "höhere Erträge";
        private string klasse3Risiken = "Verluste möglich";
        private string klasse4Anlagestrategie = "wachstumsorientiert";
        private string klasse4Chancen = "hohe Erträge und Kursgewinne möglich";
        private string klasse4Risiken = "überdurchschnittliche Kursrisiken";
        private string klasse5Anlagestrategie = "chancenorientiert";
        private string klasse5Chancen = "sehr hohe Erträge und Kursgewinne möglich";
        private string klasse5Risiken = "sehr hohe Kursrisiken und somit sehr hohe Verluste möglich";
        #endregion Variablen

        //Setter und Getter
        public void setKlasse1Anlagestrategie(string value) { klasse1Anlagestrategie = value; }
        /// <summary>
        /// Every setter assigns without validation, so null or an empty string is stored as given
        /// and returned unchanged by the getter and the property.
        /// </summary>
        public string getKlasse1Anlagestrategie() { return klasse1Anlagestrategie; }
        public void setKlasse1Chancen(string value) { klasse1Chancen = value; }
        public string getKlasse1Chancen() { return klasse1Chancen; }
        public void setKlasse1Risiken(string value) { klasse1Risiken = value; }
        public string getKlasse1Risiken() { return klasse1Risiken; }
        public void setKlasse2Anlagestrategie(string value) { klasse2Anlagestrategie = value; }
        public string getKlasse2Anlagestrategie() { return klasse2Anlagestrategie; }
        public void setKlasse2Chancen(string value) { klasse2Chancen = value; }
        public string getKlasse2Chancen() { return klasse2Chancen; }
        public void setKlasse2Risiken(string value) { klasse2Risiken = value; }
        public string getKlasse2Risiken() { return klasse2Risiken; }
        public void setKlasse3Anlagestrategie(string value) { klasse3Anlagestrategie = value; }
        public string getKlasse3Anlagestrategie() { return klasse3Anlagestrategie; }
        public void setKlasse3Chancen(string value) { klasse3Chancen = value; }
        public string getKlasse3Chancen() { return klasse3Chancen; }
        public void setKlasse3Risiken(string value) { klasse3Risiken = value; }
        public string getKlasse3Risiken() { return klasse3Risiken; }
        public void setKlasse4Anlagestrategie(string value) { klasse4Anlagestrategie = value; }
        public string getKlasse4Anlagestrategie() { return klasse4Anlagestrategie; }
        public void setKlasse4Chancen(string value) { klasse4Chancen = value; }
        public string getKlasse4Chancen() { return klasse4Chancen; }
        public void setKlasse4Risiken(string value) { klasse4Risiken = value; }
        public string getKlasse4Risiken() { return klasse4Risiken; }
        public void setKlasse5Anlagestrategie(string value) { klasse5Anlagestrategie = value; }
        public string getKlasse5Anlagestrategie() { return klasse5Anlagestrategie; }
        public void setKlasse5Chancen(string value) { klasse5Chancen = value; }
        public string getKlasse5Chancen() { return klasse5Chancen; }
        public void setKlasse5Risiken(string value) { klasse5Risiken = value; }
        public string getKlasse5Risiken() { return klasse5Risiken; }

        /// <summary>
        /// The new instance starts with the default texts, and then all fifteen fields are
        /// overwritten with this instance's current values. A field left out here would keep its
        /// default in the clone.
        /// </summary>
        public object Clone()
        {
            var res = new Bezeichnungen();

            // Strings are immutable, so copying the references gives independent values: setting a
            // label on the clone leaves the source unchanged.
            res.setKlasse1Anlagestrategie(this.getKlasse1Anlagestrategie());
            res.setKlasse1Chancen(this.getKlasse1Chancen());
            res.setKlasse1Risiken(this.getKlasse1Risiken());
            res.setKlasse2Anlagestrategie(this.getKlasse2Anlagestrategie());
            res.setKlasse2Chancen(this.getKlasse2Chancen());
            res.setKlasse2Risiken(this.getKlasse2Risiken());
            res.setKlasse3Anlagestrategie(this.getKlasse3Anlagestrategie());
            res.setKlasse3Chancen(this.getKlasse3Chancen());
            res.setKlasse3Risiken(this.getKlasse3Risiken());
            res.setKlasse4Anlagestrategie(this.getKlasse4Anlagestrategie());
            res.setKlasse4Chancen(this.getKlasse4Chancen());
            res.setKlasse4Risiken(this.getKlasse4Risiken());
            res.setKlasse5Anlagestrategie(this.getKlasse5Anlagestrategie());
            res.setKlasse5Chancen(this.getKlasse5Chancen());
            res.setKlasse5Risiken(this.getKlasse5Risiken());

            return res;
        }

        // Properties
        public string Klasse1Anlagestrategie { get { return klasse1Anlagestrategie; } set { klasse1Anlagestrategie = value; } }
        /// <summary>
        /// Properties wrap the same fields as the methods above, so a write through Klasse1Chancen
        /// is visible through getKlasse1Chancen and the reverse.
        /// </summary>
        public string Klasse1Chancen { get { return klasse1Chancen; } set { klasse1Chancen = value; } }
        public string Klasse1Risiken { get { return klasse1Risiken; } set { klasse1Risiken = value; } }
        public string Klasse2Anlagestrategie { get { return klasse2Anlagestrategie; } set { klasse2Anlagestrategie = value; } }
        public string Klasse2Chancen { get { return klasse2Chancen; } set { klasse2Chancen = value; } }
        public string Klasse2Risiken { get { return klasse2Risiken; } set { klasse2Risiken = value; } }
        public string Klasse3Anlagestrategie { get { return klasse3Anlagestrategie; } set { klasse3Anlagestrategie = value; } }
        public string Klasse3Chancen { get { return klasse3Chancen; } set { klasse3Chancen = value; } }
        public string Klasse3Risiken { get { return klasse3Risiken; } set { klasse3Risiken = value; } }
        public string Klasse4Anlagestrategie { get { return klasse4Anlagestrategie; } set { klasse4Anlagestrategie = value; } }
        public string Klasse4Chancen { get { return klasse4Chancen; } set { klasse4Chancen = value; } }
        public string Klasse4Risiken { get { return klasse4Risiken; } set { klasse4Risiken = value; } }
        public string Klasse5Anlagestrategie { get { return klasse5Anlagestrategie; } set { klasse5Anlagestrategie = value; } }
        public string Klasse5Chancen { get { return klasse5Chancen; } set { klasse5Chancen = value; } }
        public string Klasse5Risiken { get { return klasse5Risiken; } set { klasse5Risiken = value; } }
    }
}
