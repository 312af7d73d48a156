using ChartingFactory.Interfaces.InputInterfaces;

namespace ChartingFactory.Interfaces
{
	/// <summary>
	/// Interface für ChartingFactory, welche die Charting Factory implementieren muss.
	/// </summary>
	public interface IChartingFactory
	{
        /// <summary>
        /// Gibt das Charting für Rentenbedarf zurück.
        /// </summary>
        IChartRentenbedarf getChartRentenbedarf();

        /// <summary>
        /// Gibt das Charting für KV/PV-Nachweis zurück.
        /// </summary>
        IChartKVNR getChartKVNR();

        /// <summary>
        /// Gibt das Charting für Gesetzliche Pflegebedürftige zurück.
        /// </summary>
        IChartPflegebeduerftige getChartPflegebeduerftige();

        /// <summary>
        /// Gibt das Charting für Beitragssätze GKV/PV zurück.
        /// </summary>
        IChartBeitragssaetzeKVPV getChartBeitragssaetzeKVPV();

        /// <summary>
        /// Gibt das Charting für Kerngeschäft KV zurück.
        /// </summary>
        IChartALVOVIA getChartALVOVIA();

        /// <summary>
        /// Gibt das Charting für Break Even Deckungslücke zurück.
        /// </summary>
        IChartBreakEven getChartBreakEven();

        /// <summary>
        /// Gibt das Charting für Renditevergleich zurück.
        /// </summary>
        IChartRenditevergleich getChartRenditevergleich();

        /// <summary>
        /// Gibt das Charting für Betriebliche Krankenversicherung zurück.
        /// </summary>
        IChartBKV getChartBKV();

        /// <summary>
        /// Gibt das Charting für Betriebliche Krankenversicherung Detaildiagramm zurück.
        /// </summary>
        IChartBKVDetail getChartBKVDetail();

        /// <summary>
        /// Gibt das Charting für Betriebliche Altersversorgung zurück.
        /// </summary>
        IChartBAV getChartBAV();

        /// <summary>
        /// Gibt das Charting für Betriebliche Altersversorgung in Einzeldarstellung zurück.
        /// </summary>
        IChartBAVSingle getChartBAVSingle();

        /// <summary>
        /// Gibt das Charting für Grafik netto Aufwand durch BAV zurück.
        /// </summary>
        IChartBAVNettoaufwand getChartBAVNettoaufwand();

        /// <summary>
        /// Gibt das Charting für Grafik Renteninformation zurück.
        /// </summary>
        IChartRenteninformation getChartRenteninformation();

        /// <summary>
        /// Gibt das Charting für Inflation zurück.
        /// </summary>
        IChartInflation getChartInflation();

        /// <summary>
        /// Gibt das Charting für Rentenanpassung zurück.
        /// </summary>
        IChartRentenanpassung getChartRentenanpassung();

        /// <summary>
        /// Gibt das Charting für Darlehen zurück.
        /// </summary>
        IChartDarlehen GetChartDarlehen();
	}
}
