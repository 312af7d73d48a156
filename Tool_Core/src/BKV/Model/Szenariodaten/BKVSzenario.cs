/*
 * Holds the settings of a BKV calculation scenario and computes contributions from a tariff table.
 * initSzenario deserialises that table from Tarife.xml in the configured application folder.
 * getTarif, getGesamtBeitrag and getBeitragMitarbeiter all search the table, so they depend on
 * initSzenario having run. The employee list is set from outside and feeds the count of
 * statutorily insured employees that decides isPauschalBesteuerung.
 */
using System;
using System.Xml;
using System.Xml.Serialization;
using Common_Base.Config;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Core.Model.SzenarioDaten;
using Tool_Core.BKV.Model.Interfaces;
using Tool_Core.BKV.Model.Types;
using Tool_Core.BKV.Service.Output;

namespace Tool_Core.BKV.Model.Szenariodaten
{
    public class BKVSzenario : Szenario
    {
        private IListJN<Tarif> tarife;

        private IListJN<IMitarbeiter> mitarbeiter;

        private IOutputBKV outputBkv;

        /// <summary>
        /// Company tax rate as a fraction, starting at 0.3.
        /// </summary>
        private Decimal unternehmensSteuersatz = 0.3M;

        /// <summary>
        /// Employer's part of the contribution. It is an amount in euro when kostenuebernahmeInEuro
        /// is true, and otherwise a fraction of the contribution.
        /// </summary>
        private Decimal agAnteilBKV;

        private Boolean mitUnternehmensSteuersatz = true;

        private Boolean kostenuebernahmeInEuro = true;

        private Tariftyp tariftyp = Tariftyp.BKV3;

        private Boolean kombiVorsorgePro;

        private Finanzierung finanzierung;

        public BKVSzenario()
            : base()
        {
            mitarbeiter = new ListJN<IMitarbeiter>();
            setOutputBkv(new OutputBKV());
        }

        protected override void initSzenario()
        {
            base.initSzenario();

            // The file name is appended directly to the configured conf path, so that path has to
            // end with a separator.
            using (XmlTextReader reader = new XmlTextReader(ConfigManager.getInstance().getApplicationSettings().getApplicationConfPath() + "Tarife.xml"))
            {
                // With no resolver, the reader does not resolve external references in the file,
                // such as a DTD.
                reader.XmlResolver = null;
                XmlSerializer tarifEinladenSerializer = new XmlSerializer(typeof(ListJN<Tarif>));

                tarife = (IListJN<Tarif>)tarifEinladenSerializer.Deserialize(reader);
            }
        }

        public void setMitarbeiter(IListJN<IMitarbeiter> value)
        {
            this.mitarbeiter = value;
        }

        public IListJN<IMitarbeiter> getMitarbeiter()
        {
            return mitarbeiter;
        }

        public void setOutputBkv(IOutputBKV value)
        {
            this.outputBkv = value;
        }

        public IOutputBKV getOutputBkv()
        {
            return outputBkv;
        }

        public void setUnternehmensSteuersatz(Decimal value)
        {
            this.unternehmensSteuersatz = value;
        }

        public Decimal getUnternehmensSteuersatz()
        {
            return unternehmensSteuersatz;
        }

        public void setAGAnteilBKV(Decimal value)
        {
            this.agAnteilBKV = value;
        }

        public Decimal getAGAnteilBKV()
        {
            return agAnteilBKV;
        }

        public void setMitUnternehmensSteuersatz(Boolean value)
        {
            this.mitUnternehmensSteuersatz = value;
        }

        public Boolean isMitUnternehmensSteuersatz()
        {
            return mitUnternehmensSteuersatz;
        }

        public void setTarifTyp(Tariftyp value)
        {
            this.tariftyp = value;
        }

        public Tariftyp getTarifTyp()
        {
            return tariftyp;
        }

        public void setFinanzierung(Finanzierung value)
        {
            this.finanzierung = value;
        }

        public Finanzierung getFinanzierung()
        {
            return finanzierung;
        }

        public Boolean isKostenuebernahmeInEuro()
        {
            return kostenuebernahmeInEuro;
        }

        public void setKostenuebernahmeInEuro(Boolean value)
        {
            this.kostenuebernahmeInEuro = value;
        }

        public Boolean isKombiVorsorgePro()
        {
            return kombiVorsorgePro;
        }

        public void setKombiVorsorgePro(Boolean value)
        {
            this.kombiVorsorgePro = value;
        }

        public IListJN<Tarif> getTarife()
        {
            return tarife;
        }

