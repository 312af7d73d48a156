/*
 * Implements the charting factory. Each getter returns a new instance of a concrete chart class
 * typed only as its interface, so callers work through the interfaces and get a fresh chart on
 * every call. For the two chart classes in this document, a caller configures appearance with
 * setChart and supplies values with setData on the returned object.
 */
using ChartingFactory.Interfaces;
using ChartingFactory.Interfaces.InputInterfaces;
using UltraChartService.Factory.Charts;

namespace UltraChartService.Factory
{
    public class UltraChartingFactory : IChartingFactory
    {
        public IChartALVOVIA getChartALVOVIA()
        {
            return (new ChartALVOVIA());
        }

        public IChartRentenbedarf getChartRentenbedarf()
        {
            // ChartRentenbedarf has no access modifier and is therefore internal, so code outside
            // this assembly reaches it only through this getter and IChartRentenbedarf.
            return (new ChartRentenbedarf());
        }



        public IChartKVNR getChartKVNR()
        {
            return (new ChartKVNR());
        }

        public IChartPflegebeduerftige getChartPflegebeduerftige()
        {
            return (new ChartPflegebeduerftige());
        }

        public IChartBreakEven getChartBreakEven()
        {
            return (new ChartBreakEven());
        }

        public IChartRenditevergleich getChartRenditevergleich()
        {
            return (new ChartRenditevergleich());
        }

        public IChartBKV getChartBKV()
        {
            return (new ChartBKV());
        }

        public IChartBKVDetail getChartBKVDetail()
        {
            return (new ChartBKVDetail());
        }

        public IChartBAV getChartBAV()
        {
            return (new ChartBAV());
        }

        public IChartBAVSingle getChartBAVSingle()
        {
            return (new ChartBAVSingle());
        }

        public IChartBAVNettoaufwand getChartBAVNettoaufwand()
        {
            return (new ChartBAVNettoaufwand());
        }


        public IChartRenteninformation getChartRenteninformation()
        {
            return (new ChartRenteninformation());
        }


        public IChartBeitragssaetzeKVPV getChartBeitragssaetzeKVPV()
        {
            return (new ChartBeitragssaetzeKVPV());
        }


        /// <summary>
        /// The return type is written with its full namespace, ChartingFactory.Interfaces, while
        /// the other getters name interfaces from the imported InputInterfaces namespace.
        /// </summary>
        public ChartingFactory.Interfaces.IChartInflation getChartInflation()
        {
            return (new ChartInflation());
        }



        public IChartRentenanpassung getChartRentenanpassung()
        {
            return (new ChartRentenanpassung());
        }


        /// <summary>
        /// Unlike the other getters, this name starts with a capital G, and callers must use that
        /// exact spelling.
        /// </summary>
        public IChartDarlehen GetChartDarlehen()
        {
            return (new ChartDarlehen());
        }
    }
}
