using ChartingFactory;
using ChartingFactory.Interfaces;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Types.Chart.Enums;

namespace ChartingFactory
{
    /// <summary>
    /// Factory um das ChartingFactory abhängig vom Kd-SETTING zurückzugeben.
    /// </summary>
    public class ChartingFactory
	{
        /// <summary>
        /// Gibt ein Charting Factory abhängig vom Setting zurück.
        /// </summary>
		public static IChartingFactory getInstance()
		{
			// The chart service comes from the application settings, so switching the
			// implementation is a configuration change and needs no rebuild.
			ClassReference classRef = ConfigManager.getInstance().getApplicationSettings().getChartService();
			return getInstance(classRef);
		}

        /// <summary>
        /// Gibt ein Charting Factory für den ausgewählten Service zurück.
        /// </summary>
        public static IChartingFactory getInstance(ChartServiceSelection serviceSelection)
        {
            ClassReference classRef = new ClassReference();

            // No default case: any other selection leaves classRef with no class or assembly set,
            // which then goes to instantiate unchanged.
            switch (serviceSelection)
            {
                case ChartServiceSelection.TeeChart:
                    // Class and assembly names are plain strings resolved at runtime, so renaming
                    // either type or DLL breaks loading without a compile error.
                    classRef.setClassName("TeeChartService.Factory.TeeChartingFactory");
                    classRef.setAssemblyName("TeeChartService.dll");
                    break;
                case ChartServiceSelection.UltraChart:
                    classRef.setClassName("UltraChartService.Factory.UltraChartingFactory");
                    classRef.setAssemblyName("UltraChartService.dll");
                    break;
            }

            return getInstance(classRef);
        }

        private static IChartingFactory getInstance(ClassReference classRef)
        {
            // The cast throws InvalidCastException if the loaded type does not implement
            // IChartingFactory.
            return (IChartingFactory)ClassReference.instantiate(classRef);
        }

     }
}
