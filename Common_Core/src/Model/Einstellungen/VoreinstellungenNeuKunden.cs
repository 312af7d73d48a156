/*
 * Holds the defaults applied when a new customer is created: general data, returns, asset
 * allocation, WohnRiester parameters, net-expense parameters and a version string. The constructor
 * fills every object field with a new default instance. Setters store the passed reference as is.
 * Every object getter and property returns the result of Clone() on the stored object, cast back
 * to its type, instead of the field itself. Version is a plain string and is returned directly.
 */
using System;
using Common_Core.Model.Basisdaten;
using Common_Core.Model.Basisdaten.AssetAllocations;

namespace Common_Core.Model.Einstellungen {
    /**
* Beinhaltet alle Voreinstellungen, die bei Anlage eines neuen Kunden vorgegeben werden
*/

    public class VoreinstellungenNeuKunden {
        public VoreinstellungenNeuKunden()
        {
            allgemeineDaten = new AllgemeineDaten();
            renditen = new Renditen();
            assetAllocation = new AssetAllocation();
            // These two fields go through their setters while the others are assigned directly;
            // both ways just store the reference.
            setWohnRiester(new WohnRiesterParameter());
            setNettoaufwand(new NettoaufwandParameter());
        }

        private AllgemeineDaten allgemeineDaten;
        private Renditen renditen;
        private AssetAllocation assetAllocation;
        private WohnRiesterParameter wohnRiester;
        private NettoaufwandParameter nettoaufwand;
        private string version;

        public void setAllgemeineDaten(AllgemeineDaten value) {
            allgemeineDaten = value;
        }

        public AllgemeineDaten getAllgemeineDaten(){
            // Clone() is called on the stored object, so after setAllgemeineDaten(null) this
            // getter and its property throw NullReferenceException. The same holds for every other
            // cloned getter.
            return (AllgemeineDaten) allgemeineDaten.Clone();
        }

        public AllgemeineDaten AllgemeineDaten
        {
            // Each read of the property calls Clone() again, so two reads yield two separate
            // Clone() results.
            get { return getAllgemeineDaten(); }
            set { setAllgemeineDaten(value); }
        }

        public void setRenditen(Renditen value) {
            renditen = value;
        }

        public Renditen getRenditen() {
            return (Renditen) renditen.Clone();
        }

        public Renditen Renditen
        {
            get { return getRenditen(); }
            set { setRenditen(value); }
        }

        public void setAssetAllocation(AssetAllocation value) {
            assetAllocation = value;
        }

        public AssetAllocation getAssetAllocation() {
            return (AssetAllocation) assetAllocation.Clone();
        }

        public AssetAllocation AssetAllocation
        {
            get { return getAssetAllocation(); }
            set { setAssetAllocation(value); }
        }

        public void setWohnRiester(WohnRiesterParameter value) {
            wohnRiester = value;
        }

        public WohnRiesterParameter getWohnRiester() {
            return (WohnRiesterParameter) wohnRiester.Clone();
        }

        public WohnRiesterParameter WohnRiester
        {
            get { return getWohnRiester(); }
            set { setWohnRiester(value); }
        }

        public void setVersion(string value) {
            version = value;
        }

        public string getVersion() {
            return version;
        }

        public string Version
        {
            get { return getVersion(); }
            set { setVersion(value); }
        }
        public void setNettoaufwand(NettoaufwandParameter value) {
            nettoaufwand = value;
        }

        public NettoaufwandParameter getNettoaufwand() {
            return (NettoaufwandParameter)nettoaufwand.Clone();
        }

        public NettoaufwandParameter Nettoaufwand
        {
            get { return getNettoaufwand(); }
            set { setNettoaufwand(value); }
        }
    }
}
