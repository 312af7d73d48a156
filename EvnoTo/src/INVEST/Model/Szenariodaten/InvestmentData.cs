using System;
using System.Xml.Serialization;
using System.Xml;

using Common_Base.Delegates;

using Common_Core.Basisklassen;
using Common_Core.Model.Kundendaten;
using Common_Core.Util;

using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

using EvnoTo.INVEST.Model.Types.Enums;

namespace EvnoTo.INVEST.Model.Szenariodaten
{
    /// <summary>
    /// Daten für die Fonds-Investment Berechnung.
    /// </summary>
    public class InvestmentData : AbstractBaseObject
    {
		// max. Anzahl Fonds, die der Vermittler selektieren kann (FENTATIA nicht mitgezählt)
		public const int MAXSELECTABLEFONDS = 10;

		// die Id des FENTATIA-Fonds im Backend (demo und Produktivsystem identisch)
		public const string UWPID = "{4482C231-ED19-4f43-9A59-C14AF73BF51F}";

		/// <summary>
		/// Catalogue of all funds, loaded once from the embedded FendeDors.xml resource; it never
		/// changes after construction, so cached lists derived from it stay valid.
		/// </summary>
		private readonly IListJN<FendeDor> fondsVorhanden;
		private Investmentwahl investmentwahl;
		private Produktauswahl produktauswahl;
		private bool fentatiaVorgabe = false;
		/// <summary>
		/// Current guaranteed-fund share as a fraction (0.05 = 5 %); only reported while fentatiaVorgabe
		/// is true.
		/// </summary>
		private decimal fentatiaFondsAnteil = (decimal)0.05;
		private decimal fentatiaFondsAnteilDefault = (decimal)0.05;
		private IListJN<InvestmentFond> fondsSelected = null;
		private IListJN<FendeDor> gnrFunds = null;
		private bool showFragenListe = false;

		/// <summary>
		/// Deserializing the whole catalogue happens on every construction, so each scenario gets
		/// its own list instance.
		/// </summary>
		public InvestmentData()
		{
			using (XmlTextReader xmlreader = new XmlTextReader(ResourceHelper.getResourceStream("FendeDors.xml")))
			{
				XmlSerializer ser = new XmlSerializer(typeof(ListJN<FendeDor>));
				this.fondsVorhanden = (IListJN<FendeDor>)ser.Deserialize(xmlreader);
			}

			this.fondsSelected = new ListJN<InvestmentFond>();
		}

        public void setProduktauswahl(Produktauswahl value)
        {
			Produktauswahl oldValue = this.produktauswahl;
			this.produktauswahl = value;
			// Only a real product change drops the FENTATIA; setting the same product again keeps the
			// selection. This dereferences the old value, so the field must hold a value before
			// the first call.
			if (!oldValue.Equals(this.produktauswahl))
			{
				this.setFENTATIA(0M, false);
			}
			this.doDataChangedEvent(oldValue, this.produktauswahl);
        }

        public Produktauswahl getProduktauswahl()
        {
            return this.produktauswahl;
        }

        public void setInvestmentwahl(Investmentwahl value)
        {
			Investmentwahl oldValue = this.investmentwahl;
			this.investmentwahl = value;
			// Unlike the EBT variant, any investment choice here always switches the FENTATIA off and
			// removes it from the selection.
			this.setFENTATIA(0, false);
			this.doDataChangedEvent(oldValue, this.investmentwahl);
        }

		/// <summary>
		/// Setzt die Investmentwahl in der Szenarioebene EBT
		/// </summary>
		/// <param name="value"></param>
        public void setInvestmentwahlEBT(Investmentwahl value)
        {
			Investmentwahl oldValue = this.investmentwahl;
			this.investmentwahl = value;
			// EP and EFA start with the default share, FENTATIA100 puts everything into the FENTATIA (share
			// 1), APM removes it. Any other value leaves the FENTATIA state untouched.
			if (value == Investmentwahl.EP)
			{
				this.setFENTATIA(this.getFENTATIAFondsAnteilDefault(), true);
			}
			else if (value == Investmentwahl.APM)
			{
				this.setFENTATIA(0M, false);
			}
			else if (value == Investmentwahl.EFA)
			{
				this.setFENTATIA(this.getFENTATIAFondsAnteilDefault(), true);
			}
			else if (value == Investmentwahl.FENTATIA100)
			{
				this.setFENTATIA(1M, true);
			}

			this.doDataChangedEvent(oldValue, this.investmentwahl);
        }

