/*
 * Models a pension path that switches funds, by splitting the savings period into
 * anzahlFondswechsel + 1 consecutive VersorgungswegKapital segments that follow one another in
 * time. The setters store the customer-level inputs. berechneVersorgungswege then gives every
 * segment its start and end dates, its share of the contribution years, its savings amounts and,
 * from the second segment on, the previous segment's after-tax capital as a lump sum. cleanUp runs
 * that recalculation only while the object is dirty, and most getters call cleanUp before reading.
 * Contributions are read from the first segment; pension, final capital and final tax come from
 * the last; totals are summed over all segments. Interval lengths come either from an even split
 * or from user-given end years, and the cumulative even-split values are cached in the segments,
 * where -1 marks a cache that is not yet filled.
 */
using System;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Delegates;
using Common_Base.Types.Finance;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using Common_Core.Basisklassen;
using Common_Core.Model.Kundendaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Calc_Financial;

namespace Common_Core.Model.SzenarioDaten
{
	/// <summary>
	/// Marked Serializable, so every instance field, including the segment list and the cached
	/// dates, belongs to the serialized state.
	/// </summary>
	[Serializable]
	public class VersorgungswegFondswechsel:AbstractBaseObject
	{
		#region CONSTRUCTORS
		
		/// <summary>
		/// Field initializers run first, so rententyp is FONDSWECHSEL_AKTIEFONDS and
		/// anzahlFondswechsel is 0 here. The loop therefore creates exactly one segment. The
		/// `&lt;=` bound sets up the rule the class keeps from here on: one segment per interval,
		/// which is the number of switches plus one.
		/// </summary>
		public VersorgungswegFondswechsel()
		{
			versorgungswegeKapital = new ListJN<VersorgungswegKapital>();
			for (int i = 0; i <= anzahlFondswechsel; i++) 
			{
				versorgungswegeKapital.add(new VersorgungswegKapital(rententyp, this.getProduktVariante()));
			}
			
			// Replaces the placeholder DateTimeJN from the field initializer with the default
			// start derived from the calculation date.
			this.setBeitragsbeginn();
		}

		/// <summary>
		/// Works like the parameterless constructor, except that the segments are built with the
		/// given pension type.
		/// </summary>
		public VersorgungswegFondswechsel(Rententyp rententyp) {
		    
			versorgungswegeKapital = new ListJN<VersorgungswegKapital>();
		    // This assignment has to come before the loop, because each new segment takes the
		    // pension type it is constructed with.
		    this.rententyp = rententyp;
			for (int i = 0; i <= anzahlFondswechsel; i++) 
			{
				versorgungswegeKapital.add(new VersorgungswegKapital(rententyp, this.getProduktVariante()));
			}
			
			this.setBeitragsbeginn();
		}
		
		/// <summary>
		/// Derives the earliest allowed contribution start from the application's calculation date.
		/// The result is always the first day of a month: the calculation month itself, or the
		/// following month when the setting isUseVersicherungsbeginn is on. For example, a
		/// calculation date in the middle of a month gives the first of that month, or with the
		/// setting on, the first of the next month.
		/// </summary>
		private DateTimeJN getDefaultBeitragsbeginn()
		{
			if (ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn())
			{
				return (new DateTimeJN( AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(),
					AppContextProvider.getApplicationContext().getBerechnungsdatum().getMonth(), 1).addMonths(1));
			}
			else
			{
				return new DateTimeJN(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), 
				                      AppContextProvider.getApplicationContext().getBerechnungsdatum().getMonth(), 1);
			}
		}
		
		#endregion CONSTRUCTORS
		
		#region getter_setter
		
		/// <summary>
		/// Hands the customer to the base object and to every existing segment, so that each
		/// segment's own calculation works with the same customer data.
		/// </summary>
		public override void setKunde(Kunde k) {
		    
			// A null customer is ignored, so the customer already set on the base and the segments
			// stays. setAnzahlFondswechsel and setRententyp call this method with getKunde(),
			// which may still be null.
			if (k == null)
			{
				return;
			}
		    base.setKunde(k);
		    for (int i=0; i<versorgungswegeKapital.size(); i++)
	        {
		        versorgungswegeKapital.get(i).setKunde(k);
	        }
		}
		
		/// <summary>
		/// Looks up the display text for the FONDSWECHSEL product variant combined with the current
		/// pension type in the UI settings.
		/// </summary>
		public String getProdukt()
		{
			return ConfigManager.getInstance().getApplicationSettings().getUiSettings()
				.getVersorgungswege().getText(ProduktVariante.FONDSWECHSEL, getRententyp());
		}
		
		/// <summary>
		/// Hard-coded fallback names for the five fund-switch pension types. Any other Rententyp
		/// value returns an empty string.
		/// </summary>
		public String getProduktDefaultName() 
		{
			String produkt = String.Empty;
			switch (this.rententyp) 
			{
				case Rententyp.FONDSWECHSEL_AKTIEFONDS:
					produkt = "Aktienfonds";
					break;
				case Rententyp.FONDSWECHSEL_RENTENFONDS:
					produkt = "Rentenfonds";
					break;
				case Rententyp.FONDSWECHSEL_IMMOBILIENFONDS:
					produkt = "Offene Immofonds";
					break;
				case Rententyp.FONDSWECHSEL_MISCHFONDS:
					produkt = "Mischfonds";
					break;
				case Rententyp.FONDSWECHSEL_LVRENTE:
					produkt = "Lebensversicherung";
					break;
			}
			
			return produkt;
		}
		
		/// <summary>
		/// Prefers the configured print text. Only when that text is empty does it fall back to
		/// getProduktDefaultName.
		/// </summary>
		public String getProduktDruckName()
		{
			String produkt = ConfigManager.getInstance().getApplicationSettings().getUiSettings()
			.getVersorgungswege().getTextfuerDruck(ProduktVariante.FONDSWECHSEL, getRententyp());;
			if (produkt == String.Empty)
			{
				produkt = this.getProduktDefaultName();
			}
			return produkt;
		}
		
		/// <summary>
		/// Changes the number of switches and resizes the segment list to match, so the count stays
		/// at value + 1. When the count really changes, the result is recalculated at once instead
		/// of waiting for cleanUp.
		/// </summary>
		public void setAnzahlFondswechsel(int value) 
		{
			int anzahlFondswechselAlt = this.anzahlFondswechsel;
			this.anzahlFondswechsel = value;

			// Resets the cumulative interval cache on the segments that already exist. The
			// interval length depends on the number of switches, so cached sums from the old count
			// would be wrong.
			for (int i = 0; i < this.versorgungswegeKapital.size(); i++) 
			{
				versorgungswegeKapital.get(i).setIntervallFondswechselUngerundetKumuliert(-1);
			}
			
			if (this.anzahlFondswechsel < anzahlFondswechselAlt)
			{
				// Removes segments from the end down to index anzahlFondswechsel. For example,
				// going from 3 switches to 1 removes indices 3 and 2 and keeps two segments.
				// Earlier segments keep their state.
				for (int i = this.versorgungswegeKapital.size() - 1; i > anzahlFondswechsel; i--) {
					versorgungswegeKapital.remove(i);
				}
				
				this.berechneVersorgungswege();
			}
			else if (this.anzahlFondswechsel > anzahlFondswechselAlt)
			{
				// Appends one new segment for each added switch, built with the current pension
				// type and product variant.
				for (int i = 0; i < this.anzahlFondswechsel - anzahlFondswechselAlt; i++)
				{
					this.versorgungswegeKapital.add(new VersorgungswegKapital(getRententyp(), getProduktVariante()));
					// Gives the newly added segment the current customer. Because setKunde does
					// nothing with a null customer, this step only has an effect once a customer
					// is set.
					this.setKunde(getKunde());
				}
				
				// berechneVersorgungswege returns early when there is no customer, so the
				// recalculation only takes effect once a customer is set.
				this.berechneVersorgungswege();
			}
		}
		
		public int getAnzahlFondswechsel() 
		{
			return anzahlFondswechsel;
		}
		
