/*
 * Holds eight current payment amounts, four for insurance premiums and contributions and four for
 * saving rates, and adds them into two group totals and one overall total. Each amount has a set
 * and get method and a property, and both write the same field. reset puts every amount back to
 * zero, and the clone methods copy through shallowCopy.
 */
using System;
using Common_Core.Basisklassen;
using EvraRia.Util;

namespace Common_Core.Model.SzenarioDaten.Ruhestandsbedarf
{
    [Serializable]
    public class HeutigeBelastungenVersicherungUndErsparnis : AbstractBaseObject, ICloneable
	{
        public void setPraemienZuLebensversicherungen(decimal value)
        {
            praemienZuLebensversicherungen = value;
        }

        public decimal getPraemienZuLebensversicherungen()
        {
            return praemienZuLebensversicherungen;
        }

        public void setPraemienZuSachUndPersonenversicherungen(decimal value)
        {
            praemienZuSachUndPersonenversicherungen = value;
        }

        public decimal getPraemienZuSachUndPersonenversicherungen()
        {
            return praemienZuSachUndPersonenversicherungen;
        }

        public void setBeitraegeZurBetrieblichenAltersvorsorge(decimal value)
        {
            beitraegeZurBetrieblichenAltersvorsorge = value;
        }

        public decimal getBeitraegeZurBetrieblichenAltersvorsorge()
        {
            return beitraegeZurBetrieblichenAltersvorsorge;
        }

        public void setBeitraegeZuSonstigenRentenversicherungen(decimal value)
        {
            beitraegeZuSonstigenRentenversicherungen = value;
        }

        public decimal getBeitraegeZuSonstigenRentenversicherungen()
        {
            return beitraegeZuSonstigenRentenversicherungen;
        }

        public void setSparrateInvestmentfonds(decimal value)
        {
            sparrateInvestmentfonds = value;
        }

        public decimal getSparrateInvestmentfonds()
        {
            return sparrateInvestmentfonds;
        }

        public void setSparrateSpareinlage(decimal value)
        {
            sparrateSpareinlage = value;
        }

        public decimal getSparrateSpareinlage()
        {
            return sparrateSpareinlage;
        }

        public void setPraemienBausparvertraege(decimal value)
        {
            praemienBausparvertraege = value;
        }

        public decimal getPraemienBausparvertraege()
        {
            return praemienBausparvertraege;
        }

        public void setSonstigeZahlungen(decimal value)
        {
            sonstigeZahlungen = value;
        }

        public decimal getSonstigeZahlungen()
        {
            return sonstigeZahlungen;
        }

        /// <summary>
        /// Insurance group: life insurance, property and personal insurance, company pension
        /// contributions and other pension insurance; example 100 + 50 + 80 + 20 = 250.
        /// </summary>
        public decimal getSummePraemienVersicherungen()
        {
            return getPraemienZuLebensversicherungen() + getPraemienZuSachUndPersonenversicherungen() +
                        getBeitraegeZurBetrieblichenAltersvorsorge() + getBeitraegeZuSonstigenRentenversicherungen();
        }

        /// <summary>
        /// Saving group: fund saving rate, savings deposit, building savings premiums and other
        /// payments; example 150 + 50 + 40 + 10 = 250.
        /// </summary>
        public decimal getSummeSparratenErsparnisbildung()
        {
            return getSparrateInvestmentfonds() + getSparrateSpareinlage() + getPraemienBausparvertraege() + getSonstigeZahlungen();
        }

        /// <summary>
        /// Builds on the two group sums, so a new amount must go into one of them to count here;
        /// with the examples above the total is 500.
        /// </summary>
        public decimal getSummePraemienVersicherungenSparratenErsparnisbildung()
        {
            return getSummePraemienVersicherungen() + getSummeSparratenErsparnisbildung();
        }

        /// <summary>
        /// Delegates to shallowCopy; the typed clone below only casts this result.
        /// </summary>
        public Object Clone()
        {
            return this.shallowCopy();
        }

        /// <summary>
        /// Only clears the dirty flag; the amounts stay as they are.
        /// </summary>
        protected override void cleanUp()
        {
             setDirty(false);
        }

        /// <summary>
        /// Goes through the setters for all eight amounts, so after this every sum returns 0.
        /// </summary>
        public void reset()
        {
            setPraemienZuLebensversicherungen(0M);
            setPraemienZuSachUndPersonenversicherungen(0M);
            setBeitraegeZurBetrieblichenAltersvorsorge(0M);
            setBeitraegeZuSonstigenRentenversicherungen(0M);
            setSparrateInvestmentfonds(0M);
            setSparrateSpareinlage(0M);
            setPraemienBausparvertraege(0M);
            setSonstigeZahlungen(0M);
        }


        /// <summary>
        /// Typed form of Clone; the cast cannot fail because Clone returns this type.
        /// </summary>
        public HeutigeBelastungenVersicherungUndErsparnis clone()
        {
            return (HeutigeBelastungenVersicherungUndErsparnis)Clone();
        }

        #region Properties

        /// <summary>
        /// The properties read and write the fields directly, with the same effect as the set and
        /// get methods above.
        /// </summary>
        public decimal PraemienZuLebensversicherungen { 
			get { return praemienZuLebensversicherungen; }
			set { praemienZuLebensversicherungen = value; } 
		}

        public decimal PraemienZuSachUndPersonenversicherungen 
		{ 
			get { return praemienZuSachUndPersonenversicherungen; }
			set { praemienZuSachUndPersonenversicherungen = value; } 
		}

        public decimal BeitraegeZurBetrieblichenAltersvorsorge { 
			get { return beitraegeZurBetrieblichenAltersvorsorge; }
			set { beitraegeZurBetrieblichenAltersvorsorge = value; } 
		}

        public decimal BeitraegeZuSonstigenRentenversicherungen { 
			get { return beitraegeZuSonstigenRentenversicherungen; }
			set { beitraegeZuSonstigenRentenversicherungen = value; } 		
		}

        public decimal SparrateInvestmentfonds { 
			get { return sparrateInvestmentfonds; }
			set { sparrateInvestmentfonds = value; }
		}

        public decimal SparrateSpareinlage { 
			get { return sparrateSpareinlage; }
			set { sparrateSpareinlage = value; } 
		}

        public decimal PraemienBausparvertraege { 
			get { return praemienBausparvertraege; }
			set { praemienBausparvertraege = value; } 
		}

        public decimal SonstigeZahlungen 
        { 
			get { return sonstigeZahlungen; }
			set { sonstigeZahlungen = value; }  
		}

        #endregion

        #region Attributes

        /// <summary>
        /// The eight amounts below start at zero and have no range check, so negative values lower
        /// the sums.
        /// </summary>
        private decimal beitraegeZuSonstigenRentenversicherungen;

        private decimal beitraegeZurBetrieblichenAltersvorsorge;

        private decimal praemienBausparvertraege;

        private decimal praemienZuLebensversicherungen;

        private decimal praemienZuSachUndPersonenversicherungen;

        private decimal sonstigeZahlungen;

        private decimal sparrateInvestmentfonds;

        private decimal sparrateSpareinlage;
        #endregion

    }
}
