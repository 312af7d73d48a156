/*
 * Chart contract taking six decimals, three named for before and three for after AltEinkG, in
 * matching order.
 */
namespace Common_Base.Charting.Interfaces {
    public interface IChartBesteuerungGRV {
        void setData(decimal gkvVorAltEinkG, decimal steuernVorAltEinkG, decimal nettoRenteVorAltEinkG, decimal gkvNachAltEinkG, decimal steuernNachAltEinkG, decimal nettoRenteNachAltEinkG);
    }
}
