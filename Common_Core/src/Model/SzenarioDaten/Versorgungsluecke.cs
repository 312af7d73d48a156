/*
 * Holds the pension-gap settings of a scenario: contribution dynamics for pension and capital
 * products, product variant, investment form and selected product, plus flags that other code
 * reads and sets. The setters for dynamics, variant and investment form raise a data-changed event
 * with the old and new value. The capital dynamics setter only sets the dirty flag, and only on a
 * real change. The capital dynamics falls back to the general dynamics until it is set separately,
 * and the gross rate used for turning capital into a pension depends on the product type.
 */
using System;
using Common_Base;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base.Types;
using Common_Core.Model.Basisdaten.AssetAllocations;
using EvraRia.Collection;
using Common_Core.Basisklassen;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc;
using ZaldeNor.Versorgungsluecke.Input;
using ZaldeNor;
using Common_Base.Application;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Util;
namespace Common_Core.Model.SzenarioDaten {

    [Serializable()]
    public class Versorgungsluecke : AbstractBaseObject {

        private KeyValuePairJN<String, Enum> ausgewaehltesProdukt;
        private Decimal dynamisierung;

        // Dynamik in Kapital- und Rentenkasse kann unterschiedlich sein (BAV-unabhaengig, z.B. AV(P))
        private Decimal beitragsdynamikKapitalProdukte = -1;

        private ProduktVariante produktVariante;
        private Anlageform anlageform;

        private Boolean needCleanup = true;
        private Boolean schonBerechnet;
        private Boolean produktVarianteIsDefault = true;


        public Versorgungsluecke() {
            // produktVariante has not been assigned yet, so the label is looked up with the enum's
            // default value, and the key is AltersRente.
            this.ausgewaehltesProdukt = new KeyValuePairJN<String, Enum>(ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(produktVariante, Rententyp.AltersRente), Rententyp.AltersRente);
        }


        /// <summary>
        /// Also overwrites the capital dynamics, so a separate capital value must be set after this
        /// call or it is lost. Only the general value is reported in the event.
        /// </summary>
        public void setDynamisierung(Decimal value) {
            Decimal oldValue = this.dynamisierung;
            this.dynamisierung = value;
            this.beitragsdynamikKapitalProdukte = value;
            this.doDataChangedEvent(oldValue, this.dynamisierung);
        }

        public Decimal getDynamisierung() {
            return this.dynamisierung;
        }


        /// <summary>
        /// Raises no data-changed event; it only marks the object dirty, and only when the value
        /// really changes.
        /// </summary>
        public void setBeitragsdynamikKapitalProdukte(Decimal value) {
            Decimal oldValue = this.beitragsdynamikKapitalProdukte;
            this.beitragsdynamikKapitalProdukte = value;
            if(oldValue != this.beitragsdynamikKapitalProdukte) {
                this.setDirty(true);
            }
        }

        /// <summary>
        /// -1 means not set, so the first read copies the current general dynamics into the field:
        /// a general value of 0.03 gives 0.03 here. A later setDynamisierung call still overwrites
        /// the copied value.
        /// </summary>
        public Decimal getBeitragsdynamikKapitalProdukte() {
            if(this.beitragsdynamikKapitalProdukte == -1) {
                this.beitragsdynamikKapitalProdukte = this.dynamisierung;
            }
            return this.beitragsdynamikKapitalProdukte;
        }


        public void setProduktVarianteIsDefault(Boolean value) {
            this.produktVarianteIsDefault = value;
        }

        public Boolean isProduktVarianteIsDefault() {
            return this.produktVarianteIsDefault;
        }

        public void setProduktVariante(ProduktVariante value) {
            // Any explicit set, even to the same value, clears the default flag.
            this.setProduktVarianteIsDefault(false);
            Enum oldValue = this.produktVariante;
            this.produktVariante = value;
            this.doDataChangedEvent(oldValue, this.produktVariante);
        }

