/*
 * Gathers the pay data for one person: gross bases with their adjust flags, VL contributions, and
 * two lists of extra entries. Each getSonstige method walks its list on every call and sums the
 * amounts whose flag matches, so the totals are never cached and always reflect the current list
 * contents. The VL getters derive values instead of returning fields alone: the first-time
 * employer amount only counts when no VL exists yet. Each value is reachable through both get/set
 * methods and properties, and several properties return raw fields where the getters apply logic.
 */
namespace Common_Base_Calc.Types.Personendaten.Lohndaten
{
    using Common_Base_Calc.Types.Enums;
    using Common_Base_Calc.Types.Personendaten.Interfaces;
    using EvraRia.Collection;
    using EvraRia.Collection.Interfaces;

    public class Lohndaten : ILohndaten
    {
        private bool steuerBruttoAnpassen;
        private bool svBruttoAnpassen;
        private decimal svBrutto;
        private decimal steuerBrutto;
        private decimal kinderfreibetrag;
        private bool pflegezuschlag;
        private decimal vlBeitragArbeitgeber;
        private decimal vlBeitragArbeitgeberErstbezug;
        private decimal vlBeitragArbeitnehmer;
        private IListJN<BruttoBezug> bruttoBezuege;
        private IListJN<NettoAbBezug> nettoAbBezuege;

        /// <summary>
        /// Both lists start empty and non-null, so the sum methods return 0 on a fresh object
        /// rather than throwing.
        /// </summary>
        public Lohndaten()
        {
            this.bruttoBezuege = new ListJN<BruttoBezug>();
            this.nettoAbBezuege = new ListJN<NettoAbBezug>();
        }

        public void setSteuerBruttoAnpassen(bool anpassen)
        {
            this.steuerBruttoAnpassen = anpassen;
        }

        public bool isSteuerBruttoAnpassen()
        {
            return this.steuerBruttoAnpassen;
        }

        public void setSVBruttoAnpassen(bool anpassen)
        {
            this.svBruttoAnpassen = anpassen;
        }

        public bool isSVBruttoAnpassen()
        {
            return this.svBruttoAnpassen;
        }

        public void setSVBrutto(decimal value)
        {
            this.svBrutto = value;
        }

        public decimal  getSVBrutto()
        {
            return this.svBrutto;
        }

        public void setSteuerBrutto(decimal value)
        {
            this.steuerBrutto = value;
        }

        public decimal  getSteuerBrutto()
        {
            return this.steuerBrutto;
        }

        public void setKinderfreibetrag(decimal freibetrag)
        {
            this.kinderfreibetrag = freibetrag;
        }

        public decimal  getKinderfreibetrag()
        {
            return this.kinderfreibetrag;
        }

        public bool isPflegezuschlag()
        {
            return this.pflegezuschlag;
        }

        public void setPflegezuschlag(bool zuschlag)
        {
            this.pflegezuschlag = zuschlag;
        }

        public decimal  getVLBeitragArbeitgeber()
        {
            return this.vlBeitragArbeitgeber;
        }

        public void setVLBeitragArbeitgeber(decimal value)
        {
            this.vlBeitragArbeitgeber = value;
        }

        /// <summary>
        /// Gives 0 whenever isBestehendeVL is true, so the stored first-time amount only takes
        /// effect while no VL contribution exists yet.
        /// </summary>
        public decimal  getVLBeitragArbeitgeberErstbezug()
        {
            if (this.isBestehendeVL())
            {
                return 0;
            }
            return this.vlBeitragArbeitgeberErstbezug;
        }

        public void setVLBeitragArbeitgeberErstbezug(decimal value)
        {
            this.vlBeitragArbeitgeberErstbezug = value;
        }

        /// <summary>
        /// Example: employer 0, employee 0 and first-time 20 give 20; employer 0, employee 40 and
        /// first-time 20 give 0, because the 20 is dropped; employer 26 and first-time 20 give 26.
        /// </summary>
        public decimal  getVLBeitragArbeitgeberGesamt()
        {
            return this.getVLBeitragArbeitgeber() + this.getVLBeitragArbeitgeberErstbezug();
        }

        public decimal  getVLBeitragArbeitnehmer()
        {
            return this.vlBeitragArbeitnehmer;
        }

        public void setVLBeitragArbeitnehmer(decimal value)
        {
            this.vlBeitragArbeitnehmer = value;
        }

        /// <summary>
        /// Only strictly positive amounts count, so zero or negative employer and employee values
        /// both mean that no VL exists.
        /// </summary>
        public bool isBestehendeVL()
        {
            return this.getVLBeitragArbeitgeber() > 0 || this.getVLBeitragArbeitnehmer() > 0;
        }

        /// <summary>
        /// Stores the given list reference itself, so later changes to that list show up in every
        /// sum; passing null makes the sum methods throw when they enumerate.
        /// </summary>
        public void setBruttoBezuege(IListJN<BruttoBezug> value)
        {
            this.bruttoBezuege = value;
        }

        public IListJN<BruttoBezug> getBruttoBezuege()
        {
            return this.bruttoBezuege;
        }

        public void setNettoAbBezuege(IListJN<NettoAbBezug> value)
        {
            this.nettoAbBezuege = value;
        }

        public IListJN<NettoAbBezug> getNettoAbBezuege()
        {
            return this.nettoAbBezuege;
        }

        /// <summary>
        /// Adds every entry's amount whatever its flags are, so this total can exceed each of the
        /// filtered Steuer, SV and GB sums; an empty list gives 0.
        /// </summary>
        public decimal  getSonstigeBruttoBezuege()
        {
            decimal  sonstigeBruttoBezuege = 0;
            foreach (IBruttoBezug bruttoBezug in this.getBruttoBezuege())
            {
                sonstigeBruttoBezuege += bruttoBezug.getBetrag();
            }
            return sonstigeBruttoBezuege;
        }

