/*
 * Holds a questionnaire question with its ID, text, group text and a list of AntwortAnlegertyp
 * answers that callers fill through getAntworten.
 */
namespace Common_Core.Util.Fragen {
    using EvraRia.Collection.Interfaces;
    using EvraRia.Collection;

    public class FrageAnlegertyp {
        /// <summary>
        /// readonly fixes only the reference; getAntworten returns this list itself, so answers are
        /// added to it directly.
        /// </summary>
        private readonly IListJN<AntwortAnlegertyp> antworten = new ListJN<AntwortAnlegertyp>();
        private int frageID = -1;
        private string frageText = string.Empty;
        private string groupText = string.Empty;

        /// <summary>
        /// A linear search returns the first answer with the given ID, or null when none matches;
        /// with duplicate IDs the later answers are never found, and -1 matches an answer whose ID
        /// was never set.
        /// </summary>
        public AntwortAnlegertyp getAntwort(int antwortId) {
            foreach (AntwortAnlegertyp answer in antworten) {
                if (answer.getAntwortID() == antwortId) {
                    return answer;
                }
            }
            return null;
        }

        public IListJN<AntwortAnlegertyp> getAntworten() {
            return antworten;
        }

        public int getFrageID() {
            return frageID;
        }

        public string getFrageText() {
            return frageText;
        }

        public string getGroupText() {
            return groupText;
        }

        public void setFrageID(int value) {
            frageID = value;
        }

        public void setFrageText(string value) {
            frageText = value;
        }

        public void setGroupText(string value) {
            groupText = value;
        }
    }
}