		/// <summary>
		/// Changing the pension type rebuilds the whole segment list with anzahlFondswechsel + 1
		/// new segments of the new type. Setting the same type again keeps the existing segments
		/// and their state.
		/// </summary>
		public void setRententyp(Rententyp value) {
			Rententyp rententypAlt = rententyp;
			rententyp = value;
			if (rententypAlt != rententyp)
			{
				// Clearing drops all per-segment data, including dates, savings and caches. Only
				// the values held on this object survive and are handed out again by the next
				// berechneVersorgungswege.
				versorgungswegeKapital.clear();
				for (int i = 0; i <= anzahlFondswechsel; i++)
				{
					versorgungswegeKapital.add(new VersorgungswegKapital(rententyp, this.getProduktVariante()));
					this.setKunde(getKunde());
				}
			}
		}

		public Rententyp getRententyp() {
			return rententyp;
		}

		public ProduktVariante getProduktVariante() {
			return produktVariante;
		}
		
		/// <summary>
		/// Replaces the segment list as given. The rule that the list holds anzahlFondswechsel + 1
		/// segments is then up to the caller, because berechneVersorgungswege uses the list size
		/// and the switch count side by side.
		/// </summary>
		public void setVersorgungswegeKapital(IListJN<VersorgungswegKapital> value) {
			versorgungswegeKapital = value;
		}

		/// <summary>
		/// Runs cleanUp first, so a caller reading segment results after input changes sees the
		/// recalculated segments.
		/// </summary>
		public IListJN<VersorgungswegKapital> getVersorgungswegeKapital() 
		{
			cleanUp();
			return versorgungswegeKapital;
		}
		
		/// <summary>
		/// Passes the old and new value to the base class's change notification. The same pattern
		/// is used for savings, dynamics, lump sum and payment duration.
		/// </summary>
		public void setBeitragDurchUserGeaendert(bool value) 
		{
			bool beitragDurchUserGeaendertAlt = beitragDurchUserGeaendert;
			
			beitragDurchUserGeaendert = value;
			doDataChangedEvent(beitragDurchUserGeaendertAlt, this.beitragDurchUserGeaendert);
		}

		public bool isBeitragDurchUserGeaendert() 
		{
			return this.beitragDurchUserGeaendert;
		}
		
		public void setUmsetzung(bool value) 
		{
			this.umsetzung = value;
		}

		public bool isUmsetzung() 
		{
			return this.umsetzung;
		}
		
		public void setSparleistungAktuellesJahr(decimal value) 
		{
			decimal sparleistungAktuellesJahrAlt = sparleistungAktuellesJahr;
			
			sparleistungAktuellesJahr = value;
			doDataChangedEvent(sparleistungAktuellesJahrAlt, this.sparleistungAktuellesJahr);
		}

		public decimal getSparleistungAktuellesJahr() 
		{
			return this.sparleistungAktuellesJahr;
		}
		
		public void setBeitragsDynamik(decimal value) 
		{
			decimal beitragsDynamikAlt = beitragsDynamik;
			beitragsDynamik = value;
			doDataChangedEvent(beitragsDynamikAlt, this.beitragsDynamik);
		}

		public decimal getBeitragsDynamik() 
		{
			return this.beitragsDynamik;
		}
		
		public void setEinmalBeitrag(decimal value) 
		{
			decimal einmalBeitragAlt = einmalBeitrag;
			
			einmalBeitrag = value;
			doDataChangedEvent(einmalBeitragAlt, einmalBeitrag);
		}

		public decimal getEinmalBeitrag() 
		{
			return einmalBeitrag;
		}
		
		public void setBeitragsZahlungsdauer(int value) 
		{
			int beitragsZahlungsdauerAlt = beitragsZahlungsdauer;
			
			beitragsZahlungsdauer = value;
			doDataChangedEvent(beitragsZahlungsdauerAlt, beitragsZahlungsdauer);
		}

		/// <summary>
		/// Treats -1, and any value longer than the years between contribution start and pension
		/// start, as that full span, and writes the clamped value back into the field. Only
		/// calendar years are compared; months are ignored.
		/// </summary>
		public int getBeitragsZahlungsdauer() 
		{
			// Example: a contribution start in year Y and a pension start in year Y+30 make 30 the
			// maximum, so a stored 35 or -1 becomes 30, while a stored 20 stays 20.
			if (beitragsZahlungsdauer == -1 || beitragsZahlungsdauer > this.getRentenbeginnJahr().getYear() - this.getBeitragsbeginn().getYear())
			{
				beitragsZahlungsdauer = this.getRentenbeginnJahr().getYear() - this.getBeitragsbeginn().getYear();
			}
			return beitragsZahlungsdauer;
		}
		