        /// <summary>
        /// Only ABZUG entries count; BEZUG entries and any other flag value are skipped, so
        /// deductions and additions are summed by separate methods rather than netted here.
        /// </summary>
        public decimal  getSonstigeNettoAbzuege()
        {
            decimal  sonstigeNettoAbzuege = 0;
            foreach (INettoAbBezug nettoAbBezug in this.getNettoAbBezuege())
            {
                if (nettoAbBezug.getNettoBeAbzugMerkmal() == NettoBeAbzugMerkmal.ABZUG)
                {
                    sonstigeNettoAbzuege += nettoAbBezug.getBetrag();
                }
            }
            return sonstigeNettoAbzuege;
        }

        public decimal  getSonstigeNettoBezuege()
        {
            decimal  sonstigeNettoBezuege = 0;
            foreach (INettoAbBezug nettoAbBezug in this.getNettoAbBezuege())
            {
                if (nettoAbBezug.getNettoBeAbzugMerkmal() == NettoBeAbzugMerkmal.BEZUG)
                {
                    sonstigeNettoBezuege += nettoAbBezug.getBetrag();
                }
            }
            return sonstigeNettoBezuege;
        }

        /// <summary>
        /// Includes an entry only when its tax flag equals BRUTTO_STEUERPFLICHTIG; every other
        /// value, including the enum default if it differs, leaves the entry out.
        /// </summary>
        public decimal  getSonstigeBruttoBezuegeSteuer()
        {
            decimal  sonstigeBruttoBezuegeSteuer = 0;
            foreach (IBruttoBezug bruttoBezug in this.getBruttoBezuege())
            {
                if (bruttoBezug.getSteuerMerkmal() == SteuerMerkmal.BRUTTO_STEUERPFLICHTIG)
                {
                    sonstigeBruttoBezuegeSteuer += bruttoBezug.getBetrag();
                }
            }
            return sonstigeBruttoBezuegeSteuer;
        }

        /// <summary>
        /// Same pattern as the tax sum, filtered on BRUTTO_SVPFLICHTIG.
        /// </summary>
        public decimal  getSonstigeBruttoBezuegeSV()
        {
            decimal  sonstigeBruttoBezuegeSV = 0;
            foreach (IBruttoBezug bruttoBezug in this.getBruttoBezuege())
            {
                if (bruttoBezug.getSvMerkmal() == SVMerkmal.BRUTTO_SVPFLICHTIG)
                {
                    sonstigeBruttoBezuegeSV += bruttoBezug.getBetrag();
                }
            }
            return sonstigeBruttoBezuegeSV;
        }

        /// <summary>
        /// Same pattern again, filtered on LOHNGESAMT_RELEVANT.
        /// </summary>
        public decimal  getSonstigeBruttoBezuegeGB()
        {
            decimal  sonstigeBruttoBezuegeGB = 0;
            foreach (IBruttoBezug bruttoBezug in this.getBruttoBezuege())
            {
                if (bruttoBezug.getLohnGesamtMerkmal() == LohnGesamtMerkmal.LOHNGESAMT_RELEVANT)
                {
                    sonstigeBruttoBezuegeGB += bruttoBezug.getBetrag();
                }
            }
            return sonstigeBruttoBezuegeGB;
        }

        public bool SteuerBruttoAnpassen
        {
            get { return steuerBruttoAnpassen; }
            set { steuerBruttoAnpassen = value; }
        }

        public bool SVBruttoAnpassen
        {
            get { return svBruttoAnpassen; }
            set { svBruttoAnpassen = value; }
        }

        public decimal  SVBrutto
        {
            get { return svBrutto; }
            set { svBrutto = value; }
        }

        public decimal  SteuerBrutto
        {
            get { return steuerBrutto; }
            set { steuerBrutto = value; }
        }

        public decimal  Kinderfreibetrag
        {
            get { return kinderfreibetrag; }
            set { kinderfreibetrag = value; }
        }

        public bool Pflegezuschlag
        {
            get { return pflegezuschlag; }
            set { pflegezuschlag = value; }
        }

        public decimal  VLBeitragArbeitgeber
        {
            get { return vlBeitragArbeitgeber; }
            set { vlBeitragArbeitgeber = value; }
        }

        /// <summary>
        /// Unlike getVLBeitragArbeitgeberErstbezug, this property returns the stored amount without
        /// the isBestehendeVL check, so the two can report different values.
        /// </summary>
        public decimal  VLBeitragArbeitgeberErstbezug
        {
            get { return vlBeitragArbeitgeberErstbezug; }
            set { vlBeitragArbeitgeberErstbezug = value; }
        }

        public decimal  VLBeitragArbeitnehmer
        {
            get { return vlBeitragArbeitnehmer; }
            set { vlBeitragArbeitnehmer = value; }
        }

        /// <summary>
        /// The getter casts the stored interface to ListJN, so after setBruttoBezuege receives some
        /// other IListJN implementation this getter throws InvalidCastException; a null list passes
        /// through as null.
        /// </summary>
        public ListJN<BruttoBezug> BruttoBezuege
        {
            get { return (ListJN<BruttoBezug>) bruttoBezuege; }
            set { bruttoBezuege = value; }
        }

        /// <summary>
        /// The same cast applies here: the getter throws InvalidCastException when
        /// setNettoAbBezuege stored a non-ListJN list.
        /// </summary>
        public ListJN<NettoAbBezug> NettoAbBezuege
        {
            get { return (ListJN<NettoAbBezug>) nettoAbBezuege; }
            set { nettoAbBezuege = value; }
        }
    }
}
