/*
 * Write-only sink for PKV Zuschuss values for KV, KV on Rente, KV on LAK, and PV.
 */
namespace ZaldeNor.Sozialversicherung.Output
{
    /// <summary>
    /// Interface für PKV-Ergebnisparameter
    /// </summary>
    public interface IOutputPKV
    {

        void setZuschussKV(decimal zuschussKV);

        void setZuschussKVRente(decimal zuschussKV);

        void setZuschussKVLAK(decimal zuschussKV);

        void setZuschussPV(decimal zuschussPV);

    }
}
