/*
 * Keeps seven editable advice texts about disability-insurance contracts, each starting with a
 * built-in German default. The texts are read and written through get/set pairs or through
 * properties over the same fields. Clone copies all seven texts into a new instance.
 */
using System;

namespace Common_Core.Model.Basisdaten
{
    /// <summary>
    /// [Serializable] marks the class for .NET runtime serialization, which stores the current
    /// texts and not only the defaults.
    /// </summary>
    [Serializable]
    public class BURegeln : ICloneable
    {
        public BURegeln() { }

        #region Variablen
        /// <summary>
        /// Field initializers run on every construction, so each new instance, including the one
        /// Clone creates, starts with these defaults until a setter overwrites them. No setter
        /// checks for null or empty text.
        /// </summary>
        private string regel1 = "Vereinbaren Sie im Versicherungsvertrag einen 'Verzicht auf abstrakte Verweisung'. Dadurch können Sie nicht auf andere Tätigkeiten verwiesen werden.";
        private string regel2 = "Verschweigen Sie keine Vorerkrankungen. Falsche oder fehlende Informationen könnten Sie den Versicherungsschutz kosten.";
        private string regel3 = "Schließen Sie die Berufsunfähigkeitsversicherung möglichst in jungen Jahren ab und vereinbaren Sie die Versicherungsdauer möglichst bis zum Rentenbeginn. Dadurch profitieren Sie von niedrigen Beitragszahlungen und besseren Vertragsbedingungen.";
        private string regel4 = "Vereinbaren Sie möglichst eine Beitragsverrechnung der Überschussbeteiligung. Die von der Versicherung erzielten Überschüsse wirken sich dann beitragsmindernd aus.";
        private string regel5 = "Achten Sie auf eine Dynamik oder eine Nachversicherungsklausel im Vertrag, um eine nachträgliche Anpassung der Beitragszahlungen zu gewährleisten.";
        private string regel6 = "Berücksichtigen Sie bei der Ermittlung der notwendigen Rentenhöhe eventuelle Mehrausgaben für medizinische Behandlung und Versorgung.";
        private string regel7 = "Verpflichten Sie die Versicherungsgesellschaft, Rentenzahlungen sofort nach Eintritt der Berufsunfähigkeit ohne eine Wartezeit zu leisten. Damit werden längere finanzielle Ausfälle vermieden. Alternativ kann eine rückwirkende Zahlung der BU-Renten vereinbart werden.";
        #endregion Variablen

        #region Setter und Getter
        public void setRegel1(string value) { regel1 = value; }
        public string getRegel1() { return regel1; }
        public void setRegel2(string value) { regel2 = value; }
        public string getRegel2() { return regel2; }
        public void setRegel3(string value) { regel3 = value; }
        public string getRegel3() { return regel3; }
        public void setRegel4(string value) { regel4 = value; }
        public string getRegel4() { return regel4; }
        public void setRegel5(string value) { regel5 = value; }
        public string getRegel5() { return regel5; }
        public void setRegel6(string value) { regel6 = value; }
        public string getRegel6() { return regel6; }
        public void setRegel7(string value) { regel7 = value; }
        public string getRegel7() { return regel7; }
        #endregion Setter und Getter

        /// <summary>
        /// Copies each rule by reference. Because .NET strings are immutable, a later setter call
        /// on the copy or on the original replaces a reference and never changes the other object.
        /// </summary>
        public object Clone()
        {
            var res = new BURegeln();

            res.setRegel1(this.getRegel1());
            res.setRegel2(this.getRegel2());
            res.setRegel3(this.getRegel3());
            res.setRegel4(this.getRegel4());
            res.setRegel5(this.getRegel5());
            res.setRegel6(this.getRegel6());
            res.setRegel7(this.getRegel7());

            return res;
        }

        // Properties
        public string Regel1 { get { return regel1; } set { regel1 = value; } }
        /// <summary>
        /// The properties and the get/set methods share backing fields, so a write through Regel2
        /// is returned by getRegel2 and the reverse.
        /// </summary>
        public string Regel2 { get { return regel2; } set { regel2 = value; } }
        public string Regel3 { get { return regel3; } set { regel3 = value; } }
        public string Regel4 { get { return regel4; } set { regel4 = value; } }
        public string Regel5 { get { return regel5; } set { regel5 = value; } }
        public string Regel6 { get { return regel6; } set { regel6 = value; } }
        public string Regel7 { get { return regel7; } set { regel7 = value; } }
    }
}
