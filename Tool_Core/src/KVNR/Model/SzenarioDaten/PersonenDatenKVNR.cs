namespace Tool_Core.KVNR.Model.SzenarioDaten
{
    using System.Data;
    using Tool_Core.KVNR.Service.Output;
    using Tool_Core.KVNR.Types.Enums;
	using Common_Base.Delegates;
	using Common_Core.Basisklassen;
	using Common_Core.Model.Kundendaten;
	using EvraRia.Collection.Interfaces;
	using Tool_Core.KVNR.Service;
	using EvraRia.Collection;
	using System;
	
	[Serializable]
	public class PersonenDatenKVNR : AbstractBaseObject
	{
	

			#region Eigenschaften
			
			/// <summary>
			/// Holds one entry per situation: index 0 is the current situation, index 1 and 2 the
			/// proposals. The indices match those of outputKvnrServices.
			/// </summary>
			private IListJN<KVNRDaten> kvnrDaten;
			
			private Vorschlag vorschlag;
			
			private Kinderauswahl kinderauswahl;
			
			private AuswahlSituation auswahlSituation;
			
			/// <summary>
			/// Results of the last calculation, indexed like kvnrDaten; the evaluation methods
			/// below read both arrays with the same index.
			/// </summary>
			private OutputKVNRService[] outputKvnrServices;
			
			/// <summary>
			/// When true, every entry, including ones added later, is forced to the PKV situation.
			/// </summary>
			private bool hasOnlyPrivat = false;
			
			#endregion
		
			#region Konstruktor
			
			/// <summary>
			/// Konstruktor
			/// </summary>
			public PersonenDatenKVNR()
				: base()
			{
			    this.kvnrDaten = new ListJN<KVNRDaten>();
			}
			
			
			#endregion
			
			#region Methoden
			
			/// <summary>
			/// Methode zum Setzen der Eigenschaft kunde. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary>
			/// <param name="k">Der kunde.</param> 
			public override void setKunde(Common_Core.Model.Kundendaten.Kunde k)
			{
			    // Entries that have no Kunde yet (for example after deserialisation) get the Kunde
			    // and the change forwarding here. They receive the new Kunde.
			    foreach(KVNRDaten kvnr in this.getKVNRDaten())
			    {
			        if(kvnr.getKunde() == null)
			        {
			            kvnr.setKunde(k);
			            kvnr.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
			        }	
			    }
			
			    base.setKunde(k);
			}
			
			/// <summary>
			/// Methode zum Setzen der Eigenschaft kvnrDaten. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary>
			/// <param name="value">Der kvnrDaten.</param> 
			public void setKVNRDaten(IListJN<KVNRDaten> value)
			{ 
			    // Replaces the list without registering change events on its entries; setKunde
			    // registers them only for entries that still have no Kunde.
			    this.kvnrDaten = value;
			}
			
			/// <summary>
			/// Methode zum Abrufen der Eigenschaft kvnrDaten. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary> 
			/// <returns> Der kvnrDaten.</returns>  
			public IListJN<KVNRDaten> getKVNRDaten()
			{ 
			    return this.kvnrDaten;
			}
			
			/// <summary>
			/// Methode zum Setzen der Eigenschaft vorschlag. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary>
			/// <param name="value">Der vorschlag.</param> 
			public void setVorschlag(Vorschlag value)
			{
			    Vorschlag tempVorschlag = this.vorschlag;
			    this.vorschlag = value;
			    this.doDataChangedEvent(tempVorschlag, this.vorschlag);
			}
			
			/// <summary>
			/// Methode zum Abrufen der Eigenschaft vorschlag. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary> 
			/// <returns> Der vorschlag.</returns> 
		    public Vorschlag getVorschlag()
			{
			    return this.vorschlag;
			}
			
			/// <summary>
			/// Methode zum Setzen der Eigenschaft anzahlVorschlaege. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary>
			/// <param name="value">Der anzahlVorschlaege.</param> 
			public void setAnzahlVorschlaege(Vorschlag value)
			{
			    // Resizes the list so that its last index equals the index of the proposal. For
			    // example, with one entry and proposal index 2, two entries are added; with three
			    // entries and index 0, two are removed from the end.
			    if(VorschlagUtil.determineVorschlagIndex(value) > this.getKVNRDaten().size() - 1)
			    {
			        int anzahlVorschlaege = VorschlagUtil.determineVorschlagIndex(value) - this.getKVNRDaten().size() + 1;
			        for(int count = 0; count < anzahlVorschlaege; count++)
			        {
			            this.addKVNRDaten();
			        }
			    }
			    else if(VorschlagUtil.determineVorschlagIndex(value) < this.getKVNRDaten().size() - 1)
			    {
			        int change = this.getKVNRDaten().size() - VorschlagUtil.determineVorschlagIndex(value) - 1;
			        for(int count = 0; count < change; count++)
			        {
			            this.removeKVNRDaten();
			        }
			    }
			
			
			    // Set only after the resize, so listeners of the change event already see the
			    // matching number of entries.
			    this.setVorschlag(value);
			}
			
			/// <summary>
			/// Methode zum Setzen der Eigenschaft kinderauswahl. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary>
			/// <param name="value">Der kinderauswahl.</param> 
			public void setKinderauswahl(Kinderauswahl value)
			{
			    Kinderauswahl tempKinderauswahl = this.kinderauswahl;
			    this.kinderauswahl = value;
			    this.doDataChangedEvent(tempKinderauswahl, this.kinderauswahl);
			}
			
			/// <summary>
			/// Methode zum Abrufen der Eigenschaft kinderauswahl. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary> 
			/// <returns> Der kinderauswahl.</returns>   
			public Kinderauswahl getKinderauswahl()
			{ 
			    return this.kinderauswahl;
			}
			
			/// <summary>
			/// Methode zum Setzen der Eigenschaft auswahlSituation. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary>
			/// <param name="value">Der auswahlSituation.</param> 
			public void setAuswahlSituation(AuswahlSituation value)
			{
			    AuswahlSituation tempAuswahlSituation = this.auswahlSituation;
			    this.auswahlSituation = value;
			    this.doDataChangedEvent(tempAuswahlSituation, this.auswahlSituation);
			}
			
			/// <summary>
			/// Methode zum Abrufen der Eigenschaft auswahlSituation. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
			/// </summary> 
			/// <returns> Der auswahlSituation.</returns>  
			public AuswahlSituation getAuswahlSituation()
			{ 
			    return this.auswahlSituation;
			}
			
			/// <summary>
			/// Method to add a new instance of kvnrDaten
			/// </summary>
			public virtual void addKVNRDaten()
			{
			    // A new entry gets the Kunde and change forwarding at once, so its edits reach
			    // this object and mark it dirty.
			    KVNRDaten kvnrDaten = this.generateKVNRDaten();
			    kvnrDaten.setKunde(this.getKunde());
			    kvnrDaten.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
			
			    // New entries must follow the privat-only mode as well, not only the ones present
			    // when setHasOnlyPrivat was called.
			    if(this.hasOnlyPrivat)
			    {
			        kvnrDaten.setStatusVersicherungsSituation(VersicherungsSituation.PKV);
			    }
			
			    this.getKVNRDaten().add(kvnrDaten);
			}
			
			/// <summary>
			/// createInstance of KVNRDaten
			/// </summary>
			/// <returns>new instance of KVNRDaten</returns>
			protected virtual KVNRDaten generateKVNRDaten()
			{
			    return new KVNRDaten();
			}
			
			/// <summary>
			/// Method to remove the last instance of KVNRDaten
			/// </summary>
			public virtual void removeKVNRDaten()
			{
			    // Always removes the last entry; on an empty list the position is -1.
			    int position = this.getKVNRDaten().size() - 1;
			    KVNRDaten kvnrDaten = this.getKVNRDaten().get(position);
			
			    // If the selection points at the proposal being removed, it falls back to the
			    // current situation so it never points past the list.
			    if ((auswahlSituation == AuswahlSituation.VORSCHLAG1 && position == 1) || (auswahlSituation == AuswahlSituation.VORSCHLAG2 && position == 2))
			    {
			        setAuswahlSituation(AuswahlSituation.AKTUELL);
			    }
			
			    // Deregistration uses a new delegate instance; delegates of the same method on the
			    // same target compare equal, so this matches the one registered in addKVNRDaten.
			    kvnrDaten.deregisterDataChangedEvent(new DataChanged(this.doDataChangedEvent));
			    this.getKVNRDaten().remove(kvnrDaten);
			}
			
			/// <summary>
			/// Gets the result of KVNR calculation
			/// </summary>
			/// <returns>Output result of the calculation</returns>
			public OutputKVNRService[] getOutputKVNRServices()
			{
			    // Reading the results first recomputes the scenario if the data is dirty, so
			    // callers get values that match the current input.
			    this.cleanUp();
			    return this.outputKvnrServices;
			}
			
			/// <summary>
			/// Sets the result of KVNR calculation
			/// </summary>
			/// <param name="value">Output result of the calculation</param>
			public void setOutputKVNRServices(OutputKVNRService[] value)
			{
			    this.outputKvnrServices = value;
			}
			
			/// <summary>
			/// Sets boolean to check if the kunde has only Privatversicherte Situation
			/// </summary>
			/// <param name="value">true: only privat, false: other</param>
			public void setHasOnlyPrivat(bool value)
			{
			    this.hasOnlyPrivat = value;
			
			    // Switching privat-only off leaves the situations as they are; only switching it
			    // on forces PKV.
			    if (this.hasOnlyPrivat)
			    {
			        foreach (KVNRDaten kvnrDaten in this.getKVNRDaten())
			        {
			            kvnrDaten.setStatusVersicherungsSituation(VersicherungsSituation.PKV);
			        }
			    }
			}
			
			/// <summary>
			/// Indicates if private has automatically chosen the private versicherung
			/// </summary>
			/// <returns>true: only privat, false: other</returns>
			public bool isHasOnlyPrivat()
			{
			    return this.hasOnlyPrivat;
			}
			
			/// <summary>
			/// Get the calculated result of the premium
			/// </summary>
			/// <param name="index">Index of specified beitrag</param>
			public decimal getGesamtbeitrag(int index)
			{
			    // The results are yearly amounts; dividing by 12 gives the monthly value, for
			    // example 6000 a year gives 500 a month.
			    KVNRDaten kvnrDaten = this.getKVNRDaten().get(index);
			    decimal monatsbeitrag;
			    OutputKVNRService service = this.outputKvnrServices[index];
			    // Index 0 is the current situation, which has no Kinderoption; the proposals use
			    // the Kinderoption totals.
			    if(index == 0)
			    {
			        if(kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV)
			        {
			            //index 0: aktuell; -> No Kinderoption
			            monatsbeitrag = service.getPKV().getGesamtbeitrag_MitKinder() / 12;
			        }
			        else
			        {
			            monatsbeitrag = service.getGKV().getGesamtbeitrag_MitPrivaterZusatz() / 12;
			        }
			    }
			    else
			    {
			        if(kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV)
			        {
			            monatsbeitrag = service.getPKV().getGesamtBeitrag_Kinderoption() / 12;
			        }
			        else
			        {
			            monatsbeitrag = service.getGKV().getGesamtBeitrag_Kinderoption() / 12;
			        }
			    }
			
			    return monatsbeitrag;
			}
			
			/// <summary>
			/// Get the data for the graphic diagram
			/// </summary>
			public DataTable getChartData()
			{
			    // The label becomes a column name, so it must match what the chart expects for the
			    // GKV series.
			    string labelTitle = "GKV/GPV-Eigenanteil";
			    bool hasGKVZusatz = false;
			
			    foreach (KVNRDaten kvnr in this.getKVNRDaten())
			    {
			        if (kvnr.getVersicherungsSituation() == VersicherungsSituation.GKV_ZUSATZ)
			        {
			            hasGKVZusatz = true;
			            break;
			        }
			    }
			
			    if (hasGKVZusatz)
			    {
			        labelTitle += "\n(ohne Zusatzversicherung)";
			    }
			
			    DataTable chartData = new DataTable();
			    chartData.Columns.Add("Bezeichnung", typeof (string));
			    chartData.Columns.Add("PKV/PPV-Eigenanteil", typeof (decimal));
			    chartData.Columns.Add("KV-Zusatzversicherung", typeof (decimal));
			    chartData.Columns.Add(labelTitle, typeof (decimal));
			    chartData.Columns.Add("Steuervorteil", typeof (decimal));
			    chartData.Columns.Add("Arbeitgeberanteil", typeof (decimal));
			
			    // Rows come from the results array, so kvnrDaten must have at least as many
			    // entries as outputKvnrServices.
			    this.cleanUp();
			    for (int insKVNRDaten = 0; insKVNRDaten < this.outputKvnrServices.Length; insKVNRDaten++)
			    {
			        OutputKVNRService insOutputKVNR = this.outputKvnrServices[insKVNRDaten];
			
			        decimal monatsbeitragPKVMitwoZusatzVersicherung = 0m;
			        decimal monatsbeitragGKVMitwoZusatzVersicherung = 0m;
			        // Only one of the two Eigenanteil columns is filled per row; the other stays
			        // 0, and negative values are shown as 0.
			        if (this.getKVNRDaten().get(insKVNRDaten).VersicherungsSituation == VersicherungsSituation.PKV) // if Personsituation == PKV
			        {
			            monatsbeitragPKVMitwoZusatzVersicherung = insOutputKVNR.getEigenanteilOhneZusatz();
			            if(monatsbeitragPKVMitwoZusatzVersicherung < 0m)
			            {
			                monatsbeitragPKVMitwoZusatzVersicherung = 0m;
			            }
			        }
			        else // if Personsituation == KV
			        {
			            monatsbeitragGKVMitwoZusatzVersicherung = insOutputKVNR.getEigenanteilOhneZusatz();
			            if(monatsbeitragGKVMitwoZusatzVersicherung < 0m)
			            {
			                monatsbeitragGKVMitwoZusatzVersicherung = 0m;
			            }
			        }
			
			        // Don't show for the Pflegezusatzversicherung or Krankenhaustagegeldversicherung if there is no Basisvorsorge
			        if(this.getGesamtbeitrag(insKVNRDaten) != 0.00m)
			        {
			            // Don't show negative values
			            decimal steuervorteilValue = this.getSteuervorteil(insKVNRDaten);
			            // A negative tax advantage is shown as 0 in the chart.
			            if (steuervorteilValue < 0m)
			            {
			                steuervorteilValue = 0m;
			            }
			
			            // ohne "privat" Wort im Text
			            chartData.Rows.Add(
			                this.GenerateLabelString(insKVNRDaten, false),
			                monatsbeitragPKVMitwoZusatzVersicherung / 12,
			                insOutputKVNR.getGesamtbeitragPrivateZusatzversicherung() / 12,
			                monatsbeitragGKVMitwoZusatzVersicherung / 12,
			                steuervorteilValue,
			                this.getArbeitgeberanteil(insKVNRDaten));
			        }
			
			    }
			
			    return chartData;
			}
			
			/// <summary>
			///  Generates label string in current PersonenDatenKVNR Object
			/// </summary>
			/// <param name="index">current index</param>
			/// <returns>generated label string</returns>
			public string GenerateLabelString(int index, bool wrapText = false)
			{
			    KVNRDaten kvnrDaten = this.getKVNRDaten().get(index);
			
			    string personSituationLabel = null;
			    // A situation not handled by this switch leaves the label null.
			    switch(kvnrDaten.getVersicherungsSituation())
			    {
			        case VersicherungsSituation.GKV:
			            personSituationLabel = "GKV";
			            break;
			        case VersicherungsSituation.GKV_ZUSATZ:
			            personSituationLabel = "GKV mit Zusatz";
			            break;
			        case VersicherungsSituation.PKV:
			            // if the user didn't give a tarif name
			            if (string.IsNullOrEmpty(kvnrDaten.getTarifbezeichnung()))
			            {
			                // For PKV without a tariff name the label depends on the index; any
			                // index other than 0, 1 or 2 leaves the label null.
			                switch (index)
			                {
			                    case 0:
			                        if (wrapText)
			                            personSituationLabel = "privat\naktuell";
			                        else
			                            personSituationLabel = "privat aktuell";
			                        break;
			                    case 1:
			                    case 2:
			                        if (wrapText)
			                            personSituationLabel = "privat\nVorschlag " + index;
			                        else
			                            personSituationLabel = "privat Vorschlag " + index;
			                        break;
			                }
			            }
			            else
			                personSituationLabel = kvnrDaten.getTarifbezeichnung();
			
			            break;
			    }
			
			    return personSituationLabel;
			}
			
			/// <summary>
			///  Get the value of "Arbeitgeberanteil"
			/// </summary>
			/// <param name="index">Index of specified beitrag</param>
			/// <returns>the calculated value of "Arbeitgeberanteil"</returns>
			public decimal getArbeitgeberanteil(int index)
			{
			    decimal arbeitgeberanteil;
			    KVNRDaten kvnrDaten = this.getKVNRDaten().get(index);
			    OutputKVNRService service = this.outputKvnrServices[index];
			    // For GKV both branches use the same Arbeitgeberanteil; only PKV proposals use the
			    // Kinderoption share.
			    if (index == 0)
			    {
			        // index 0: Aktuell; PKV/GKV
			        // -> No Kinderoption
			        if (kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV)
			        {
			            arbeitgeberanteil =
			                service.getPKV().getArbeitgeberanteil() / 12;
			        }
			        else
			        {
			            arbeitgeberanteil =
			                service.getGKV().getArbeitgeberanteil() / 12;
			        }
			    }
			    else
			    {
			        if (kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV)
			        {
			            arbeitgeberanteil =
			                service.getPKV().getArbeitgeberanteil_Kinderoption() / 12;
			        }
			        else
			        {
			            arbeitgeberanteil =
			                service.getGKV().getArbeitgeberanteil() / 12;
			        }
			    }
			
			    return arbeitgeberanteil;
			}
			
			/// <summary>
			///  Get the value of "Steuervorteil"
			/// </summary>
			/// <param name="index">Index of specified beitrag</param>
			/// <returns>the calculated value of "Steuervorteil"</returns>
			public decimal getSteuervorteil(int index)
			{
			    decimal steuervorteil;
			    OutputKVNRService service = this.outputKvnrServices[index];
			    // The current situation uses the plain Steuervorteil, the proposals the total
			    // Steuervorteil; both are yearly amounts divided by 12.
			    if (index == 0)
			    {
			        steuervorteil = service.getSteuervorteil() / 12;
			    }
			    else
			    {
			        steuervorteil = service.getGesamtSteuervorteil() / 12;
			    }
			
			    return steuervorteil;
			}
			
			/// <summary>
			/// CleanUp method
			/// </summary>
			protected override void cleanUp()
			{
			    // The dirty flag is cleared before recalculating, so a change event raised during
			    // berechneDaten is not lost and does not cause a second run here.
			    if (this.isDirty())
			    {
			        this.setDirty(false);
			        ((KVNRSzenario)this.getKunde().getSzenario()).berechneDaten();
			    }
			}        
			
			#endregion
			
			#region Properties
			
			/// <summary>
			/// Gets and sets the kvnrDaten.
			/// </summary>
			public ListJN<KVNRDaten> KVNRDaten
			{
				// The cast fails if a list of a different IListJN type was set through
				// setKVNRDaten.
				get { return (ListJN<KVNRDaten>)this.getKVNRDaten(); }          
				set { this.setKVNRDaten(value); }
			}
			
			/// <summary>
			/// Gets and sets the vorschlag.
			/// </summary>
			public Vorschlag Vorschlag
			{
				get { return this.getVorschlag(); }          
				set { this.setVorschlag(value); }
			}
			
			/// <summary>
			/// Gets and sets the kinderauswahl.
			/// </summary>
			public Kinderauswahl Kinderauswahl
			{
				get { return this.getKinderauswahl(); }          
				set { this.setKinderauswahl(value); }
			}
			
			/// <summary>
			/// Gets and sets the auswahlSituation.
			/// </summary>
			public AuswahlSituation AuswahlSituation
			{
				get { return this.getAuswahlSituation(); }          
				set { this.setAuswahlSituation(value); }
			}
			
			#endregion
	}
}
