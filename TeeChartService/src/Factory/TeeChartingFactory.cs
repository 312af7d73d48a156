/*
 * Implements IChartingFactory on top of TeeChart, so callers obtain chart objects only through the
 * interface types and never reference TeeChart directly. A chart obtained here is filled through
 * its setData method and then rendered to bytes with getImage from BaseChart.
 */
using System;
using ChartingFactory.Interfaces;
using ChartingFactory.Interfaces.InputInterfaces;

namespace TeeChartService.Factory
{
   public class TeeChartingFactory : IChartingFactory
   {
      #region IChartingFactory Member

      public IChartRentenbedarf getChartRentenbedarf()
      {
         // Creates a new instance on every call, so each caller gets its own series, size and
         // position, and only the static colours of BaseChart are shared.
         return new ChartRentenbedarf();
      }

      public IChartKVNR getChartKVNR()
      {
         throw new NotImplementedException();
      }

      public IChartPflegebeduerftige getChartPflegebeduerftige()
      {
         throw new NotImplementedException();
      }

      public IChartALVOVIA getChartALVOVIA()
      {
         throw new NotImplementedException();
      }

      public IChartBreakEven getChartBreakEven()
      {
         throw new NotImplementedException();
      }

      public IChartRenditevergleich getChartRenditevergleich()
      {
         throw new NotImplementedException();
      }

      public IChartBKV getChartBKV()
      {
         throw new NotImplementedException();
      }

      public IChartBKVDetail getChartBKVDetail()
      {
         throw new NotImplementedException();
      }

      public IChartBAV getChartBAV()
      {
         throw new NotImplementedException();
      }

      /// <summary>
      /// Implemented explicitly, so it can be called only through an IChartingFactory reference and
      /// not on a variable typed as TeeChartingFactory.
      /// </summary>
      IChartBAVSingle IChartingFactory.getChartBAVSingle()
      {
         throw new NotImplementedException();
      }

      public IChartBAVNettoaufwand getChartBAVNettoaufwand()
      {
         throw new NotImplementedException();
      }

      public IChartRenteninformation getChartRenteninformation()
      {
         throw new NotImplementedException();
      }

      public IChartBeitragssaetzeKVPV getChartBeitragssaetzeKVPV()
      {
         throw new NotImplementedException();
      }

      public IChartInflation getChartInflation()
      {
         throw new NotImplementedException();
      }

      public IChartRentenanpassung getChartRentenanpassung()
      {
         throw new NotImplementedException();
      }

      public IChartDarlehen GetChartDarlehen()
      {
         throw new NotImplementedException();
      }
      #endregion
   }
}
