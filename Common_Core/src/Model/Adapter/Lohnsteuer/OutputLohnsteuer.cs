using ZaldeNor.Lohnsteuer.Output;

namespace Common_Core.Model.Adapter.Lohnsteuer
{

    /// <summary>
    /// Receives the calculator results in cents. Church tax and the combined total are set
    /// afterwards by the service, in euros.
    /// </summary>
    public class OutputLohnsteuer : ILohnsteuerOutput
    {

        private decimal bk;
        private decimal bks;
        private decimal bkv;
        private decimal kirchensteuer;
        private decimal lohnsteuergesamt;
        private decimal lstlzz;
        private decimal solzlzz;
        private decimal solzs;
        private decimal solzv;
        private decimal sts;
        private decimal stv;

        private decimal vkvlzz;
        private decimal vkvsonst;

        /**
         * Setter Kennzahl LSTLZZ (berechnete Lohnsteuer in Cent)
         *
         * @param lstlzz1 Kennzahl LSTLZZ
         * @see ILohnsteuerOutput#setLSTLZZ(Type)
         **/
        public void setLSTLZZ(decimal lstlzz1)
        {
            lstlzz = lstlzz1;
        }

        /**
         * Setter Kennzahl SOLZLZZ (berechneter Solidaritätszuschlag in Cent)
         *
         * @param solzlzz1 Kennzahl SOLZLZZ
         * @see ILohnsteuerOutput#setSOLZLZZ(Type)
         **/
        public void setSOLZLZZ(decimal solzlzz1)
        {
            solzlzz = solzlzz1;
        }

        /**
         * Setter Kennzahl BK (Bemessungsgrundlage Kirchensteuer in Cent)
         *
         * @param bk1 Kennzahl BK
         * @see ILohnsteuerOutput#setBK(Type)
         **/
        public void setBK(decimal bk1)
        {
            bk = bk1;
        }

        /**
         * Setter Kennzahl STS (in Cents 100% Jahreslohnsteuer)
         *
         * @param sts1 Kennzahl STS
         * @see ILohnsteuerOutput#setSTS(Type)
         **/
        public void setSTS(decimal sts1)
        {
            sts = sts1;
        }

        /**
         * Setter Kennzahl SOLZS (in Cents 100% Jahressoli)
         *
         * @param solzs1 Kennzahl SOLZS
         * @see ILohnsteuerOutput#setSOLZS(Type)
         **/
        public void setSOLZS(decimal solzs1)
        {
            solzs = solzs1;
        }

        /**
         * Setter Kennzahl BKS (Bemessungsundlage Kirchensteuer (100%) in Cents)
         *
         * @param bks1 Kennzahl BKS
         * @see ILohnsteuerOutput#setBKS(Type)
         **/
        public void setBKS(decimal bks1)
        {
            bks = bks1;
        }

        /**
         * Setter Kennzahl STV (errechnete bisher gezahlte Lohnsteuer in Cents)
         *
         * @param stv1 Kennzahl STV
         * @see ILohnsteuerOutput#setSTV(Type)
         **/
        public void setSTV(decimal stv1)
        {
            stv = stv1;
        }

        /**
         * Setter Kennzahl SOLZV (Solidaritätszuschlag)
         *
         * @param solzv1 Kennzahl SOLZV
         * @see ILohnsteuerOutput#setSOLZV(Type)
         **/
        public void setSOLZV(decimal solzv1)
        {
            solzv = solzv1;
        }

        /**
         * Setter Kennzahl BKV (Bemessungsgrundlage Vergangenheit in Cents)
         *
         * @param bkv1 Kennzahl BKV
         * @see ILohnsteuerOutput#setBKV(Type)
         **/
        public void setBKV(decimal bkv1)
        {
            bkv = bkv1;
        }

        /**
         * Setter Kennzahl VKVLZZ (Kennzahl vorläufige ESt/Lohnsteuer Übertrag in Cents)
         *
         * @param vkvlzz1 Kennzahl VKVLZZ
         * @see ILohnsteuerOutput#setVKVLZZ(Type)
         **/
        public void setVKVLZZ(decimal vkvlzz1)
        {
            vkvlzz = vkvlzz1;
        }

