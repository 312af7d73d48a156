namespace ZaldeNor.Steuerersparnis.Output
{
    using Common_Base_Calc.Types.Finance;
    using EvraRia.Collection;
    using EvraRia.Collection.Interfaces;

    /// <summary>
    /// Klasse für den Output der Steuerersparnis-Berechnung
    /// </summary>
    /// <since>TFB_1.20</since>
    public class OutputSteuerersparnis : IOutputSteuerersparnis
    {
        /// <summary>
        /// Speichert die Belastung Gesamt je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt
        /// </summary>
        private readonly IListJN<BetragDatum> belastungErhoehungGKV;

        /// <summary>
        /// Speichert die "relevante Belastung Gesamt" je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt
        /// </summary>
        private readonly IListJN<BetragDatum> belastungErhoehungGKVRelevant;

        /// <summary>
        /// Speichert die Gesamtersparnis Gesamt je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt
        /// </summary>
        private readonly IListJN<BetragDatum> gesamtersparnis;

        /// <summary>
        /// Speichert die Steuerersparnis durch das ALEinkG je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt
        /// </summary>
        private readonly IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz;

        /// <summary>
        /// Speichert die Steuerersparnis durch das ALEinkG bereinigt um eine Belastung GKV
        /// je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt
        /// </summary>
        private readonly IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetzNachBelastungGKV;

        /// <summary>
        /// Speichert die "relevante Steuerersparnis AltEinkG" je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt
        /// </summary>
        private readonly IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetzRelevant;

        /// <summary>
        /// Speichert die Steuerersparnis aus Zahlung der KV/PV-Beiträge je Jahr bi
        /// s Ersparnis nach "Alterseinkuenftegesetz" anfängt
        /// </summary>
        private readonly IListJN<BetragDatum> steuerersparnisKVPVBeitraege;

        /// <summary>
        /// Speichert die Steuerersparnis aus Zahlung der KV/PV-Beiträge bereinigt um eine Belastung GKV
        /// je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt
        /// </summary>
        private readonly IListJN<BetragDatum> steuerersparnisKVPVBeitraegeNachBelastungGKV;

        /// <summary>
        /// Speichert die Belastung Gesamt bis Ersparnis nach "Alterseinkuenftegesetz" anfängt
        /// </summary>
        private decimal belastungErhoehungGKVGesamt;

        /// <summary>
        /// Speichert die Gesamtersparnis Gesamt bis Ersparnis nach "Alterseinkuenftegesetz" anfängt
        /// </summary>
        private decimal gesamtersparnisGesamt;

        /// <summary>
        /// Speichert die durchschnittliche Ersparnis je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt
        /// </summary>
        private decimal gesamtErsparnisSchnitt;

        /// <summary>
        /// Speichert die Steuerersparnis durch das ALEinkG bis Ersparnis nach "Alterseinkuenftegesetz" anfängt
        /// </summary>
        private decimal steuerersparnisAlterseinkuenftegesetzGesamt;

        /// <summary>
        /// Speichert die Steuerersparnis durch das ALEinkG bei "Relevant Jahren" bis Ersparnis nach "Alterseinkuenftegesetz" anfängt
        /// </summary>
        private decimal steuerersparnisAlterseinkuenftegesetzGesamtRelevant;

        /// <summary>
        /// Speichert die durchschnittliche Steuerersparnis durch das ALEinkG je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt
        /// </summary>
        private decimal steuerersparnisAlterseinkuenftegesetzSchnitt;

        /// <summary>
        /// Speichert die Steuerersparnis aus Zahlung der KV/PV-Beiträge bis Ersparnis nach "Alterseinkuenftegesetz" anfängt
        /// </summary>
        private decimal steuerersparnisKVPVBeitraegeGesamt;

        /// <summary>
        /// Konstruktor.
        /// </summary>
        public OutputSteuerersparnis()
        {
            // All per-year lists start empty. The calculator only ever appends to them, so reusing
            // one instance for several runs would pile up years from each run.
            steuerersparnisAlterseinkuenftegesetz = new ListJN<BetragDatum>();
            belastungErhoehungGKV = new ListJN<BetragDatum>();
            steuerersparnisKVPVBeitraege = new ListJN<BetragDatum>();
            gesamtersparnis = new ListJN<BetragDatum>();
            belastungErhoehungGKVRelevant = new ListJN<BetragDatum>();
            steuerersparnisKVPVBeitraegeNachBelastungGKV = new ListJN<BetragDatum>();
            steuerersparnisAlterseinkuenftegesetzNachBelastungGKV = new ListJN<BetragDatum>();
            steuerersparnisAlterseinkuenftegesetzRelevant = new ListJN<BetragDatum>();
        }

        /// <summary>
        /// Gibt Steuerersparnis durch das ALEinkG je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt zurück.
        /// </summary>
        /// <returns>Steuerersparnis durch das ALEinkG</returns>
        public IListJN<BetragDatum> getSteuerersparnisAlterseinkuenftegesetz()
        {
            // The live list is returned rather than a copy, and the calculator fills it through
            // this getter.
            return steuerersparnisAlterseinkuenftegesetz;
        }

        /// <summary>
        /// Gibt Belastung Gesamt je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt zurück.
        /// </summary>
        /// <returns>Belastung Gesamt</returns>
        public IListJN<BetragDatum> getBelastungErhoehungGKV()
        {
            return belastungErhoehungGKV;
        }

        /// <summary>
        /// Gibt Steuerersparnis aus Zahlung der KV/PV-Beiträge je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt
        /// </summary>
        /// <returns>Steuerersparnis aus Zahlung der KV/PV-Beiträge</returns>
        public IListJN<BetragDatum> getSteuerersparnisKVPVBeitraege()
        {
            return steuerersparnisKVPVBeitraege;
        }

        /// <summary>
        /// Gibt Gesamtersparnis je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt zurück.
        /// </summary>
        /// <returns>Gesamtersparnis</returns>
        public IListJN<BetragDatum> getGesamtersparnis()
        {
            return gesamtersparnis;
        }

        /// <summary>
        /// Gibt "relevante Belastung Gesamt" je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt zurück.
        /// </summary>
        /// <returns>Belastung Gesamt</returns>
        public IListJN<BetragDatum> getBelastungErhoehungGKVRelevant()
        {
            return belastungErhoehungGKVRelevant;
        }

        /// <summary>
        /// Gibt Steuerersparnis aus Zahlung der KV/PV-Beiträge bereinigt um eine Belastung GKV
        /// je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt
        /// </summary>
        /// <returns>Steuerersparnis aus Zahlung der KV/PV-Beiträge bereinigt um eine Belastung GKV</returns>
        public IListJN<BetragDatum> getSteuerersparnisKVPVBeitraegeNachBelastungGKV()
        {
            return steuerersparnisKVPVBeitraegeNachBelastungGKV;
        }

        /// <summary>
        /// Gibt die Steuerersparnis durch das ALEinkG bereinigt um eine Belastung GKV
        /// je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt
        /// </summary>
        /// <returns>Steuerersparnis durch das ALEinkG bereinigt um eine Belastung GKV</returns>
        public IListJN<BetragDatum> getSteuerersparnisAlterseinkuenftegesetzNachBelastungGKV()
        {
            return steuerersparnisAlterseinkuenftegesetzNachBelastungGKV;
        }

        /// <summary>
        /// Gibt "relevante Steuerersparnis AltEinkG" je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt zurück.
        /// </summary>
        /// <returns>"relevante Steuerersparnis AltEinkG"</returns>
        public IListJN<BetragDatum> getSteuerersparnisAlterseinkuenftegesetzRelevant()
        {
            return steuerersparnisAlterseinkuenftegesetzRelevant;
        }

        /// <summary>
        /// Setzt durchschnittliche Steuerersparnis durch das ALEinkG je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt.
        /// </summary>
        public void setSteuerersparnisAlterseinkuenftegesetzSchnitt(decimal value)
        {
            // The averages and totals are plain values that the calculator sets once, after the
            // yearly loop has finished.
            this.steuerersparnisAlterseinkuenftegesetzSchnitt = value;
        }

        /// <summary>
        /// Gibt durchschnittliche Steuerersparnis durch das ALEinkG je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt.
        /// </summary>
        public decimal getSteuerersparnisAlterseinkuenftegesetzSchnitt()
        {
            return steuerersparnisAlterseinkuenftegesetzSchnitt;
        }

        /// <summary>
        /// Setzt Steuerersparnis durch das ALEinkG bis Ersparnis nach "Alterseinkuenftegesetz" anfängt.
        /// </summary>
        public void setSteuerersparnisAlterseinkuenftegesetzGesamt(decimal value)
        {
            steuerersparnisAlterseinkuenftegesetzGesamt = value;
        }

        /// <summary>
        /// Gibt die Steuerersparnis durch das ALEinkG bis Ersparnis nach "Alterseinkuenftegesetz" anfängt.
        /// </summary>
        public decimal getSteuerersparnisAlterseinkuenftegesetzGesamt()
        {
            return steuerersparnisAlterseinkuenftegesetzGesamt;
        }

        /// <summary>
        /// Setzt die Gesamtersparnis bis Ersparnis nach "Alterseinkuenftegesetz" anfängt.
        /// </summary>
        public void setGesamtersparnisGesamt(decimal value)
        {
            this.gesamtersparnisGesamt = value;
        }

        /// <summary>
        /// Gibt die Gesamtersparnis bis Ersparnis nach "Alterseinkuenftegesetz" anfängt.
        /// </summary>
        public decimal getGesamtersparnisGesamt()
        {
            return gesamtersparnisGesamt;
        }

        /// <summary>
        /// Setzt Belastung Gesamt bis Ersparnis nach "Alterseinkuenftegesetz" anfängt.
        /// </summary>
        public void setBelastungErhoehungGKVGesamt(decimal value)
        {
            this.belastungErhoehungGKVGesamt = value;
        }

        /// <summary>
        /// Gibt die Belastung Gesamt bis Ersparnis nach "Alterseinkuenftegesetz" anfängt.
        /// </summary>
        public decimal getBelastungErhoehungGKVGesamt()
        {
            return belastungErhoehungGKVGesamt;
        }

        /// <summary>
        /// Setzt Steuerersparnis aus Zahlung der KV/PV-Beiträge bis Ersparnis nach "Alterseinkuenftegesetz" anfängt.
        /// </summary>
        public void setSteuerersparnisKVPVBeitraegeGesamt(decimal value)
        {
            this.steuerersparnisKVPVBeitraegeGesamt = value;
        }

        /// <summary>
        /// Gibt die Steuerersparnis aus Zahlung der KV/PV-Beiträge bis Ersparnis nach "Alterseinkuenftegesetz" anfängt.
        /// </summary>
        public decimal getSteuerersparnisKVPVBeitraegeGesamt()
        {
            return steuerersparnisKVPVBeitraegeGesamt;
        }

        /// <summary>
        /// Setzt Steuerersparnis durch das ALEinkG bei "Relevant Jahren" bis Ersparnis nach "Alterseinkuenftegesetz" anfängt.
        /// </summary>
        public void setSteuerersparnisAlterseinkuenftegesetzGesamtRelevant(decimal value)
        {
            this.steuerersparnisAlterseinkuenftegesetzGesamtRelevant = value;
        }

        /// <summary>
        /// Gibt die Steuerersparnis durch das ALEinkG bei "Relevant Jahren" bis Ersparnis nach "Alterseinkuenftegesetz" anfängt.
        /// </summary>
        public decimal getSteuerersparnisAlterseinkuenftegesetzGesamtRelevant()
        {
            return steuerersparnisAlterseinkuenftegesetzGesamtRelevant;
        }

        /// <summary>
        /// Setzt die durchschnittliche Ersparnis je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt.
        /// </summary>
        public void setGesamtErsparnisSchnitt(decimal value)
        {
            this.gesamtErsparnisSchnitt = value;
        }

        /// <summary>
        /// Gibt die durchschnittliche Ersparnis je Jahr bis Ersparnis nach "Alterseinkuenftegesetz" anfängt.
        /// </summary>
        public decimal getGesamtErsparnisSchnitt()
        {
            return this.gesamtErsparnisSchnitt;
        }
    }
}