        public ProduktVariante getProduktVariante() {
            return this.produktVariante;
        }


        public void setAnlageform(Anlageform value) {
            Enum oldValue = this.anlageform;
            this.anlageform = value;
            this.doDataChangedEvent(oldValue, this.anlageform);
        }

        public Anlageform getAnlageform() {
            return this.anlageform;
        }


        public void setNeedCleanup(Boolean value) {
            this.needCleanup = value;
        }
        public Boolean isNeedCleanup() {
            return this.needCleanup;
        }


        public void setSchonBerechnet(Boolean value) {
            this.schonBerechnet = value;
        }

        public Boolean isSchonBerechnet() {
            return this.schonBerechnet;
        }


        public String getProduktVarianteText() {
            return EnumTextPairProvider.getEnumTextPair(this.getProduktVariante()).getText();
        }


        public void setAusgewaehltesProdukt(KeyValuePairJN<String, Enum> value) {
            this.ausgewaehltesProdukt = value;
        }
        
        public KeyValuePairJN<String, Enum> getAusgewaehltesProdukt() {
            return this.ausgewaehltesProdukt;
        }

        
        /// <summary>
        /// Copies the five shares of the given asset into a new Asset. With null it returns a new
        /// Asset with its own default values.
        /// </summary>
        public Asset getSollAsset(Asset asset) {
            Asset result = new Asset();

            if(asset != null) {
                result.setAnteilAktienfonds(asset.getAnteilAktienfonds());
                result.setAnteilLebensversicherung(asset.getAnteilLebensversicherung());
                result.setAnteilOffeneImmobilienfonds(asset.getAnteilOffeneImmobilienfonds());
                result.setAnteilMischfonds(asset.getAnteilMischfonds());
                result.setAnteilRentenfonds(asset.getAnteilRentenfonds());
            }

            return result;
        }


        public virtual Decimal getBruttoVerrentungsZinssatz(Rententyp rententyp) {
            // The four capital product types use the withdrawal-plan gross return from the capital
            // product parameters. Every other type, including AltersRente, uses the pension
            // products' gross conversion rate.
            switch(rententyp) {
                case Rententyp.KapitalLebensversicherung:
                case Rententyp.Fondssparplan:
                case Rententyp.Banksparplan:
                case Rententyp.Bausparvertrag:
                    return this.getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getBruttorenditeEntnahmeplan();
                default:
                    return this.getKunde().getBerechnungsparameter().getRentenprodukteParameter().getBruttoVerrentungsZinssatz();
            }
        }

        /// <summary>
        /// Without a customer it returns before touching the flag. Otherwise it only clears the
        /// dirty flag; no values are recomputed here.
        /// </summary>
        protected override void cleanUp() {
            if(this.getKunde() == null) {
                return;
            }
            if(!this.isDirty()) {
                return;
            }

            this.setDirty(false);
        }


        public virtual DateTimeJN getBeitragsbeginnDatum() {
            return AppContextProvider.getApplicationContext().getBerechnungsdatum();
        }

        /// <summary>
        /// These properties route through the get and set methods, so property access triggers the
        /// same events and dirty flags.
        /// </summary>
        public Decimal Dynamisierung {
            get {
                return getDynamisierung();
            }
            set {
                setDynamisierung(value);
            }
        }

        public Decimal BeitragsdynamikKapitalProdukte {
            get {
                return getBeitragsdynamikKapitalProdukte();
            }
            set {
                setBeitragsdynamikKapitalProdukte(value);
            }
        }

        public Boolean ProduktVarianteIsDefault {
            get {
                return isProduktVarianteIsDefault();
            }
            set {
                setProduktVarianteIsDefault(value);
            }
        }

        public ProduktVariante ProduktVariante {
            get {
                return getProduktVariante();
            }
            set {
                setProduktVariante(value);
            }
        }

        public Anlageform Anlageform {
            get {
                return getAnlageform();
            }
            set {
                setAnlageform(value);
            }
        }
    }

}
