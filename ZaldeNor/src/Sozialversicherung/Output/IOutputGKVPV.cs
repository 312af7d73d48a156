/*
 * Every member is a setter. Because it extends IOutputSV, an implementer receives the shared AN,
 * AG and Gesamt values plus one contribution per income source, the RenteAusland and LAK rates,
 * and ZuschussRV.
 */
namespace ZaldeNor.Sozialversicherung.Output
{
    /// <summary>
    /// Interface für Outputparameter für GKV und PV
    /// </summary>
    public interface IOutputGKVPV : IOutputSV
    {

        void setBeitragArbeitseinkommen(decimal beitragArbeitseinkommen);

        void setBeitragRente(decimal beitragRente);

        void setBeitragRenteAusland(decimal beitragRenteAusland);

        void setBeitragVBEZ(decimal beitragVBEZ);

        void setBeitragLAK(decimal beitragLAK);

        void setBeitragArbeitsentgelt(decimal beitragArbeitsentgelt);

        void setBeitragSonstige(decimal beitragSonstige);

        void setBeitragssatzRenteAusland(decimal beitragssatzRenteAusland);

        void setZuschussRV(decimal zuschussRV);

        void setBeitragssatzLAK(decimal beitragssatzLAK);

    }
}