        /// <summary>
        /// Returns the first tariff whose inclusive age range contains alter and whose type and
        /// financing match. With no match it returns a new Tarif whose contribution is 0.
        /// </summary>
        public Tarif getTarif(int alter, Tariftyp tariftyp1, Finanzierung finanzierung1)
        {
            foreach (Tarif tarif in tarife)
            {
                if (alter >= tarif.getAlterVon() && alter <= tarif.getAlterBis() &&
                    tarif.getTarifart().Equals(tariftyp1) && tarif.getFinanzierung().Equals(finanzierung1))
                {
                    return tarif;
                }
            }
            return new Tarif();
        }

        public Decimal getGesamtBeitrag(int alter, Tariftyp tariftyp1, Finanzierung finanzierung1)
        {
            // Adds the BKVPro tariff for the same age and financing when kombiVorsorgePro is set,
            // so a base of 40 and a BKVPro contribution of 12 give 52.
            return this.getTarif(alter, tariftyp1, finanzierung1).getBeitrag() + (this.isKombiVorsorgePro() ? this.getTarif(alter, Tariftyp.BKVPro, finanzierung1).getBeitrag() : 0);
        }

        /// <summary>
        /// Uses the scenario's own financing rather than a parameter. For Eigenanteil the result is
        /// 0. Otherwise the base plus any BKVPro contribution, floored at 0, is reduced by
        /// agAnteilBKV. With a contribution of 40, a fraction of 0.25 gives 30 after roundDefault,
        /// 25 in euro gives 15, and 50 in euro gives 0.
        /// </summary>
        public Decimal getBeitragMitarbeiter(int alter, Tariftyp tariftyp1)
        {
            if (this.finanzierung == Finanzierung.Eigenanteil)
            {
                return 0;
            }

            Decimal kombiPro = this.isKombiVorsorgePro() ? this.getTarif(alter, Tariftyp.BKVPro, this.finanzierung).getBeitrag() : 0;

            if (!this.kostenuebernahmeInEuro)
            {
                Decimal beitrag = Math.Max(this.getTarif(alter, tariftyp1, this.finanzierung).getBeitrag() + kombiPro, 0);
                return MathUtilsJN.roundDefault(Math.Max(beitrag * (1 - this.agAnteilBKV), 0));
            }
            else
            {
                Decimal beitrag = Math.Max(this.getTarif(alter, tariftyp1, this.finanzierung).getBeitrag() + kombiPro, 0);
                return Math.Max(beitrag - this.agAnteilBKV, 0);
            }
        }

        /// <summary>
        /// The getter casts the stored list to ListJN, so only a ListJN may have been stored
        /// through setMitarbeiter.
        /// </summary>
        public ListJN<IMitarbeiter> Mitarbeiter {
            get
            {
                return (ListJN<IMitarbeiter>)this.getMitarbeiter();
            }
            set
            {
                this.setMitarbeiter(value);
            }
        }

        public Decimal UnternehmensSteuersatz
        {
            get { return unternehmensSteuersatz; }
            set { unternehmensSteuersatz = value; }
        }

        public Decimal AGAnteilBKV
        {
            get { return agAnteilBKV; }
            set { agAnteilBKV = value; }
        }

        public Boolean MitUnternehmensSteuersatz
        {
            get { return mitUnternehmensSteuersatz; }
            set { mitUnternehmensSteuersatz = value; }
        }

        public Finanzierung Finanzierung
        {
            get { return finanzierung; }
            set { finanzierung = value; }
        }

        public Boolean KostenuebernahmeInEuro
        {
            get
            {
                return this.isKostenuebernahmeInEuro();
            }
            set
            {
                this.setKostenuebernahmeInEuro(value);
            }
        }

        /// <summary>
        /// Counts employees whose Krankenversicherung is Gesetzlich; privately insured ones are
        /// skipped.
        /// </summary>
        public Int32 getAnzahlMitarbeiterGesetzlich()
        {
            int anzahlmitarbeiter = 0;

            for (int i = 0; i < this.mitarbeiter.size(); i++)
            {
                if (this.mitarbeiter.get(i).getKrankenversicherung() == Common_Base_Calc.Types.Enums.Krankenversicherung.Gesetzlich)
                {
                    anzahlmitarbeiter++;
                }
            }
            return anzahlmitarbeiter;
        }

        /// <summary>
        /// True from 20 statutorily insured employees upward, so 19 gives false and 20 gives true.
        /// </summary>
        public Boolean isPauschalBesteuerung()
        {
            return this.getAnzahlMitarbeiterGesetzlich() >= 20;
        }
    }
}
