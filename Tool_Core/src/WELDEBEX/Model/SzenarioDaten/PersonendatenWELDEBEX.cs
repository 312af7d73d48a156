/*
 * Holds WELDEBEX per-person data: role, tariff, two payment flags and a fixed list of other
 * provision expenses. init must run before the list is used, because the list field is null until
 * then and setAV, setAVManuell and getVorsorgeaufwendungenSonstige all rely on it. setAV locks the
 * unemployment insurance entry to a computed amount, and setAVManuell opens it for manual entry
 * again. cleanUp recalculates the whole scenario when the object is dirty.
 */
using Common_Base_Calc.Types.Enums;

using EvraRia.Collection;




namespace Tool_Core.WELDEBEX.Model.SzenarioDaten

{
    public class PersonendatenWELDEBEX : Common_Core.Basisklassen.AbstractBaseObject

    {

        

        private VIPA vipa;



        private ListJN<SonstigerVorsorgeaufwand> vorsorgeaufwendungenSonstige;



        private WELDEBEXTarif tarif;

        /// <summary>
        /// Both year flags start as true and stay so until the setters change them.
        /// </summary>
        private bool zahlungJahr1 = true;
        private bool zahlungJahr2 = true;



        public ListJN<SonstigerVorsorgeaufwand> getVorsorgeaufwendungenSonstige()

        {

            return this.vorsorgeaufwendungenSonstige;

        }

        /// <summary>
        /// Creates a new list on every call, so calling it again drops all entered amounts. The
        /// list holds eight entries in this order: the first of type AV, the last of type LV and
        /// the rest Sonstiger.
        /// </summary>
        public void init()

        {

            this.vorsorgeaufwendungenSonstige = new ListJN<SonstigerVorsorgeaufwand>();

            this.vorsorgeaufwendungenSonstige.add(new SonstigerVorsorgeaufwand("gesetzliche Arbeitslosenversicherung", SonstigerVorsorgeAufwandType.AV));

            this.vorsorgeaufwendungenSonstige.add(new SonstigerVorsorgeaufwand("private Haftpflichtversicherung", SonstigerVorsorgeAufwandType.Sonstiger));

            this.vorsorgeaufwendungenSonstige.add(new SonstigerVorsorgeaufwand("private Kfz-Versicherung (Haftpflicht)", SonstigerVorsorgeAufwandType.Sonstiger));

            this.vorsorgeaufwendungenSonstige.add(new SonstigerVorsorgeaufwand("private Berufsunfähigkeitsversicherung", SonstigerVorsorgeAufwandType.Sonstiger));

            this.vorsorgeaufwendungenSonstige.add(new SonstigerVorsorgeaufwand("private Unfallversicherung", SonstigerVorsorgeAufwandType.Sonstiger));

            this.vorsorgeaufwendungenSonstige.add(new SonstigerVorsorgeaufwand("private Pflegezusatzversicherung", SonstigerVorsorgeAufwandType.Sonstiger));

            this.vorsorgeaufwendungenSonstige.add(new SonstigerVorsorgeaufwand("reine Risikolebensversicherung", SonstigerVorsorgeAufwandType.Sonstiger));

            this.vorsorgeaufwendungenSonstige.add(new SonstigerVorsorgeaufwand("Lebensversicherungen (Abschluss vor 2005)", SonstigerVorsorgeAufwandType.LV));

        }

        public WELDEBEXTarif getTarif()

        {

            return this.tarif;

        }

        public void setTarif(WELDEBEXTarif tarif)

        {

            this.tarif = tarif;

        }

        



        public VIPA getVIPA()

        {

            return this.vipa;

        }

        public void setVIPA(VIPA vipa)

        {

            this.vipa = vipa;

        }

        public void SetZahlungJahr1(bool zahlung)

        {

            zahlungJahr1 = zahlung;

        }

        public bool isZahlungJahr1()

        {

            return zahlungJahr1;

        }

        public void SetZahlungJahr2(bool zahlung)

        {

            zahlungJahr2 = zahlung;

        }

        public bool isZahlungJahr2()

        {

            return zahlungJahr2;

        }



        /// <summary>
        /// Recalculates the whole scenario only when something changed, and clears the dirty flag
        /// before recalculating. The cast assumes the customer's scenario is a WELDEBEXSzenario.
        /// </summary>
        protected override void cleanUp()

        {

            if (this.isDirty())

            {

                this.setDirty(false);

                ((WELDEBEXSzenario)this.getKunde().getSzenario()).berechneDaten();

            }

        }


        /// <summary>
        /// Updates only the first AV entry: it becomes read-only and gets the amount and a payment
        /// frequency of 12, so its yearly value is 12 × beitragAV. If no AV entry exists, nothing
        /// changes.
        /// </summary>
        internal void setAV(decimal beitragAV)

        {

            foreach (SonstigerVorsorgeaufwand av in getVorsorgeaufwendungenSonstige())

            {

                if (av.getSonstigerVorsorgeAufwandType() == SonstigerVorsorgeAufwandType.AV)

                {

                    av.setReadOnly(true);

                    av.setBetrag(beitragAV);

                    av.setZahlungsweise(12);

                    break;

                }

            }

        }

        /// <summary>
        /// Makes the first AV entry editable again but keeps its amount and frequency.
        /// </summary>
        internal void setAVManuell()

        {

            foreach (SonstigerVorsorgeaufwand av in getVorsorgeaufwendungenSonstige())

            {

                if (av.getSonstigerVorsorgeAufwandType() == SonstigerVorsorgeAufwandType.AV)

                {

                    av.setReadOnly(false);

                    break;

                }

            }

        }

    }

}