        public Investmentwahl getInvestmentwahl()
        {
            return this.investmentwahl;
        }

        public void setFENTATIAVorgabe(bool value)
        {
			bool oldValue = this.fentatiaVorgabe;
            this.fentatiaVorgabe = value;
			this.doDataChangedEvent(oldValue, this.fentatiaVorgabe);
        }

        public bool isFENTATIAVorgabe()
        {
            return this.fentatiaVorgabe;
        }

        public void setFENTATIAFondsAnteil(decimal value)
        {
			decimal oldValue = this.fentatiaFondsAnteil;
			this.fentatiaFondsAnteil = value;
			this.doDataChangedEvent(oldValue, this.fentatiaFondsAnteil);
		}

        public void setFENTATIAFondsAnteilDefault(decimal value)
        {
			decimal oldValue = this.fentatiaFondsAnteilDefault;
			this.fentatiaFondsAnteilDefault = value;
			this.doDataChangedEvent(oldValue, this.fentatiaFondsAnteilDefault);
        }

        public decimal getFENTATIAFondsAnteil()
        {
			// Callers get 0 whenever FENTATIA is off, so getAPMAnteil then yields 1 (all in APM)
			// regardless of the stored share.
			if (!this.isFENTATIAVorgabe())
			{
				return 0M;
			}
			return this.fentatiaFondsAnteil; 
		}

		public decimal getFENTATIAFondsAnteilDefault()
		{
			return this.fentatiaFondsAnteilDefault;
		}

		/// <summary>
		/// Replaces the list without re-registering change events on the contained funds; setKunde
		/// only wires funds that have no Kunde yet.
		/// </summary>
		public void setFondsSelected(IListJN<InvestmentFond> value)
		{
			this.fondsSelected = value;
		}

		public IListJN<InvestmentFond> getFondsSelected()
		{
			return this.fondsSelected;
		}

		public void setShowFragenListe(bool value)
		{
			this.showFragenListe = value;
		}

		public bool isShowFragenListe()
		{
			return this.showFragenListe;
		}

		/// <summary>
		/// Setzen / Löschen des FENTATIA.
		/// </summary>
		/// <param name="fentatiaAnteil">Anteil FENTATIA</param>
		/// <param name="isFENTATIA">true = FENTATIA einschalten, false = FENTATIA ausstellen</param>
		public void setFENTATIA(decimal fentatiaAnteil, bool isFENTATIA)
		{
			// The flag is set first because getFENTATIAFondsAnteil returns 0 while it is false, and the
			// share passed to the fund list below is read through it.
			this.setFENTATIAVorgabe(isFENTATIA);
			if (isFENTATIA)
			{
				this.setFENTATIAFondsAnteil(fentatiaAnteil);

				// bereits vorhanden? -> einfach nur Prozentsatz ändern
				if (this.isFondInAuswahl(InvestmentData.UWPID))
				{
					// Updating in place keeps the FENTATIA entry unique in the selection;
					// addInvestmentFond would ignore a duplicate anyway and leave the old share.
					this.changeInvestmentFond(InvestmentData.UWPID, this.getFENTATIAFondsAnteil());
				}
				else 
				{
					this.addInvestmentFond(InvestmentData.UWPID, this.getFENTATIAFondsAnteil());
				}
			}
			else
			{
				this.removeInvestmentFond(InvestmentData.UWPID);

				// Resets the stored share to 0.05 after removal, independent of
				// fentatiaFondsAnteilDefault.
				this.setFENTATIAFondsAnteil((decimal)0.05);
			}
		}

