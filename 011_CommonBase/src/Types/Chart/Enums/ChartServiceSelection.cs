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
        KRYSALIS
    }
}
