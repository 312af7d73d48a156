namespace Common_Base.Types.Chart.Enums {

    /// <summary>
    /// Bibliothekswahl: Default, Teechart, Ultrachart
    /// </summary>
    public enum ChartServiceSelection {
        /// <summary> Das verwendete Grafik-Paket ist abhaengig von der Konfiguartion </summary>
        DEFAULT,
        /// <summary> Teechart </summary>
        TEECHART,
        /// <summary> Ultrachart (Infragistics) </summary>
        ULTRACHART,
        /// <summary> Jfreechart </summary>
        JFREECHART,
        /// <summary>
        /// Values beyond DEFAULT choose a charting library explicitly.
        /// </summary>
        KRYSALIS,
        /// <summary> Teechart (wie TEECHART) </summary>
        TeeChart = TEECHART,
        /// <summary> Ultrachart (wie ULTRACHART) </summary>
        UltraChart = ULTRACHART,
        /// <summary> Infragistics Ultrachart (wie ULTRACHART) </summary>
        Infragistics = ULTRACHART,
        /// <summary>
        /// Charts of the chart factory named by what they show; the Ultrachart factory draws them.
        /// </summary>
        ChartingFactory = ULTRACHART,
        KVNR_Balken = ULTRACHART,
        Renditevergleich = ULTRACHART,
        BeitragssaetzeKVPV = ULTRACHART,
        LineChart = ULTRACHART,
        Rentenanpassung = ULTRACHART
    }
}