		public decimal getAPMAnteil()
		{
			// Example: FENTATIA on with 0.05 gives 0.95; FENTATIA off gives 1.
			return 1M - this.getFENTATIAFondsAnteil();
		}

        public override void setKunde(Kunde k)
        {
            base.setKunde(k);

			// neuen Kunden den einzelnen Fonds-Objekten übergeben
			foreach (InvestmentFond fond in this.getFondsSelected())
			{
				// Funds that already carry a Kunde are skipped so their event handler is not
				// registered a second time.
				if (fond.getKunde() == null)
				{
					fond.setKunde(base.getKunde());
					fond.registerDataChangedEvent(this.doDataChangedEvent);
				}
			}
        }

		/// <summary>
		/// Fondsliste je nach Produktauswahl ausliefern.
		/// </summary> 
        public IListJN<FendeDor> getFondsVorhanden()
        {
            // For GNR a filtered subset is returned; all other products see the full catalogue.
            if (this.produktauswahl == Produktauswahl.GNR)
            {
                return getGNRFonds();
            }

            return fondsVorhanden;
        }

        /// <summary>
        /// GNR Fondsliste ermitteln.
        /// </summary>
        private IListJN<FendeDor> getGNRFonds()
        {
            // Built lazily once and cached; later calls return the same list, so ignoreList
            // changes need a new instance.
            if (this.gnrFunds == null)
            {
                this.gnrFunds = new ListJN<FendeDor>();
                ListJN<string> ignoreList = new ListJN<string>() 
                {   
                    "{1F07F879-7350-44c5-A3F2-A4EE03ED7AFA}", 
                    "{31A039D3-F5C6-4e78-B2CD-7DDC37FCB8FB}",
                    "{757A21AD-288D-4d86-A386-F64D282EFEE2}",
                    "{9E22AA85-48DF-4cc5-AA53-DAEAA310FAC0}",
                    "{515DF0C9-7590-4d88-9BB2-BB2782D7B94A}",
                    "{0FA2CDF9-A47F-4d17-B9AD-CA203E489C54}"
                };

                foreach (FendeDor fond in this.fondsVorhanden)
                {
                    // wenn die Id in der Liste ignoreList drin ist, dann diese ignorieren
                    if (!ignoreList.contains(fond.Id))
                    {
                        this.gnrFunds.add(fond);
                    }
                }
            }

            return this.gnrFunds;
        }

		/// <summary>
		/// InvestmentFond der Liste der selektierten Fonds hinzufügen.
		/// </summary>
		/// <param name="id">Id des Fonds</param>
		/// <param name="anteil">Anteil im Depot.</param>
		public void addInvestmentFond(String id, decimal anteil = 0.05M)
		{
			// wenn Fonds schon in der Auswahl ist -> fertig
			if (this.isFondInAuswahl(id))
			{
				return;
			}

			InvestmentFond fond = new InvestmentFond();
			// The new fund takes the current Kunde, which may be null before setKunde; setKunde
			// later fills it in.
			fond.setKunde(this.getKunde());
			fond.setId(id);
			fond.setAnteil(anteil);
			fond.registerDataChangedEvent(this.doDataChangedEvent);

			this.getFondsSelected().add(fond);
			this.doDataChangedEvent();
		}

		/// <summary>
		/// InvestmentFond der Liste der selektierten Fonds entfernen.
		/// </summary>
		/// <param name="id">Id des Fonds</param>
		public void removeInvestmentFond(String id)
		{
			for (int i = 0; i < this.getFondsSelected().size(); i++)
			{
				// Ids are compared as strings by value; only the first match is removed and only
				// then is a change event raised.
				if (this.getFondsSelected().get(i).getId() == id)
				{
					InvestmentFond fondRemove = this.getFondsSelected().get(i);
					fondRemove.deregisterDataChangedEvent(this.doDataChangedEvent);
					this.getFondsSelected().remove(fondRemove);

					this.doDataChangedEvent();
					break;
				}
			}
		}

