/*
 * Abstract base for one cost block of the retirement need. It stores today's monthly cost either
 * as a single known amount or as the sum of its detail items, along with a yearly growth rate, a
 * default rate and the customer. Each subclass fills the detail map with its own expense kinds in
 * initDetailkosten, which the base constructor calls. The cost at retirement start compounds
 * today's cost over the years until retirement. getRentenbedarfLeistungsPhase hands that starting
 * amount to FinancialRechner to get an amount for each year of the retirement phase. Clone makes a
 * shallow copy but gives the copy its own Detailkosten.
 */
using System;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Kundendaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using ZaldeNor.Calc_Financial;
using ZaldeNor.Calc_Financial.Types;

namespace Common_Core.Model.SzenarioDaten.Ruhestandsbedarf.Types {
    [Serializable]
    public abstract class Kostenblock : ICloneable {
        /// <summary>
        /// The customer is not serialized. After deserialization it stays null until setKunde is
        /// called, and getRentenbedarfLeistungsPhase returns an empty list in the meantime.
        /// </summary>
        [NonSerialized]
        private Kunde kunde;

        private bool kostenBekannt;
        private decimal kostenHeute;
        private decimal kostenSteigerung;
        private decimal kostenSteigerungDefault;
        private Detailkosten detailkosten;

        /// <summary>
        /// Called from the base constructor before the subclass constructor body runs, so overrides
        /// may only rely on the detail map, which already exists at that point. resetDetailkosten
        /// calls it as well.
        /// </summary>
        protected abstract void initDetailkosten();

        protected Kostenblock() {
            kostenBekannt = true;
            kostenHeute = 0.0m;
            // -1 marks "no own rate set". Any negative stored value makes getKostenSteigerung
            // return the default instead.
            kostenSteigerung = -1.0m;
            kostenSteigerungDefault = 2.0m;
            // Must be created before initDetailkosten runs, because that method writes into this
            // map.
            detailkosten = new Detailkosten();
            initDetailkosten();
        }

        public bool isKostenBekannt() {
            return kostenBekannt;
        }

        public void setKostenBekannt(bool kostenBekannt) {
            this.kostenBekannt = kostenBekannt;
        }

        /// <summary>
        /// When the costs are known, returns the stored amount. Otherwise it returns the sum of the
        /// detail items' monthly averages. The stored amount is kept, but it is ignored while the
        /// costs are marked unknown.
        /// </summary>
        public decimal getKostenHeute() {
            if (isKostenBekannt()) {
                return kostenHeute;
            }
            else {
                return getDetailkosten().getSummeAusgabenProMonat();
            }
        }

        public void setKostenHeute(decimal kostenHeute) {
            this.kostenHeute = kostenHeute;
        }

        /// <summary>
        /// Because a negative stored value means "not set", a negative growth rate can never be
        /// returned from here.
        /// </summary>
        public decimal getKostenSteigerung() {
            if (kostenSteigerung < 0) {
                return kostenSteigerungDefault;
            }
            else {
                return kostenSteigerung;
            }
        }

        public void setKostenSteigerung(decimal kostenSteigerung) {
            this.kostenSteigerung = kostenSteigerung;
        }

        public decimal getKostenSteigerungDefault() {
            return kostenSteigerungDefault;
        }

        public void setKostenSteigerungDefault(decimal kostenSteigerungDefault) {
            this.kostenSteigerungDefault = kostenSteigerungDefault;
        }

        /// <summary>
        /// Compounds today's cost over the whole years until retirement: today * (rate + 1)^years.
        /// Example: 1000 at a rate of 0.02 over 10 years gives about 1218.99. A customer must be
        /// set. If the year difference is negative, the cost is discounted instead of increased.
        /// </summary>
        public decimal getKostenRuhestandsbeginn() {
            int dauer = getKunde().getGrunddatenOutputs()
            .getRentenbeginnDatum(VIPA.ERSTENTOD).getYear() -
                    AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();
            return getKostenHeute() * (decimal)Math.Pow((double)(getKostenSteigerung() + 1), dauer);
        }

        public Detailkosten getDetailkosten() {
            return detailkosten;
        }

        public void setDetailkosten(Detailkosten detailkosten) {
            this.detailkosten = detailkosten;
        }

        public Kunde getKunde() {
            return kunde;
        }

        public void setKunde(Kunde kunde) {
            this.kunde = kunde;
        }

        /// <summary>
        /// Uses the period from retirement start (VIPA.ERSTENTOD) to the year before the first
        /// death. For a married customer it also passes true, the program's adjustment factor for
        /// when the partner drops out, and the year before the second death. Otherwise it passes
        /// false, 0 and 0. Without a customer it returns an empty list.
        /// </summary>
        public IListJN<BetragDatum> getRentenbedarfLeistungsPhase() {
            if (getKunde() != null) {
                if (getKunde().isVerheiratet()) {
                    return FinancialRechner.getDynamisierungAnfangszahlungAlleJahre(
                            getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.ERSTENTOD),
                            getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.ERSTENTOD).addYears(-1),
                            this.getKostenRuhestandsbeginn(),
                            this.getKostenSteigerung(),
                            new ListJN<ZahlungsfreieJahre>(),
                            true,
                            getKunde().getAktuellesProgramm().getAnpassungsfaktorRentenbedarfBeiWegfallPartner(),
                            getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.ZWEITENTOD).addYears(-1).getYear());
                }
                else {
                    return FinancialRechner.getDynamisierungAnfangszahlungAlleJahre(
                            getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.ERSTENTOD),
                            getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.ERSTENTOD).addYears(-1),
                            this.getKostenRuhestandsbeginn(),
                            this.getKostenSteigerung(),
                            new ListJN<ZahlungsfreieJahre>(),
                            false,
                            0m,
                            0);
                }
            }
            else {
                return new ListJN<BetragDatum>();
            }
        }

        /// <summary>
        /// Rebuilds the detail map with fresh zero-amount items. Any entered detail amounts and any
        /// keys the subclass does not set are lost.
        /// </summary>
        public void resetDetailkosten() {
            initDetailkosten();
        }

        /// <summary>
        /// The detail costs are cloned separately, so editing the copy's items does not change the
        /// original's items.
        /// </summary>
        public object Clone() {
            Kostenblock clone = (Kostenblock)ObjectUtilsJN.shallowCopy(this);
            clone.setDetailkosten(getDetailkosten().clone());
            return clone;
        }

        public Kostenblock clone() {
            return (Kostenblock)Clone();
        }

        /// <summary>
        /// These properties read and write the raw fields. KostenHeute ignores KostenBekannt, and
        /// KostenSteigerung returns -1 when no rate is set, so they can differ from the get
        /// methods.
        /// </summary>
        public bool KostenBekannt {
            get {
                return kostenBekannt;
            }
            set {
                kostenBekannt = value;
            }
        }

        public decimal KostenHeute {
            get {
                return kostenHeute;
            }
            set {
                kostenHeute = value;
            }
        }

        public decimal KostenSteigerung {
            get {
                return kostenSteigerung;
            }
            set {
                kostenSteigerung = value;
            }
        }

        public decimal KostenSteigerungDefault {
            get {
                return kostenSteigerungDefault;
            }
            set {
                kostenSteigerungDefault = value;
            }
        }

        public Detailkosten Detailkosten {
            get {
                return detailkosten;
            }
            set {
                detailkosten = value;
            }
        }
    }
}
