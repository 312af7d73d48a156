namespace Common_UI.ApplicationImplementation.Base
{
    /// <summary>
    /// Eine Instanz von ValidationErgebnis hält die Informationen über z.B. fehlende Angaben. Wenn in einem abgeleiteten Modul die Informationen auf Grund der Geschäftslogik nicht als
    /// fehlend zu betrachten sind, dann sollte isValid == true gesetzt werden, so dass der Controller des Frameworks nicht unnötigerweise Eingabefehler-Dialoge auslöst.
    /// </summary>
    public class ValidationErgebnis
    {
        /// <summary>
        /// Results start out valid with a default message, so a caller that sets nothing reports no
        /// input error.
        /// </summary>
        private bool isValid = true;
        private string errorMessage = "Bitte füllen Sie alle blau markierten Felder aus!";

        /// <summary>
        /// Setzt den anzuzeigenden Fehler, der an den Anwender mittels einer MessageBox zurückgegeben wird
        /// </summary>
        /// <param name="value">Fehlertext</param>
        public void setErrorMessage(string value)
        {
            errorMessage = value;
        }

        public string getErrorMessage()
        {
            return errorMessage;
        }

        /// <summary>
        /// Diese Methode gibt das aufgetretene Ergebnis zurück
        /// </summary>
        /// <returns></returns>
        public bool IsValid()
        {
            return isValid;
        }

        /// <summary>
        /// Setzt das Ergebnis
        /// </summary>
        /// <param name="value">value</param>
        public void setIsValid(bool value)
        {
            isValid = value;
        }
    }
}