		/// <summary>
		/// Uses the explicitly set pension start if there is one. Otherwise it uses the customer's
		/// pension start date for VIPA.VISUALISIERUNG.
		/// </summary>
		public DateTimeJN getRentenbeginnJahr() 
		{
			if (rentenbeginn != null) 
			{
				return rentenbeginn;
			}
			else 
			{
				if (getKunde() != null) 
				{
					return getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VISUALISIERUNG);
				}
				else
				{
					// Without a customer, a fixed fallback date in year 1900 is returned. Year
					// differences against the contribution start then come out negative.
					return new DateTimeJN(1900, 1, 1);
				}
			}
		}

		public void setRentenbeginnJahr(DateTimeJN value) 
		{
			rentenbeginn = value;
		}
		
		/// <summary>
		/// Used by the constructors to start from the calculated default.
		/// </summary>
		private void setBeitragsbeginn() 
		{
			beitragsbeginn = this.getDefaultBeitragsbeginn();
		}

		/// <summary>
		/// Clamping to the earliest allowed start is applied when the value is read through
		/// getBeitragsbeginn.
		/// </summary>
		public void setBeitragsbeginn(DateTimeJN value) 
		{
			if (value.compareDate(this.getDefaultBeitragsbeginn()) < 0)
			{
			    beitragsbeginn = getDefaultBeitragsbeginn();
			}
			
		    beitragsbeginn = value;
		}

	    /// <summary>
	    /// Moves a stored start that lies before the current default up to the default and keeps
	    /// the corrected value. The default follows the calculation date, so a start that was valid
	    /// earlier can be moved forward on a later read.
	    /// </summary>
	    public DateTimeJN getBeitragsbeginn()
	    {
			if (beitragsbeginn.compareDate(this.getDefaultBeitragsbeginn()) < 0)
			{
				beitragsbeginn = this.getDefaultBeitragsbeginn();
			}
	        return beitragsbeginn;
	    }

		/// <summary>
		/// One end date per switch, in order. Index k is the year in which segment k ends. These
		/// dates are read only when the switch years are given manually.
		/// </summary>
		public void setEndjahrFondswechsel(IListJN<DateTimeJN> value) 
		{
			endjahrFondswechsel = value;
		}
	
	    public IListJN<DateTimeJN> getEndjahrFondswechsel()
	    {
	        return endjahrFondswechsel;
	    }
	    
	    /// <summary>
	    /// Computes the internal rate of return over the whole product. Net contributions from all
	    /// segments count as positive flows and the last segment's net pension payments as negative
	    /// flows. Capital that is passed from one segment to the next is taken out of the
	    /// contributions first, so money moving between funds is not counted as new money paid in.
	    /// </summary>
	    public decimal getNettorendite() 
	    {
	        cleanUp();
	        IListJN<Ansparphase> ansparphase = new ListJN<Ansparphase>();
	        for (int j = 0; j < versorgungswegeKapital.size(); j++) 
	        {
	            for (int i = 0; i < versorgungswegeKapital.get(j).getVersorgungsweg().getVersorgungVI().getAnsparphase().size(); i++)
	            {
	                // Works on clones, so subtracting the passed-on capital does not change the
	                // Ansparphase rows held by the segments.
	                ansparphase.add((Ansparphase)versorgungswegeKapital.get(j).getVersorgungsweg().getVersorgungVI().getAnsparphase().get(i).Clone());
	                
	                // When the customer has no lump sum of their own, each segment's lump sum is a
	                // passed-on capital and is taken off its first year. When the customer does
	                // pay a lump sum, segment 0 keeps it and only later segments are reduced.
	                if (i == 0 && getEinmalBeitrag() == 0) {
                        ansparphase.get(ansparphase.size() - 1).setNettobeitrag(ansparphase.get(ansparphase.size() - 1).getNettobeitrag()
                                - versorgungswegeKapital.get(j).getEinmalBeitrag());
                    }

                    if (i == 0 && getEinmalBeitrag() > 0 && j > 0) 
                    {
                        ansparphase.get(ansparphase.size() - 1).setNettobeitrag(ansparphase.get(ansparphase.size() - 1).getNettobeitrag()
                                    - versorgungswegeKapital.get(j).getEinmalBeitrag());
                    }
	            }
	        }
	        
	        decimal summeNettobeitraege = 0;
	        decimal summeNettorenten = 0;
	        // The flow array has the contribution years first, then the pension years taken from
	        // the last segment's Leistungsphase.
	        int anzZahlungen = ansparphase.size() + this.getLeistungsphase().size();
	        if (anzZahlungen == 0)
	        {
	        	return 0;
	        }
	        decimal[] zahlungen = new decimal[anzZahlungen];
	        
	        for (int i=0; i < ansparphase.size(); i++)
	        {
	            zahlungen[i]=ansparphase.get(i).getNettobeitrag();
	            summeNettobeitraege+=zahlungen[i];
	        }
	        for (int i=ansparphase.size(); i < anzZahlungen; i++)
	        {
	            // Pensions are negated, so contributions and pensions carry opposite signs for the
	            // rate-of-return calculation.
	            zahlungen[i]=-(this.getLeistungsphase().get(i - ansparphase.size()).getNettorente());
	            summeNettorenten+=zahlungen[i];
	        }
	        
	        // With contributions below 1 and no pensions there is no meaningful rate, so the
	        // result is 0.
	        if (summeNettobeitraege < 1 && summeNettorenten == 0)
			{
				return 0;
			}
			
	        // With contributions below 1 but pensions paid, the result is fixed at 1.0. For
	        // example, contributions totalling 0.5 against pensions totalling 1000 return 1.0
	        // instead of an extreme rate.
	        if (summeNettobeitraege < 1 && summeNettorenten < 0)
			{
				return 1.0M;
			}
			
			// Only reached when there is at least one flow and the contributions total at least 1,
			// or total below 1 while the pension sum is positive.
			return FinancialRechner.getInternerZinsfuss(zahlungen);
	    }
	    
	    /// <summary>
	    /// Computes the rate of return of the savings phase alone. The adjusted contributions are
	    /// outflows, and the last segment's after-tax capital is one final inflow.
	    /// </summary>
	    public decimal getNettorenditeAnsparphase() 
	    {
	        cleanUp();
	        IListJN<Ansparphase> ansparphase = new ListJN<Ansparphase>();
	        for (int j = 0; j < versorgungswegeKapital.size(); j++) 
	        {
	            for (int i = 0; i < versorgungswegeKapital.get(j).getVersorgungsweg().getVersorgungVI().getAnsparphase().size(); i++)
	            {
	                ansparphase.add((Ansparphase)versorgungswegeKapital.get(j).getVersorgungsweg().getVersorgungVI().getAnsparphase().get(i).Clone());
	                
	                if (i == 0 && getEinmalBeitrag() == 0) {
	                    ansparphase.get(ansparphase.size() - 1).setNettobeitrag(ansparphase.get(ansparphase.size() - 1).getNettobeitrag()
	                                - versorgungswegeKapital.get(j).getEinmalBeitrag());
	                }

	                    if (i == 0 && getEinmalBeitrag() > 0 && j > 0) 
	                    {
	                        ansparphase.get(ansparphase.size() - 1).setNettobeitrag(ansparphase.get(ansparphase.size() - 1).getNettobeitrag()
	                                    - versorgungswegeKapital.get(j).getEinmalBeitrag());
	                    }
	            }
	        }
	        
	        int anzZahlungen = ansparphase.size();
	        if (anzZahlungen == 0)
	        {
	        	return 0;
	        }
	        // One extra slot holds the final capital after the contribution years.
	        decimal[] zahlungen = new decimal[anzZahlungen + 1];
	        
	        for (int i=0; i < ansparphase.size(); i++)
	        {
	            zahlungen[i]=-ansparphase.get(i).getNettobeitrag();
	        }
	        // Example: two years of 1000 net contribution and a final capital of 2100 give the
	        // flows -1000, -1000, 2100.
	        zahlungen[anzZahlungen] = this.getKapitalNachSteuer();
	        
	        return FinancialRechner.getInternerZinsfuss(zahlungen);
	    }
	    
	    /// <summary>
	    /// Ratio of the present value of net pensions to the present value of net contributions, or
	    /// 0 when the contributions' present value is 0. For example, 120000 against 100000 gives
	    /// 1.2.
	    /// </summary>
	    public decimal getWirkungsgrad() 
	    {
	    	decimal wirkungsgrad = 0;
	        cleanUp();
	    	cleanUp();
	    	if (this.getSummeBarwertNettobeitrag() != 0)
	        {
	            wirkungsgrad = this.getSummeBarwertNettorente() / this.getSummeBarwertNettobeitrag();
	        }
	        return wirkungsgrad;
	    }
	    
	    /// <summary>
	    /// Present value of the net contributions over the whole product.
	    /// </summary>
	    public decimal getSummeBarwertNettobeitrag() 
	    {
	        cleanUp();
	        decimal summeBarwertNettobeitraege = 0;
	        cleanUp();
	        // With a customer lump sum, only segment 0's total is taken, which includes that lump
	        // sum. Without one, every segment is summed and each segment's passed-on capital is
	        // taken off.
	        if (getEinmalBeitrag() > 0) {
	            summeBarwertNettobeitraege = versorgungswegeKapital.get(0).getVersorgungsweg().getVersorgungGesamt().getSummeBarwertNettobeitrag();
	        }
	        else {
	            for (int i = 0; i < versorgungswegeKapital.size(); i++)
	            {
	                VersorgungswegeOutput versorgungsweg = versorgungswegeKapital.get(i).getVersorgungsweg();
	                // Subtracting the segment's lump sum keeps the capital carried over from the
	                // previous fund from being counted as a second contribution.
	                summeBarwertNettobeitraege += versorgungsweg.getVersorgungGesamt().getSummeBarwertNettobeitrag() - versorgungswegeKapital.get(i).getEinmalBeitrag();
	            }
	        }
	        
	        return summeBarwertNettobeitraege;
	    }
	    
	    /// <summary>
	    /// Pensions are read from the last segment only, because that segment runs up to the
	    /// pension start.
	    /// </summary>
	    public decimal getSummeBarwertNettorente() 
	    {
	        cleanUp();
	    	cleanUp();
	    	if (versorgungswegeKapital.size() > 0) 
	        {
	            return versorgungswegeKapital.get(versorgungswegeKapital.size() - 1).getVersorgungsweg().getVersorgungGesamt().getSummeBarwertNettorente();
	        }
	            
	        return 0;
	    }
	    
	    /// <summary>
	    /// The contribution figures come from segment 0, whose savings amount is the customer's
	    /// own; later segments hold amounts raised by the contribution dynamics.
	    /// </summary>
	    public decimal getBruttobeitrag()
	    {
	        cleanUp();
	        if (versorgungswegeKapital.size() > 0)
	        {
	            return versorgungswegeKapital.get(0).getBruttoBeitrag();
	        }

	        return 0;
	    }
	    
	    public decimal getNettobeitrag()
	    {
	        cleanUp();
	        if (versorgungswegeKapital.size() > 0)
	        {
	            return versorgungswegeKapital.get(0).getNettobeitrag();
	        }
	        
	        return 0;
	    }
	    
	    /// <summary>
	    /// Pension, tax, social insurance and capital figures come from the last segment, which
	    /// ends at the actual pension start. Every getter of this kind returns 0 when the list is
	    /// empty.
	    /// </summary>
	    public decimal getBruttorente()
	    {
	        cleanUp();
	        if (versorgungswegeKapital.size() > 0)
	        {
	            return versorgungswegeKapital.get(versorgungswegeKapital.size() - 1).getBruttorente();
	        }

	        return 0;
	    }
	    
	    public decimal getNettorente() 
	    {
	        cleanUp();
	        if (versorgungswegeKapital.size() > 0) 
	        {
	            return versorgungswegeKapital.get(versorgungswegeKapital.size() - 1).getNettorente();
	        }
	        
	        return 0;
	    }
	    
	    public decimal getSteuerbelastungErstesRentenJahr() 
	    {
	        cleanUp();
	        if (versorgungswegeKapital.size() > 0) 
	        {
	            return versorgungswegeKapital.get(versorgungswegeKapital.size() - 1).getSteuerbelastungErstesRentenJahr();
	        }
	        
	        return 0;
	    }
	    
	    public decimal getSozialversicherungsbelastungErstesRentenJahr()
	    {
	        cleanUp();
	        if (versorgungswegeKapital.size() > 0)
	        {
	            return versorgungswegeKapital.get(versorgungswegeKapital.size() - 1).getSozialversicherungsbelastungErstesRentenJahr();
	        }
	        
	        return 0;
	    }
	    
	    /// <summary>
	    /// Reads the end-of-period tax figures from the Kapitalwerte of the last segment's
	    /// VersorgungVI output.
	    /// </summary>
	    public decimal getEndSteuerAbschlag() 
	    {
	        cleanUp();
	        if (versorgungswegeKapital.size() > 0) 
	        {
	            return versorgungswegeKapital.get(versorgungswegeKapital.size() - 1).getVersorgungsweg().getVersorgungVI().getKapitalwerte().getEndSteuerabschlag();
	        }
	        
	        return 0;
	    }
	    
	    public decimal getRelevanterSteuersatz() 
	    {
	        cleanUp();
	        if (versorgungswegeKapital.size() > 0) 
	        {
	            return versorgungswegeKapital.get(versorgungswegeKapital.size() - 1).getVersorgungsweg().getVersorgungVI().getKapitalwerte().getRelevanterSteuersatz();
	        }
	    
	        return 0;
	    }
	    
	    public decimal getErtragEndSteuerabschlag() 
	    {
	        cleanUp();
	        if (versorgungswegeKapital.size() > 0) 
	        {
	            return versorgungswegeKapital.get(versorgungswegeKapital.size() - 1).getVersorgungsweg().getVersorgungVI().getKapitalwerte().getErtragEndSteuerabschlag();
	        }
	        
	        return 0;
	    }
	    
	    /// <summary>
	    /// After-tax capital at pension start. It is the value that finally leaves the chain of
	    /// segments.
	    /// </summary>
	    public decimal getKapitalNachSteuer() 
	    {
	        cleanUp();
	        if (versorgungswegeKapital.size() > 0) 
	        {
	            return versorgungswegeKapital.get(versorgungswegeKapital.size() - 1).getKapitalNachSteuer();
	        }
	        
	        return 0;
	    }
	    
	    public decimal getKapitalVorSteuer() 
	    {
	        cleanUp();
	        if (versorgungswegeKapital.size() > 0) 
	        {
	            return versorgungswegeKapital.get(versorgungswegeKapital.size() - 1).getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalwertVorEndSteuerabschlagRentenbeginnJahr();
	        }
	        
	        return 0;
	    }
	    
		/// <summary>
		/// Returns cloned savings rows of all segments in time order, with each segment's passed-on
		/// capital taken off its first year by the same rule as getNettorendite. The segments' own
		/// rows are left unchanged.
		/// </summary>
		public IListJN<Ansparphase> getAnsparphaseOhneEinmalbeitrag() 
		{
			cleanUp();
			IListJN<Ansparphase> ansparphase = new ListJN<Ansparphase>();
			
	        for (int j = 0; j < versorgungswegeKapital.size(); j++) {
	            for (int i = 0; i < versorgungswegeKapital.get(j).getVersorgungsweg().getVersorgungVI().getAnsparphase().size(); i++) 
	            {
	                ansparphase.add((Ansparphase)versorgungswegeKapital.get(j).getVersorgungsweg().getVersorgungVI().getAnsparphase().get(i).Clone());
	                
	                if (i == 0 && getEinmalBeitrag() == 0) {
	                    ansparphase.get(ansparphase.size() - 1).setNettobeitrag(ansparphase.get(ansparphase.size() - 1).getNettobeitrag()
	                                - versorgungswegeKapital.get(j).getEinmalBeitrag());
	                }

	                    if (i == 0 && getEinmalBeitrag() > 0 && j > 0) 
	                    {
	                        ansparphase.get(ansparphase.size() - 1).setNettobeitrag(ansparphase.get(ansparphase.size() - 1).getNettobeitrag()
	                                    - versorgungswegeKapital.get(j).getEinmalBeitrag());
	                    }
	            }
	        }
	        return ansparphase;
		}
		
		/// <summary>
		/// Adds the segments' row objects as they are returned, without the cloning and the
		/// lump-sum adjustment of getAnsparphaseOhneEinmalbeitrag.
		/// </summary>
		public IListJN<Ansparphase> getAnsparphase() 
		{
			cleanUp();
			IListJN<Ansparphase> ansparphase = new ListJN<Ansparphase>();
			
	        for (int j = 0; j < versorgungswegeKapital.size(); j++) 
	        {
	            for (int i = 0; i < versorgungswegeKapital.get(j).getVersorgungsweg().getVersorgungVI().getAnsparphase().size(); i++) 
	            {
	                ansparphase.add(versorgungswegeKapital.get(j).getVersorgungsweg().getVersorgungVI().getAnsparphase().get(i));
	            }
	        }
	        
	        return ansparphase;
		}
		
	    /// <summary>
	    /// Pension rows come from the last segment. With no segments, a new empty list is returned
	    /// instead of null.
	    /// </summary>
	    public IListJN<Leistungsphase> getLeistungsphase() 
	    {
	        cleanUp();
	        if (versorgungswegeKapital.size() > 0) 
	        {
	            return versorgungswegeKapital.get(versorgungswegeKapital.size() - 1).getVersorgungsweg().getVersorgungVI().getLeistungsphase();
	        }
	        
	        return new ListJN<Leistungsphase>();
	    }
	    
	    /// <summary>
	    /// Builds one row per savings year across all segments in time order. Each row combines
	    /// savings, the year's investment fund yields, taxes and the capital value. With
	    /// useMonatswerte, all flow amounts are divided by 12, while the capital value stays a
	    /// yearly stock figure.
	    /// </summary>
	    public IListJN<KapitalWerteAlleJahre> getKapitalWerteAlleJahreListe(bool useMonatswerte)
	    {
	        IListJN<KapitalWerteAlleJahre> kapitalWerteAlleJahreListe = new ListJN<KapitalWerteAlleJahre>();
	        cleanUp();
	        for (int i = 0; i < versorgungswegeKapital.size(); i++)
	        {
	            VersorgungswegeOutput versorgungsweg = versorgungswegeKapital.get(i).getVersorgungsweg();
	            for (int j = 0; j < versorgungsweg.getVersorgungVI().getAnsparphase().size(); j++)
	            {
	                decimal endsteuerabschlag;
	                decimal kapitalwertVorEndsteuer;
	                // Only a segment's last savings year carries its end tax deduction and the
	                // capital at its end year. Earlier years have no end tax and take the capital
	                // value for the same index.
	                if (j == versorgungsweg.getVersorgungVI().getAnsparphase().size() - 1) 
	                {
	                    endsteuerabschlag = versorgungsweg.getVersorgungVI().getKapitalwerte().getEndSteuerabschlag();
	                    kapitalwertVorEndsteuer = versorgungsweg.getVersorgungVI().getKapitalwerte().getKapitalwertRentenBeginnJahr();
	                }
	                else 
	                {
	                	endsteuerabschlag = 0;
	                	// Index j is used in the per-year capital and yield lists as well, so
	                	// those lists need at least as many entries as the segment has savings
	                	// rows.
	                	kapitalwertVorEndsteuer = versorgungsweg.getVersorgungVI().getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().get(j).getKapitalwert();
	                }
	                
	                decimal aktuelleSparleistung = versorgungsweg.getVersorgungVI().getAnsparphase().get(j).getSparleistung();
	                // Removes the passed-on capital from the first year's savings, under the same
	                // rule as getAnsparphaseOhneEinmalbeitrag, so the chart shows only money
	                // actually paid in.
	                if (j == 0 && getEinmalBeitrag() == 0) 
	                {
	                    aktuelleSparleistung -= versorgungswegeKapital.get(i).getEinmalBeitrag();
	                }

	                if (j == 0 && getEinmalBeitrag() > 0 && i > 0) 
	                {
                        aktuelleSparleistung -= versorgungswegeKapital.get(i).getEinmalBeitrag();
                    }

	                decimal thesaurierterErtrag = versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(j).getErtragThesauriert();
	                
	                KapitalWerteAlleJahre kapitalwertAlleJahreAktuell;
	                // Example: a yearly savings amount of 1200 becomes 100 per month, while a
	                // capital value of 50000 stays 50000.
	                if (useMonatswerte)
	                	kapitalwertAlleJahreAktuell = new KapitalWerteAlleJahre(
	                    	versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(j).getJahr(),
	                    	(aktuelleSparleistung/12),
		                versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(j).getErtragWertsteigerung()/12,
		                endsteuerabschlag/12,
		                versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(j).getErtragSofortSteuerabschlag()/12,
		                versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(j).getSofortSteuerabschlag()/12,
		                thesaurierterErtrag/12,
		                kapitalwertVorEndsteuer,
		                versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(j).getAusgabeaufschlag()/12,
	                    versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(j).getSteuerVorabpauschale()/12,
	                    versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(j).getHochrechnungSteuerVorabpauschale()/12
	                    );
	                else
	                	kapitalwertAlleJahreAktuell = new KapitalWerteAlleJahre(
	                    	versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(j).getJahr(),
			                aktuelleSparleistung,
			                versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(j).getErtragWertsteigerung(),
			                endsteuerabschlag,
			                versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(j).getErtragSofortSteuerabschlag(),
			                versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(j).getSofortSteuerabschlag(),
			                thesaurierterErtrag,
			                kapitalwertVorEndsteuer,
			                versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(j).getAusgabeaufschlag(),
		                	versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(j).getSteuerVorabpauschale(),
		                	versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(j).getHochrechnungSteuerVorabpauschale()
		                	);
	                kapitalWerteAlleJahreListe.add(kapitalwertAlleJahreAktuell);
	            }
	        }
	        
	        return kapitalWerteAlleJahreListe;
	    }
	    
	    /// <summary>
	    /// Sums end tax and projected Vorabpauschale tax over the yearly rows. Since only the last
	    /// row of each segment carries end tax, the tax due at every switch is counted once.
	    /// </summary>
	    public decimal getSummeSteuern()
	    {
	    	decimal summeSteuern = 0;
	    	IListJN<KapitalWerteAlleJahre> kapitalList = this.getKapitalWerteAlleJahreListe(false);
	    	foreach (KapitalWerteAlleJahre wert in kapitalList)
	    	{
	    		summeSteuern = summeSteuern + wert.getEndsteuerabschlag() + wert.getHochrechnungSteuerVorabpauschale();
	    	}
	    	return summeSteuern;
	    }
	    
	    /// <summary>
	    /// Adds up the lump sums that the other methods subtract: passed-on capitals, plus segment
	    /// 0's lump sum when the customer has none. Each segment counts at most once, and only if
	    /// it has at least one savings row.
	    /// </summary>
	    public decimal getSummeEinmalbeitraege()
	    {
	    	decimal summeEinmalbeitraege = 0;
	    	for (int j = 0; j < versorgungswegeKapital.size(); j++) 
	        {
	            for (int i = 0; i < versorgungswegeKapital.get(j).getVersorgungsweg().getVersorgungVI().getAnsparphase().size(); i++)
	            {
	                
	                if (i == 0 && getEinmalBeitrag() == 0) 
	                {
	                    summeEinmalbeitraege += versorgungswegeKapital.get(j).getEinmalBeitrag();
	                }

	                    if (i == 0 && getEinmalBeitrag() > 0 && j > 0) 
	                    {
	                        summeEinmalbeitraege += versorgungswegeKapital.get(j).getEinmalBeitrag();
	                    }
	            }
	        }
	    	return summeEinmalbeitraege;
	    }
	    
	    /// <summary>
	    /// Total savings summed over all segments, including the lump sums the segments received.
	    /// </summary>
	    public decimal getSummeSparleistung() 
	    {
	        decimal summeSparleistung = 0;
	        cleanUp();
	        for (int i = 0; i < versorgungswegeKapital.size(); i++)
	        {
	            VersorgungswegeOutput versorgungsweg = versorgungswegeKapital.get(i).getVersorgungsweg();
	            summeSparleistung += versorgungsweg.getVersorgungGesamt().getAnsparphasesummen().getSummeSparleistung();
	        }
	        
	        return summeSparleistung;
	    }
	    
	    
		/**
	   	  if einmalbeitrag is written before start sum, the einmalbeitrag shoul be substracted
	     */
	    public decimal getSummeSparleistungOhneEinmalbeitrag() {
	        // Example: segment savings totalling 50000, of which 20000 is capital carried between
	        // funds, give 30000.
	        return getSummeSparleistung() - getSummeEinmalbeitraege();
	    }
	    
	    /// <summary>
	    /// This sum and the next two add each segment's own total, so the figures cover the whole
	    /// path across all switches.
	    /// </summary>
	    public decimal getSummeErtragThesauriertAlleJahre()
	    {
	        decimal summeThesaurierterErtrag = 0;
	        cleanUp();
	        for (int i = 0; i < versorgungswegeKapital.size(); i++)
	        {
	            VersorgungswegeOutput versorgungsweg = versorgungswegeKapital.get(i).getVersorgungsweg();
	            summeThesaurierterErtrag += versorgungsweg.getVersorgungVI().getKapitalwerte().getSummeErtragThesauriertAlleJahre();
	        }
	        
	        return summeThesaurierterErtrag;
	    }
	    
	    public decimal getSummeErtragThesauriertOhneBestand2008()
	    {
	        decimal summeThesaurierterErtragOhneBestand2008 = 0;
	        cleanUp();
	        for (int i = 0; i < versorgungswegeKapital.size(); i++)
	        {
	            VersorgungswegeOutput versorgungsweg = versorgungswegeKapital.get(i).getVersorgungsweg();
	            summeThesaurierterErtragOhneBestand2008 += versorgungsweg.getVersorgungVI().getKapitalwerte().getSummeErtragThesauriertOhneBestand2008();
	        }
	        
	        return summeThesaurierterErtragOhneBestand2008;
	    }

	    public decimal getSummeHochrechnungSteuerVorabpauschale()
	    {
	        decimal summeHochrechnungSteuerVorabpauschale = 0;
	        cleanUp();
	        for (int i = 0; i < versorgungswegeKapital.size(); i++)
	        {
	            VersorgungswegeOutput versorgungsweg = versorgungswegeKapital.get(i).getVersorgungsweg();
	            summeHochrechnungSteuerVorabpauschale += versorgungsweg.getVersorgungVI().getKapitalwerte().getSummeHochrechnungSteuerVorabpauschale();
	        }
	        
	        return summeHochrechnungSteuerVorabpauschale;
	    }
	    
	    /// <summary>
	    /// Joins the yearly capital values before end tax of all segments into one time series.
	    /// </summary>
	    public IListJN<BetragDatum> getKapitalWertVorEndSteuerabschlagAlleJahre()
	    {
	        IListJN<BetragDatum> kapitalWertVorEndsteuerAlleJahreListe = new ListJN<BetragDatum>();
	        cleanUp();
	        for (int i = 0; i < versorgungswegeKapital.size(); i++)
	        {
	            for (int j = 0; j < versorgungswegeKapital.get(i).getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().size(); j++)
	            {
	                kapitalWertVorEndsteuerAlleJahreListe.add(new BetragDatum(versorgungswegeKapital.get(i).getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().get(j).getKapitalwert(),
	                    versorgungswegeKapital.get(i).getVersorgungsweg().getVersorgungVI().getKapitalwerte().getKapitalWertVorEndSteuerabschlagAlleJahre().getAlleJahre().get(j).getJahr()));
	            }
	        }
	        
	        // The last point is replaced by the final after-tax capital, so the series ends at the
	        // amount actually available. Only the new BetragDatum in this list changes.
	        if (kapitalWertVorEndsteuerAlleJahreListe.size() > 0 && versorgungswegeKapital.size() > 0)
	        {
	            kapitalWertVorEndsteuerAlleJahreListe.get(kapitalWertVorEndsteuerAlleJahreListe.size() - 1).setBetragswert(versorgungswegeKapital.get(versorgungswegeKapital.size() - 1).getKapitalNachSteuer());
	        }
	        
	        return kapitalWertVorEndsteuerAlleJahreListe;
	    }
	    
	    /// <summary>
	    /// Yearly tax burden: the immediate tax deduction of each year, plus the end tax in each
	    /// segment's last year, when that segment's capital is taxed on switching.
	    /// </summary>
	    public IListJN<BetragDatum> getGesamtsteuerbelastung_Investmentfonds_AlleJahre()
	    {
	        IListJN<BetragDatum> gesamtsteuerbelastung_Investmentfonds_AlleJahreListe = new ListJN<BetragDatum>();
	        cleanUp();
	        for (int i = 0; i < versorgungswegeKapital.size(); i++)
	        {
	            VersorgungswegeOutput versorgungsweg = versorgungswegeKapital.get(i).getVersorgungsweg();
	            for (int j = 0; j < versorgungsweg.getVersorgungVI().getAnsparphase().size(); j++)
	            {
	                decimal endsteuerabschlag;
	                if (j == versorgungsweg.getVersorgungVI().getAnsparphase().size() - 1)
	                {
	                    endsteuerabschlag = versorgungsweg.getVersorgungVI().getKapitalwerte().getEndSteuerabschlag();
	                }
	                else
	                {
	                    endsteuerabschlag = 0;
	                }
	                
	                gesamtsteuerbelastung_Investmentfonds_AlleJahreListe.add(new BetragDatum(
	                		versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(j).getSofortSteuerabschlag() + endsteuerabschlag,
						versorgungsweg.getVersorgungVI().getKapitalwerte().getErtragInvestmentfondsAlleJahre().get(j).getJahr()));
	            }
	        }
	        
	        return gesamtsteuerbelastung_Investmentfonds_AlleJahreListe;
	    }

	    /// <summary>
	    /// Final after-tax capital minus the customer's own savings, so carried-over capital is not
	    /// treated as a gain twice. For example, 80000 minus 60000 gives 20000.
	    /// </summary>
	    public decimal getErtraegeNachSteuernRentenbeginnJahr() 
	    {
	        cleanUp();
	        if (versorgungswegeKapital.size() > 0)
	        {
	            return versorgungswegeKapital.get(versorgungswegeKapital.size() - 1).getKapitalNachSteuer() - this.getSummeSparleistungOhneEinmalbeitrag();
	        }
	        
	        return 0;
	    }
	    
	    /// <summary>
	    /// Returns null only when the list is empty. Otherwise the index is passed on unchecked, so
	    /// it has to lie between 0 and the segment count minus 1.
	    /// </summary>
	    public VersorgungswegKapital getVersorgungswegKapital(int index) 
	    {
	        if (versorgungswegeKapital.size() > 0) 
	        {
	            return versorgungswegeKapital.get(index);
	        }
	        
	        return null;
	    }
	    
	    /// <summary>
	    /// Even split of the contribution years over the segments, without rounding. For example,
	    /// 30 years with 2 switches give 10, and 25 years with 2 switches give 8.333….
	    /// </summary>
	    public decimal getIntervallFondswechselUngerundet() {
	    	
	    	decimal zaehler = this.getRentenbeginnJahr().getYear() - this.getBeitragsbeginn().getYear();
	    	decimal nenner = this.getAnzahlFondswechsel() + 1;
	    	decimal divisionFondswechsel = zaehler / nenner;
	        
	        return divisionFondswechsel;
	    }
	    
	    /// <summary>
	    /// Cumulative unrounded end point of period periode, in years after the contribution start.
	    /// The value is stored in that segment as a cache.
	    /// </summary>
	    public decimal getIntervallFondswechselUngerundetKumuliert(int periode) 
	    {
	        if (versorgungswegeKapital.size() == 0) 
	        {
	            return 0;
	        }
	        
	        if (periode == 0) 
	        {
	            this.versorgungswegeKapital.get(periode).setIntervallFondswechselUngerundetKumuliert(this.getIntervallFondswechselUngerundet());
	            
	            return this.getIntervallFondswechselUngerundet();
	        }
	        
	        // Reads the cached value of period periode - 1 without computing it, so the periods
	        // must be filled in ascending order after each reset. berechneVersorgungswege asks for
	        // them in that order.
	        this.versorgungswegeKapital.get(periode).setIntervallFondswechselUngerundetKumuliert(this.versorgungswegeKapital.get(periode - 1).getIntervallFondswechselUngerundetKumuliert() + this.getIntervallFondswechselUngerundet());
	        
	        return this.versorgungswegeKapital.get(periode).getIntervallFondswechselUngerundetKumuliert();
	     }
	    
	     /// <summary>
	     /// Rounds the cumulative value instead of each single interval, so rounding errors do not
	     /// add up. For example, 25 years with 2 switches give 8.333…, 16.667… and 25, which round
	     /// to 8, 17 and 25, so the interval lengths are 8, 9 and 8.
	     /// </summary>
	     public int getIntervallFondswechselGerundetKumuliert(int periode)
	     {
	        if (versorgungswegeKapital.size() == 0) 
	        {
	            return 0;
	        }

	        // -1 is the reset marker set by cleanUp and setAnzahlFondswechsel. A cached value is
	        // reused until the next reset.
	        if (this.versorgungswegeKapital.get(periode).getIntervallFondswechselUngerundetKumuliert() == -1)
	        {
	            this.getIntervallFondswechselUngerundetKumuliert(periode);
	        }
	        
	        return (int) MathUtilsJN.round(this.versorgungswegeKapital.get(periode).getIntervallFondswechselUngerundetKumuliert(), 0);
	     }
	     
	     /// <summary>
	     /// Interval length in years taken from the user-given end years. Example: start in year Y,
	     /// end years Y+10 and Y+18, pension in Y+30 and two switches give 10, 8 and 12.
	     /// </summary>
	     public int getIntervallFondswechselManuell(int periode)
	     {
	         if (getEndjahrFondswechsel().size() == 0) 
	         {
	             return 0;
	         }
	         if (periode == 0) 
	         {
	             return getEndjahrFondswechsel().get(periode).getYear() - getBeitragsbeginn().getYear();
	         }
	         
	         // The last period runs from the final switch year to the pension start. No end year
	         // is read for it, so the list only needs anzahlFondswechsel entries.
	         if (periode == anzahlFondswechsel) {
	             return getRentenbeginnJahr().getYear() - getEndjahrFondswechsel().get(periode - 1).getYear();
	         }
	         return getEndjahrFondswechsel().get(periode).getYear() - getEndjahrFondswechsel().get(periode - 1).getYear() ;
	     }
	     
	     /// <summary>
	     /// Recursive running sum of the manual intervals. In the example above this gives 10, 18
	     /// and 30, and the last value equals the full span to pension start.
	     /// </summary>
	     public int getIntervallFondswechselManuellKumuliert(int periode) 
	     {
	         if (periode == 0) {
	             return getIntervallFondswechselManuell(periode);
	         }
	         return getIntervallFondswechselManuellKumuliert(periode - 1) + getIntervallFondswechselManuell(periode);
	     }
	     
	     
	     /// <summary>
	     /// Chooses manual or evenly split cumulative years, depending on the manual flag.
	     /// berechneVersorgungswege uses this for all segment dates.
	     /// </summary>
	     public int getIntervallFondswechselKumuliertRelevant(int periode)
	     {
	         if (this.isFondswechselJahreManuellVorgeben())
	         {
	             return this.getIntervallFondswechselManuellKumuliert(periode);
	         }
	         
	         return this.getIntervallFondswechselGerundetKumuliert(periode);
	         
	     }
	     
	     public void setSparleistungAlleJahre(IListJN<BetragDatum> value)
	     {
	        this.sparleistungAlleJahre = value;
	     }

	    public IListJN<BetragDatum>  getSparleistungAlleJahre() 
	    {
	        return this.sparleistungAlleJahre;
	    }
	    
	    /// <summary>
	    /// Marks the object dirty, so the next getter that calls cleanUp recalculates the segments
	    /// with the changed savings mode.
	    /// </summary>
	    public void setSparleistungFuerAlleJahreGegeben(bool value) 
	    {
	        this.sparleistungFuerAlleJahreGegeben = value;
	        setDirty(true);
	        doDataChangedEvent();
	    }

	    public bool isSparleistungFuerAlleJahreGegeben() 
	    {
	        return this.sparleistungFuerAlleJahreGegeben;
	    }
	    
	    public void setFondswechselJahreManuellVorgeben(bool value) 
	    {
	        this.fondswechselJahreManuellVorgeben = value;
	    }

	    public bool isFondswechselJahreManuellVorgeben() 
	    {
	        return this.fondswechselJahreManuellVorgeben;
	    }
	    
		public void setIsBreakEven(bool value) 
		{
			this.isBreakEven = value;
		}

		public bool getIsBreakEven() 
		{
			return this.isBreakEven;
		}
	    
		public void setBeitragsZahlungsdauerKuerzen(bool value) 
		{
			this.beitragsZahlungsdauerKuerzen = value;
		}

		public bool isBeitragsZahlungsdauerKuerzen() 
		{
			return this.beitragsZahlungsdauerKuerzen;
		}

	    public void setZinsAnsparphaseManuell(bool value) 
	    {
	        zinsAnsparphaseManuell = value;
	    }

	    public bool isZinsAnsparphaseManuell() 
	    {
	        return zinsAnsparphaseManuell;
	    }
	    
	    public void setZinsAnsparphase(decimal value) 
	    {
	        zinsAnsparphase = value;
	    }

	    public decimal getZinsAnsparphase() 
	    {
	        return zinsAnsparphase;
	    }
	    
	    #region private methods

	    /// <summary>
	    /// Hands the customer-level inputs out to the segments in four passes: first-segment
	    /// savings, dates, contribution duration split, and later-segment savings and transfers.
	    /// Every segment is marked dirty so that it recalculates on its own.
	    /// </summary>
	    private void berechneVersorgungswege() 
	    {
	        // Without a customer or without segments there is nothing to distribute, and the
	        // segments keep their previous settings.
	        if (this.getKunde() == null) 
	        {
	            return;
	        }
	        if (versorgungswegeKapital.size() == 0) 
	        {
	            return;
	        }
	        
	        // In the yearly-list mode, segment 0 receives the full list and its current-year
	        // amount is set to 0. Otherwise it receives the customer's current-year savings.
	        if (this.isSparleistungFuerAlleJahreGegeben()) 
	        {
	            versorgungswegeKapital.get(0).setSparleistungAlleJahre(this.getSparleistungAlleJahre());
	            versorgungswegeKapital.get(0).setSparleistungFuerAlleJahreGegeben(this.isSparleistungFuerAlleJahreGegeben());
	            versorgungswegeKapital.get(0).setSparleistungAktuellesJahr(0);
	        }
	        else 
	        {
	            versorgungswegeKapital.get(0).setSparleistungAktuellesJahr(getSparleistungAktuellesJahr());
	        }
	        
	        // Only segment 0 receives the customer's own lump sum. Later segments get the previous
	        // segment's capital in the last loop.
	        versorgungswegeKapital.get(0).setEinmalBeitrag(getEinmalBeitrag());
	        for (int i = 0; i < versorgungswegeKapital.size(); i++) 
	        {
	            versorgungswegeKapital.get(i).setBeitragsDynamik(getBeitragsDynamik());
	            // Sets the segment's flag that marks its pension start as user-changed, so the end
	            // date set next belongs to this segment's own dates.
	            versorgungswegeKapital.get(i).setRentenbeginnJahrDurchUserGeaendert(true);
	            // The segment whose index equals the switch count ends at the real pension start.
	            // All other segments end after their cumulative interval, on the first day of the
	            // start month.
	            if (i == anzahlFondswechsel)
	            {
	                versorgungswegeKapital.get(i).setRentenbeginnJahr(getRentenbeginnJahr());
	            }
	            else
	            {

	                // Example: a start in month 4 of year Y with cumulative intervals 8 and 17
	                // gives end dates in month 4 of Y+8 and Y+17, and segment 2 runs until the
	                // pension start.
	                versorgungswegeKapital.get(i).setRentenbeginnJahr(new DateTimeJN(this.getBeitragsbeginn().addYears(this.getIntervallFondswechselKumuliertRelevant(i)).getYear(),
	                    this.getBeitragsbeginn().getMonth(), 1));
	            }
	            if (i > 0)
	            {
	                // Each later segment begins where the previous one ends, by the same
	                // cumulative years. Segment 0 begins at the overall start.
	                versorgungswegeKapital.get(i).setBeitragsbeginn(new DateTimeJN(this.getBeitragsbeginn().addYears(this.getIntervallFondswechselKumuliertRelevant(i - 1)).getYear(),
	                	this.getBeitragsbeginn().getMonth(), 1));
	            }
	            else 
	            {
	                versorgungswegeKapital.get(i).setBeitragsbeginn(this.getBeitragsbeginn());
	            }
	            versorgungswegeKapital.get(i).setDirty(true);
	        }
	        
	        // Shares the contribution years out over the segments in time order. Segments are paid
	        // in full until the remaining years run out; the segment where they run out gets the
	        // rest, and every later segment gets 0.
	        int beitragszahldauerKumuliert = getBeitragsZahlungsdauer();
	        bool beitragsZahlungsdauerKuerzen = this.isBeitragsZahlungsdauerKuerzen();
	        for (int i = 0; i < versorgungswegeKapital.size(); i++) 
	        {

	            // Example: 20 payment years over segments of 8, 9 and 8 years give 8 (9 left),
	            // then 9 (3 left), then 3 years for the last segment. Only that shortened segment
	            // takes the user's shortening setting.
	            if ((versorgungswegeKapital.get(i).getRentenbeginnJahr().getYear() - versorgungswegeKapital.get(i).getBeitragsbeginn().getYear()) > beitragszahldauerKumuliert)
	            {
	                versorgungswegeKapital.get(i).setBeitragsZahlungsdauer(beitragszahldauerKumuliert);
	                versorgungswegeKapital.get(i).setBeitragsZahlungsdauerKuerzen(beitragsZahlungsdauerKuerzen);
	                beitragszahldauerKumuliert = 0;
	            }
	            else 
	            {
	                // Segments paid for their whole span, including one whose span exactly equals
	                // the remaining years, get the shortening flag set to true.
	                versorgungswegeKapital.get(i).setBeitragsZahlungsdauerKuerzen(true);
	                versorgungswegeKapital.get(i).setBeitragsZahlungsdauer(versorgungswegeKapital.get(i).getRentenbeginnJahr().getYear() - versorgungswegeKapital.get(i).getBeitragsbeginn().getYear());
	                beitragszahldauerKumuliert -= versorgungswegeKapital.get(i).getRentenbeginnJahr().getYear() - versorgungswegeKapital.get(i).getBeitragsbeginn().getYear();
	            }
	        }
	        
	        // Runs in ascending order, so segment i - 1 has received all its settings from this
	        // and the earlier loops by the time its after-tax capital is read.
	        for (int i = 0; i < versorgungswegeKapital.size(); i++) 
	        {
	            if (i > 0) 
	            {
	                if (isSparleistungFuerAlleJahreGegeben()) 
	                {
	                    versorgungswegeKapital.get(i).setSparleistungAlleJahre(getSparleistungAlleJahre());
	                    // Wenn Break Even Fondswechsel dann saemtliche Jahre addieren und komplette Sparleistung zuweisen
	                    if (getIsBreakEven()) 
	                    {
	                    	 // In break-even mode, the previous segment's after-tax capital is
	                    	 // added to the list entry at the position that
	                    	 // ListHelper.getAktJahrAsIndex derives from this segment's start year
	                    	 // and the calculation year.
	                    	 versorgungswegeKapital.get(i).getSparleistungAlleJahre().get(ListHelper.getAktJahrAsIndex(versorgungswegeKapital.get(i).getBeitragsbeginn().getYear(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear())).setBetragswert(
	                             versorgungswegeKapital.get(i).getSparleistungAlleJahre().get(ListHelper.getAktJahrAsIndex(versorgungswegeKapital.get(i).getBeitragsbeginn().getYear(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear())).getBetragswert() + versorgungswegeKapital.get(i - 1).getKapitalNachSteuer());
	                    }
	                    versorgungswegeKapital.get(i).setSparleistungFuerAlleJahreGegeben(isSparleistungFuerAlleJahreGegeben());
	                    versorgungswegeKapital.get(i).setSparleistungAktuellesJahr(0);
	                }
	                else 
	                {
	                    // Scales the current-year savings by the dynamics over the cumulative
	                    // years up to this segment's start. For example, 1200 with 2 percent
	                    // dynamics after 8 years gives 1200 × 1.02^8, about 1406.
	                    versorgungswegeKapital.get(i).setSparleistungAktuellesJahr(getSparleistungAktuellesJahr() * (decimal) Math.Pow((double) (1 + getBeitragsDynamik()), getIntervallFondswechselKumuliertRelevant(i - 1)));
	                }
	                
	                // The previous segment's after-tax capital becomes this segment's lump sum.
	                // This transfer is what links the segments into one savings path.
	                versorgungswegeKapital.get(i).setEinmalBeitrag(versorgungswegeKapital.get(i - 1).getKapitalNachSteuer());
	            }
	            // Only the last segment uses the configured SetzungAnsparjahre. Earlier segments
	            // use KEINE.
	            if (i == versorgungswegeKapital.size()-1) 
	            {
	                versorgungswegeKapital.get(i).setSetzungAnsparjahre(ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre());
	            }
	            else 
	            {
	                versorgungswegeKapital.get(i).setSetzungAnsparjahre(SetzungAnsparjahre.KEINE);
	            }
	            
	            versorgungswegeKapital.get(i).setZinsAnsparphaseManuell(zinsAnsparphaseManuell);
	            versorgungswegeKapital.get(i).setZinsAnsparphase(zinsAnsparphase);
	            versorgungswegeKapital.get(i).setDirty(true);
	        }
	    }
	    #endregion
	    
	    /// <summary>
	    /// Lazy recalculation that the getters rely on. It does nothing while the object is clean.
	    /// </summary>
	    protected override void cleanUp() 
	    {
	        if (!isDirty()) 
	        {
	            return;
	        }
	        for (int i = 0; i < versorgungswegeKapital.size(); i++) 
	        {
	            // The interval caches are reset before the recalculation, so the dates are derived
	            // from the current start, pension start and switch count.
	            versorgungswegeKapital.get(i).setIntervallFondswechselUngerundetKumuliert(-1);
	        }
	        
	        this.berechneVersorgungswege();
	        // The dirty flag is cleared only after the recalculation has finished.
	        setDirty(false);
	    }
	    
		/// <summary>
		/// Applies a full set of inputs in a fixed order. The pension type comes first, because
		/// changing it rebuilds the segments. The yearly list comes before the switch count,
		/// because setAnzahlFondswechsel may recalculate at once. The savings mode comes last, and
		/// because it marks the object dirty, the next read recalculates with every value set.
		/// </summary>
		public void setValues(Rententyp rententyp1, IListJN<BetragDatum> nettobeitragAlleJahre, int anzahlFondswechsel1,
			                  IListJN<DateTimeJN> endjahrFondswechsel1, Boolean fondswechselJahreManuellVorgeben1,
			                  decimal sparleistungAktuellesJahr1, decimal einmalBeitrag1, Boolean sparleistungFuerAlleJahreGegeben1)
		{
		    setRententyp(rententyp1);
		    setSparleistungAlleJahre(nettobeitragAlleJahre);
		    setAnzahlFondswechsel(anzahlFondswechsel1);
		    setEndjahrFondswechsel(endjahrFondswechsel1);
		    setFondswechselJahreManuellVorgeben(fondswechselJahreManuellVorgeben1);
		    setSparleistungAktuellesJahr(sparleistungAktuellesJahr1);
		    this.setEinmalBeitrag(einmalBeitrag1);
		    setSparleistungFuerAlleJahreGegeben(sparleistungFuerAlleJahreGegeben1);
		}

	    /// <summary>
	    /// Also removes the handler from every current segment, so that no segment keeps notifying
	    /// it.
	    /// </summary>
	    public override void deregisterDataChangedEvent(DataChanged dataChanged) 
	    {
			base.deregisterDataChangedEvent(dataChanged);
	    	for (int i = 0; i < versorgungswegeKapital.size(); i++) 
	        {
	    		versorgungswegeKapital.get(i).deregisterDataChangedEvent(dataChanged);
	        }
	    }
	    
		#endregion getter_setter

		#region members
		
		/// <summary>
		/// Number of switches between funds. The segment list holds one more entry than this value.
		/// </summary>
		private int anzahlFondswechsel;

		private bool beitragDurchUserGeaendert;

		/// <summary>
		/// Explicit pension start. While it is null, getRentenbeginnJahr takes the date from the
		/// customer.
		/// </summary>
		private DateTimeJN rentenbeginn;

		/// <summary>
		/// Placeholder only; the constructors replace it with the default start.
		/// </summary>
		private DateTimeJN beitragsbeginn = new DateTimeJN();

		private decimal beitragsDynamik;

		/// <summary>
		/// -1 means the full span up to pension start, but only when read through
		/// getBeitragsZahlungsdauer, which also cuts longer values down.
		/// </summary>
		private int beitragsZahlungsdauer;

		private bool beitragsZahlungsdauerKuerzen;

		private decimal einmalBeitrag;

		private IListJN<DateTimeJN> endjahrFondswechsel;

		private bool fondswechselJahreManuellVorgeben;

		private bool isBreakEven;

		/// <summary>
		/// Default type used by the parameterless constructor when it builds its segment.
		/// </summary>
		private Rententyp rententyp = Rententyp.FONDSWECHSEL_AKTIEFONDS;
		
		private ProduktVariante produktVariante;

		private decimal sparleistungAktuellesJahr;

		/// <summary>
		/// Used instead of the current-year amount when sparleistungFuerAlleJahreGegeben is true.
		/// Every segment receives this list.
		/// </summary>
		private IListJN<BetragDatum> sparleistungAlleJahre;

		private bool sparleistungFuerAlleJahreGegeben;

		private bool umsetzung;
		
		/// <summary>
		/// Segments in time order. Index 0 holds the customer's own contributions, and the last
		/// index runs up to the pension start.
		/// </summary>
		private IListJN<VersorgungswegKapital> versorgungswegeKapital;
		
		private decimal zinsAnsparphase;

		private bool zinsAnsparphaseManuell;

		#endregion members

		#region properties
		
		public bool BeitragDurchUserGeaendert
		{
			get { return this.beitragDurchUserGeaendert; }
			set { this.setBeitragDurchUserGeaendert(value); }
		}
		
		public bool Umsetzung
		{
			get { return this.umsetzung; }
			set { this.umsetzung = value; }
		}
		
		public decimal SparleistungAktuellesJahr
		{
			get { return this.getSparleistungAktuellesJahr(); }
			set { this.setSparleistungAktuellesJahr(value); }
		}

		public decimal BeitragsDynamik
		{
			get { return this.getBeitragsDynamik(); }
			set { this.setBeitragsDynamik(value); }
		}
		
		public decimal EinmalBeitrag
		{
			get { return this.getEinmalBeitrag(); }
			set { this.setEinmalBeitrag(value); }
		}
		
		/// <summary>
		/// Reads through the clamping getter, so the property may also write back a shortened
		/// duration.
		/// </summary>
		public int BeitragsZahlungsdauer
		{
			get { return this.getBeitragsZahlungsdauer(); }
			set { this.setBeitragsZahlungsdauer(value); }
		}
		
		public DateTimeJN Beitragsbeginn
		{
			get { return beitragsbeginn; }
			set { this.setBeitragsbeginn(value); }
		}
		
		/// <summary>
		/// The getter casts to ListJN, so the list stored through setEndjahrFondswechsel has to be
		/// a ListJN for this property to work.
		/// </summary>
		public ListJN<DateTimeJN> EndjahrFondswechsel
		{
			get { return (ListJN<DateTimeJN>) getEndjahrFondswechsel(); }
			set { this.endjahrFondswechsel = value; }
		}
		
		public bool FondswechselJahreManuellVorgeben
		{
			get { return this.fondswechselJahreManuellVorgeben; }
			set { this.fondswechselJahreManuellVorgeben = value; }
		}
		
		public bool IsBreakEven
		{
			get { return this.isBreakEven; }
			set { this.isBreakEven = value; }
		}


		public bool BeitragsZahlungsdauerKuerzen
		{
			get { return this.beitragsZahlungsdauerKuerzen; }
			set { this.setBeitragsZahlungsdauerKuerzen(value); }
		}
		
		public Rententyp Rententyp 
		{
			get { return this.getRententyp(); }
			set { this.setRententyp(value); }
		}
		
		public bool ZinsAnsparphaseManuell
		{
			get { return this.isZinsAnsparphaseManuell(); }
			set { this.setZinsAnsparphaseManuell(value); }
		}
		
		public decimal ZinsAnsparphase
		{
			get { return getZinsAnsparphase(); }
			set { this.setZinsAnsparphase(value); }
		}
		
		#endregion properties
	}
}
