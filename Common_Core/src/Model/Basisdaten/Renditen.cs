/*
 * Bundles a RentenprodukteParameter and a KapitalprodukteParameter, and the constructor creates
 * both, so neither is null on a new instance. The get/set methods and the properties share the two
 * fields. Clone builds a new Renditen whose two parts are the objects returned by each part's own
 * Clone.
 */
using System;
using Common_Core.Model.Basisdaten;

namespace Common_Core.Model.Basisdaten {
    [Serializable]
    public class Renditen : ICloneable {
        private RentenprodukteParameter rentenprodukteParameter;
        private KapitalprodukteParameter kapitalprodukteParameter;
        
        public Renditen() {
            rentenprodukteParameter = new RentenprodukteParameter();
            kapitalprodukteParameter = new KapitalprodukteParameter();
        }

        /** Properties **/
        public void setRentenprodukteParameter(RentenprodukteParameter value) {
            rentenprodukteParameter = value;
        }

        public RentenprodukteParameter getRentenprodukteParameter() {
            return rentenprodukteParameter;
        }

        public void setKapitalprodukteParameter(KapitalprodukteParameter value) {
            kapitalprodukteParameter = value;
        }

        public KapitalprodukteParameter getKapitalprodukteParameter() {
            return kapitalprodukteParameter;
        }

        public object Clone() {
            // The fresh parameter objects from the clone's constructor are replaced right away. If
            // either part of the source was set to null, its Clone call throws
            // NullReferenceException.
            Renditen clone = new Renditen();
            clone.setRentenprodukteParameter((RentenprodukteParameter)this.getRentenprodukteParameter().Clone());
            clone.setKapitalprodukteParameter((KapitalprodukteParameter)this.getKapitalprodukteParameter().Clone());
            return clone;
        }

        public RentenprodukteParameter RentenprodukteParameter {
            get {
                return rentenprodukteParameter;
            }
            set {
                rentenprodukteParameter = value;
            }
        }
        public KapitalprodukteParameter KapitalprodukteParameter {
            get {
                return kapitalprodukteParameter;
            }
            set {
                kapitalprodukteParameter = value;
            }
        }
    }
}
