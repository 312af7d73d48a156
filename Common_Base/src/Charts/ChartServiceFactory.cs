/*
 * Creates the chart service as an IChartService from a ClassReference. Every overload ends in the
 * ClassReference one, which instantiates through ClassReference.instantiate and casts the result.
 * The other two overloads only decide which reference to pass: the one from the application
 * settings, or one from a fixed table of type and assembly names keyed by ChartServiceSelection.
 */
using System;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Types.Chart.Enums;
using Common_Base.Charts.Interfaces;

namespace Common_Base.Charts
{
    public class ChartServiceFactory
    {
        /// <summary>
        /// Uses the chart service configured in the application settings, and falls back to the
        /// TEECHART entry only when none is configured.
        /// </summary>
        public static IChartService getInstance()
        {
            ClassReference classReference = ConfigManager.getInstance().getApplicationSettings().getChartService();
            if (classReference == null)
            {
                return getInstance(ChartServiceSelection.TEECHART);
            }
            return getInstance(classReference);
        }

        public static IChartService getInstance(ChartServiceSelection serviceSelection)
        {
            ClassReference classReference = new ClassReference();
            switch (serviceSelection)
            {
                case ChartServiceSelection.TEECHART:
                    {
                        classReference.setClassName("TeeChartService.Service.TeeChartService");
                        classReference.setAssemblyName("TeeChartService.dll");
                        break;
                    }
                case ChartServiceSelection.ULTRACHART:
                    {
                        classReference.setClassName("UltraChartService.Service.UltraChartService");
                        classReference.setAssemblyName("UltraChartService.dll");
                        break;
                    }
                case ChartServiceSelection.JFREECHART:
                    {
                        classReference.setClassName("de.obvara.common.services.charting.JFreeChartService");
                        classReference.setAssemblyName(String.Empty);
                        break;
                    }
                case ChartServiceSelection.KRYSALIS:
                    {
                        classReference.setClassName("de.obvara.common.services.charting.KrysalisChartService");
                        classReference.setAssemblyName(String.Empty);
                        break;
                    }
                // Any other selection reuses the configured reference; if that is null,
                // instantiate returns null and so does this method.
                default:
                    {
                        classReference = ConfigManager.getInstance().getApplicationSettings().getChartService();
                        break;
                    }
            }
            return getInstance(classReference);
        }

        /// <summary>
        /// A null reference yields null; an instance that does not implement IChartService makes
        /// the cast throw InvalidCastException.
        /// </summary>
        public static IChartService getInstance(ClassReference classRef)
        {
            return (IChartService)ClassReference.instantiate(classRef);
        }
    }
}