        /**
         * Setter Kennzahl VKVSONST (Kennzahl vorläufige ESt/Lohnsteuer sonstige in Cents)
         *
         * @param vkvsonst1 Kennzahl VKVSONST
         * @see ILohnsteuerOutput#setVKVSONST(Type)
         **/
        public void setVKVSONST(decimal vkvsonst1)
        {
            vkvsonst = vkvsonst1;
        }

        /**
         * Getter Kennzahl LSTLZZ
         *
         * @return Kennzahl LSTLZZ
         * @see ILohnsteuerOutput#getLSTLZZ()
         **/
        public decimal getLSTLZZ()
        {
            return lstlzz;
        }

        /**
         * Getter Kennzahl SOLZLZZ
         *
         * @return Kennzahl SOLZLZZ
         * @see ILohnsteuerOutput#getSOLZLZZ()
         **/
        public decimal getSOLZLZZ()
        {
            return solzlzz;
        }

        /**
         * Getter Kennzahl BK
         *
         * @return Kennzahl BK
         * @see ILohnsteuerOutput#getBK()
         **/
        public decimal getBK()
        {
            return bk;
        }

        /**
         * Getter Kennzahl STS
         *
         * @return Kennzahl STS
         * @see ILohnsteuerOutput#getSTS()
         **/
        public decimal getSTS()
        {
            return sts;
        }

        /**
         * Getter Kennzahl SOLZS
         *
         * @return Kennzahl SOLZS
         * @see ILohnsteuerOutput#getSOLZS()
         **/
        public decimal getSOLZS()
        {
            return solzs;
        }

        /**
         * Getter Kennzahl BKS
         *
         * @return Kennzahl BKS
         * @see ILohnsteuerOutput#getBKS()
         **/
        public decimal getBKS()
        {
            return bks;
        }

        /**
         * Getter Kennzahl STV
         *
         * @return Kennzahl STV
         * @see ILohnsteuerOutput#getSTV()
         **/
        public decimal getSTV()
        {
            return stv;
        }

        /**
         * Getter Kennzahl SOLZV
         *
         * @return Kennzahl SOLZV
         * @see ILohnsteuerOutput#getSOLZV()
         **/
        public decimal getSOLZV()
        {
            return solzv;
        }

        /**
         * Getter Kennzahl BKV
         *
         * @return Kennzahl BKV
         * @see ILohnsteuerOutput#getBKV()
         **/
        public decimal getBKV()
        {
            return bkv;
        }

        /**
         * Getter Kennzahl VKVLZZ
         *
         * @return Kennzahl VKVLZZ
         * @see ILohnsteuerOutput#getVKVLZZ()
         **/
        public decimal getVKVLZZ()
        {
            return vkvlzz;
        }

        /**
         * Getter Kennzahl VKVSONST
         *
         * @return Kennzahl VKVSONST
         * @see ILohnsteuerOutput#getVKVSONST()
         **/
        public decimal getVKVSONST()
        {
            return vkvsonst;
        }

        /**
         * Setter errechnete Kichensteuer
         *
         * @param kirchensteuer1 errechnete Kirchensteuer
         **/
        public void setKirchensteuer(decimal kirchensteuer1)
        {
            kirchensteuer = kirchensteuer1;
        }

        /**
         * Getter errechnete Kirchensteuer
         *
         * @return errechnete Kirchensteuer
         **/
        public decimal getKirchensteuer()
        {
            return kirchensteuer;
        }

        /**
         * Setter Lohnsteuer-Gesamt
         *
         * @param lohnsteuergesamt1 Lohnsteuer-Gesamt
         **/
        public void setLohnsteuerGesamt(decimal lohnsteuergesamt1)
        {
            lohnsteuergesamt = lohnsteuergesamt1;
        }

        /**
         * Getter Lohnsteuer-Gesamt
         *
         * @return Lohnsteuer-Gesamt
         **/
        public decimal getLohnsteuerGesamt()
        {
            return lohnsteuergesamt;
        }

        /**
         * Getter Lohnsteuer
         *
         * @return errechnete Lohnsteuer
         **/
        public decimal getLohnsteuer()
        {
            // Converts cents to euros. For example, 12,345 becomes 123.45.
            return lstlzz/100;
        }

        /**
         * Getter Soli
         *
         * @return errechneter Solidaritätszuschlag
         **/
        public decimal getSOLI()
        {
            return solzlzz/100;
        }
    }
}
