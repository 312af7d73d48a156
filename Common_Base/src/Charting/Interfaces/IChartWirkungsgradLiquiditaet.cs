/*
 * Chart contract that receives five decimal amounts, named for liquidity, savings and funding
 * parts, in one setData call.
 */
namespace Common_Base.Charting.Interfaces {
    public interface IChartWirkungsgradLiquiditaet {
        void setData(decimal liquiditaetsverzicht, decimal sparleistungVLArbeitnehmer, decimal sozialversicherungsersparnis, decimal steuerersparnis, decimal arbeitgeberFoerdungGesamtInklVL);
    }
}
