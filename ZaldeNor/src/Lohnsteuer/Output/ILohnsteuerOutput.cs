/*
 * Write-only result sink for the Lohnsteuer step. It has eleven decimal setters and no getters, so
 * results are read back through the implementing class.
 */
namespace ZaldeNor.Lohnsteuer.Output
{
    /// <summary>
    /// Outputparameter Lohnsteuer
    /// </summary>
    public interface ILohnsteuerOutput
    {

        void setLSTLZZ(decimal lstlzz);

        void setSOLZLZZ(decimal solzlzz);

        void setBK(decimal bk);

        void setSTS(decimal sts);

        void setSOLZS(decimal solzs);

        void setBKS(decimal bks);

        void setSTV(decimal stv);

        void setSOLZV(decimal solzv);

        void setBKV(decimal bkv);

        void setVKVLZZ(decimal vkvlzz);

        void setVKVSONST(decimal vkvsonst);

    }
}
