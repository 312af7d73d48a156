/*
 * Holds the settings that apply across all customers: designations, BU rules, returns and a
 * version string, each reachable through paired get/set methods and a property. The constructor
 * creates default objects, so the three stay non-null unless a setter stores null. Change
 * notification uses a static event shared by every instance, and registerDataChangedEvent keeps at
 * most one handler on it.
 */
using System;
using Common_Core.Model.Basisdaten;
using Common_Base.Delegates;
using Common_Base.Observer;

namespace Common_Core.Model.Einstellungen {
    public class AllgemeingueltigeEinstellungen : ObservableDataObject {
        public AllgemeingueltigeEinstellungen()
        {
            bezeichnungen = new Bezeichnungen();
            buregeln = new BURegeln();
            renditen = new Renditen();
        }

        private Bezeichnungen bezeichnungen;
        private BURegeln buregeln;
        private Renditen renditen;
        private string version;

        public static event DataChanged DataChangedEvent;

        public static bool isDataChangedEventNULL() {
            return DataChangedEvent == null;
        }

        public static void registerDataChangedEvent(DataChanged dataChanged) {
            // Clearing first means each registration replaces any earlier handler, so the check
            // below is always true and at most one handler stays subscribed.
            DataChangedEvent = null;
            if (isDataChangedEventNULL()) {
                DataChangedEvent += dataChanged;
            }
        }

        public static void deregisterDataChangedEvent(DataChanged dataChanged) {
            // Removes the handler once per copy in the invocation list. The loop stops when the
            // event becomes null or when a removal returns the same delegate, which means the
            // handler was not present.
            while (!isDataChangedEventNULL()) {
                DataChanged vorher = DataChangedEvent;
                DataChangedEvent -= dataChanged;
                if (ReferenceEquals(vorher, DataChangedEvent)) {
                    break;
                }
            }
        }

        public void setVersion(string value) {
            version = value;
        }

        public string getVersion() {
            return version;
        }

        public string Version {
            get { return getVersion(); }
            set { setVersion(value); }
        }

        public void setBezeichnungen(Bezeichnungen value) {
            bezeichnungen = value;
        }

        public Bezeichnungen getBezeichnungen() {
            return bezeichnungen;
        }

        public Bezeichnungen Bezeichnungen {
            get { return bezeichnungen; }
            set { bezeichnungen = value; }
        }

        public void setBURegeln(BURegeln value) {
            buregeln = value;
        }

        public BURegeln getBURegeln() {
            return buregeln;
        }

        public BURegeln BURegeln {
            get { return buregeln; }
            set { buregeln = value; }
        }

        public void setRenditen(Renditen value) {
            renditen = value;
        }

        public Renditen getRenditen() {
            return renditen;
        }

        public Renditen Renditen {
            get { return renditen; }
            set { renditen = value; }
        }

        public void doDataChangedEvent()
        {
            // The event is static, so calling this on any instance notifies the one handler shared
            // by all instances.
            if (DataChangedEvent != null)
            {
                DataChangedEvent();
            }
        }
    }
}
