/*
 * Holds one NettoaufwandBerechnung setting and a flag that records whether that setting has
 * changed. The get/set methods and the properties read and write the same two fields, so the
 * property setter raises the flag just as the method does. A value change only ever sets the flag
 * to true, and it stays set until a caller passes false to setNettoaufwandBerechnungChanged.
 */
using System;
using Common_Base_Calc.Types.Enums;

namespace Common_Core.Model.Basisdaten {
    [Serializable]
    public class NettoaufwandParameter : ICloneable {
        private NettoaufwandBerechnung nettoaufwandBerechnung;
        private bool nettoaufwandBerechnungChanged;

        public void setNettoaufwandBerechnung(NettoaufwandBerechnung value) {
            NettoaufwandBerechnung oldValue = nettoaufwandBerechnung;
            nettoaufwandBerechnung = value;
            // Compares the new value with the previous one, so assigning the value already held
            // leaves the flag as it was.
            if (!oldValue.Equals(nettoaufwandBerechnung)) {
                setNettoaufwandBerechnungChanged(true);
            }
        }

        public NettoaufwandBerechnung getNettoaufwandBerechnung() {
            return nettoaufwandBerechnung;
        }

        public void setNettoaufwandBerechnungChanged(bool value) {
            nettoaufwandBerechnungChanged = value;
        }

        public bool isNettoaufwandBerechnungChanged() {
            return nettoaufwandBerechnungChanged;
        }

        public object Clone() {
            NettoaufwandParameter clone = new NettoaufwandParameter();
            clone.setNettoaufwandBerechnung(this.getNettoaufwandBerechnung());
            // This must run after the value is copied, because copying the value may already have
            // set the clone's flag to true. This line then overwrites that flag with the source's
            // flag.
            clone.setNettoaufwandBerechnungChanged(this.isNettoaufwandBerechnungChanged());
            return clone;
        }

        public NettoaufwandBerechnung NettoaufwandBerechnung {
            get {
                return getNettoaufwandBerechnung();
            }
            set {
                setNettoaufwandBerechnung(value);
            }
        }
        public bool NettoaufwandBerechnungChanged {
            get {
                return isNettoaufwandBerechnungChanged();
            }
            set {
                setNettoaufwandBerechnungChanged(value);
            }
        }
    }
}
