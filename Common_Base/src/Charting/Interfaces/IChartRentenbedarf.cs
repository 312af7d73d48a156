/*
 * Chart contract taking three decimal amounts, the current date as DateTimeJN and a retirement
 * start year as int.
 */
using EvraRia.Util;

namespace Common_Base.Charting.Interfaces {
    public interface IChartRentenbedarf {
        void setData(decimal jahresNettoeinkommen, decimal rentenbedarfHeuteProJahr, decimal getRentenbedarfZuRentenbeginnProJahr, DateTimeJN aktuellesDatum, int rentenbeginnJahr);
    }
}
