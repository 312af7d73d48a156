/*
 * Holds the detail expenses of one cost block, stored as a map from expense kind to Ausgabe, and
 * adds up their monthly averages. Clone builds a new instance and gives it a clone of the map made
 * by CloneableMapJN.
 */
using System;
using Common_Base.Application;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Enums;

namespace Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Types {
    [Serializable]
    public class Detailkosten : ICloneable {
        private IMapJN<Ausgabenart, Ausgabe> ausgaben;

        public Detailkosten() {
            ausgaben = new CloneableMapJN<Ausgabenart, Ausgabe>();
        }

        public void setAusgaben(IMapJN<Ausgabenart, Ausgabe> value) {
            this.ausgaben = value;
        }

        public IMapJN<Ausgabenart, Ausgabe> getAusgaben() {
            return ausgaben;
        }

        /// <summary>
        /// Adds each item's monthly average. An empty map gives 0.
        /// </summary>
        public decimal getSummeAusgabenProMonat() {
            decimal summe = 0.0m;
            foreach (Ausgabe ausgabe in getAusgaben().getValues()) {
                summe += ausgabe.getBetragGesamtProMonat();
            }
            return summe;
        }

        public object Clone() {
            Detailkosten clone = new Detailkosten();
            // The stored map must be a CloneableMapJN. If setAusgaben stored another IMapJN type,
            // this cast throws InvalidCastException.
            IMapJN<Ausgabenart, Ausgabe> cloneAusgaben = (IMapJN<Ausgabenart, Ausgabe>)((CloneableMapJN<Ausgabenart, Ausgabe>)ausgaben).Clone();
            clone.setAusgaben(cloneAusgaben);
            return clone;
        }

        public Detailkosten clone() {
            return (Detailkosten)Clone();
        }

        /// <summary>
        /// Relies on the same cast as Clone, so it fails for a map that is not a CloneableMapJN.
        /// </summary>
        public CloneableMapJN<Ausgabenart, Ausgabe> Ausgaben {
            get {
                return (CloneableMapJN<Ausgabenart, Ausgabe>)ausgaben;
            }
            set {
                ausgaben = value;
            }
        }
    }
}
