/*
 * Holds one answer option of a questionnaire question: its ID, its text and its score.
 */
namespace Common_Core.Util.Fragen {
    public class AntwortAnlegertyp {
        /// <summary>
        /// The ID starts at -1, the text empty and the score 0 until the setters run;
        /// FrageAnlegertyp.getAntwort looks answers up by this ID.
        /// </summary>
        private int antwortID = -1;
        private string antwortText = string.Empty;
        private int punktzahl;

        public int getAntwortID() {
            return antwortID;
        }

        public string getAntwortText() {
            return antwortText;
        }

        public int getPunktzahl() {
            return punktzahl;
        }

        public void setAntwortID(int value) {
            antwortID = value;
        }

        public void setAntwortText(string value) {
            antwortText = value;
        }

        public void setPunktzahl(int value) {
            punktzahl = value;
        }
    }
}