		/// <summary>
		/// Anpassen des Prozentsatzes im Depot.
		/// </summary>
		/// <param name="id">Id des Fonds</param>
		/// <param name="anteil">Anteil im Depot für diesen Fonds</param>
		public void changeInvestmentFond(String id, decimal anteil)
		{
			for (int i = 0; i < this.getFondsSelected().size(); i++)
			{
				if (this.getFondsSelected().get(i).getId() == id)
				{
					InvestmentFond fond = this.getFondsSelected().get(i);
					// No change event is raised here directly; the fund's own setAnteil event
					// reaches this object through the registered handler.
					fond.setAnteil(anteil);
					break;
				}
			}
		}

		/// <summary>
		/// Ist der Fond bereits selektiert?
		/// </summary>
		/// <param name="id">Id des Fonds</param>
		/// <returns>true = Fond bereits selektiert; false = Fond nicht selektiert</returns>
		public bool isFondInAuswahl(String id)
		{

			foreach (InvestmentFond fond in this.getFondsSelected())
			{
				if (fond.getId() == id)
				{
					return true;
				}
			}

			return false;
		}

		/// <summary>
		/// lifert selektierten Fonds anhand der Id zurück, ansonsten einen neuen leeren Fonds
		/// </summary>
		/// <param name="id">Id des gesuchten Fonds</param>
		/// <returns>Investmentfond (selektiert) | neuer leerer Investmentfond</returns>
		public InvestmentFond getFondInAuswahl(String id)
		{
			foreach (InvestmentFond fond in this.getFondsSelected())
			{
				if (fond.getId() == id)
				{
					return fond;
				}
			}

			// A fresh unselected object is returned when nothing matches, so callers never get
			// null but must not assume it is in the list.
			return new InvestmentFond();
		}

		/// <summary>
		/// versucht die Summe aller Einzelanteile auszurechnen
		/// </summary>
		/// <returns>Summe aller Einzelanteile</returns>
		public decimal getSummeAnteileSelectedFonds()
		{
			decimal result = 0;

			foreach (InvestmentFond fond in this.getFondsSelected())
			{
				// Sums the raw shares of all selected funds, FENTATIA included; nothing here enforces a
				// total of 1.
				result += fond.getAnteil();
			}

			return result;
		}

		/// <summary>
		/// Liefert den FendeDor anhand der Id, ansonsten einen neuen leeren FendeDor.
		/// </summary>
		/// <param name="id">Id des VALBEREL-Fonds</param>
		public FendeDor getFendeDorById(String id)
		{
			// Searches the full catalogue, not the GNR subset, so ignored funds are still found by
			// id.
			foreach (FendeDor fond in this.fondsVorhanden)
			{
				if (fond.getId() == id)
				{
					return fond;
				}
			}

			return new FendeDor();
		}

		protected override void cleanUp()
		{
		}

		public Investmentwahl Investmentwahl
		{
			get { return this.getInvestmentwahl(); }
			set { this.setInvestmentwahl(value); }
		}

		public Produktauswahl Produktauswahl
		{
			get { return this.getProduktauswahl(); }
			set { this.setProduktauswahl(value); }
		}

		public bool FENTATIAVorgabe
		{
			get { return this.isFENTATIAVorgabe(); }
			set { this.setFENTATIAVorgabe(value); }
		}

		public decimal FENTATIAFondsAnteil
		{
			get { return this.getFENTATIAFondsAnteil(); }
			set { this.setFENTATIAFondsAnteil(value); }
		}

		public decimal FENTATIAFondsAnteilDefault
		{
			get { return this.getFENTATIAFondsAnteilDefault(); }
			set { this.setFENTATIAFondsAnteilDefault(value); }
		}

		public ListJN<InvestmentFond> FondsSelected
		{
			// Cast assumes the list is a ListJN; a different IListJN passed to setFondsSelected
			// would fail here.
			get { return (ListJN<InvestmentFond>)this.getFondsSelected(); }
			set { this.fondsSelected = value; }
		}
    }
}
