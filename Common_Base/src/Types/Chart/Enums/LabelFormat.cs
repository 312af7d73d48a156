namespace Common_Base.Types.Chart.Enums {

    /// <summary>
    /// Anzeigeformat der Labels der Balken- und Kreisdiagramme
    /// </summary>
    public enum LabelFormat {
        /// <summary> Darstellung des Labels in Euro </summary>
        EURO,
        /// <summary> Darstellung des Labels in Prozent </summary>
        PERCENT,
        /// <summary> Darstellung des Labels als Zahl </summary>
        NUMBER,
        /// <summary> ohne Beschriftungsformat </summary>
        NONE,
        /// <summary> Namen der Aufrufer für dieselben Formate </summary>
        Currency = EURO,
        PROZENT_WERT = PERCENT,
        VALUE = NUMBER,
        NORMAL = NUMBER,
        AS_IS = NUMBER
    }
}
