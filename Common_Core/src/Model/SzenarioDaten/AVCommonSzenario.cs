/*
 * Extends the base scenario with an EmpfehlungRente and an EmpfehlungKapital object that sit
 * alongside the base parts. Each override calls the base version first and then does the same step
 * for these two objects. They are created in initSzenario, hooked into or unhooked from the
 * scenario's change event in addEvents and removeEvents, and given the current customer in
 * initKunde.
 */
using Common_Base.Delegates;
using Common_Base.Config;

using System;

namespace Common_Core.Model.SzenarioDaten
{
	[Serializable()]
    public class AVCommonSzenario : Szenario
	{	
		private EmpfehlungRente empfehlungRentenProdukte;
		private EmpfehlungKapital empfehlungKapitalProdukte;

		
		/// <summary>
		/// Runs from Szenario's constructor, before this class's constructor body. The base call
		/// must come first because the presets below use getAuswertungTabellenData(), which the
		/// base creates.
		/// </summary>
		protected override void initSzenario()
		{
			base.initSzenario();
			empfehlungRentenProdukte = new EmpfehlungRente();
			empfehlungKapitalProdukte = new EmpfehlungKapital();
			
			// initiale Voreinstellungen
			getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("NETTOVERSORGUNG_ALTER").setSelected(true);
			getAuswertungTabellenData().getAnalyseVersorgungssituationAlter("VERSORGUNGSLUECKE_ALTER").setSelected(true);
			
			empfehlungRentenProdukte.getVersorgungsWegBetrieblicheAltersVorsorge().setIstAusgewaehlt(true);
		}
		
		/// <summary>
		/// A new DataChanged over the same method compares equal to the one added in addEvents, so
		/// this removes that handler.
		/// </summary>
		public override void removeEvents()
		{
			base.removeEvents();
			empfehlungRentenProdukte.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
			empfehlungKapitalProdukte.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
		}
		
		public override void addEvents()
		{
			base.addEvents();
			empfehlungRentenProdukte.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
			empfehlungKapitalProdukte.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
		}

		/// <summary>
		/// The base step dereferences the customer, so a customer must be set before this runs.
		/// Both recommendation objects then receive that same customer.
		/// </summary>
		public override void initKunde()
		{
			base.initKunde();
			
			empfehlungRentenProdukte.setKunde(getKunde());
			empfehlungKapitalProdukte.setKunde(getKunde());
		}
		
		public EmpfehlungRente getEmpfehlungRentenProdukte()
		{
			return empfehlungRentenProdukte;
		}
		
		public void setEmpfehlungRentenProdukte(EmpfehlungRente value)
		{
			empfehlungRentenProdukte = value;
		}
		
		public EmpfehlungKapital getEmpfehlungKapitalProdukte()
		{
			return empfehlungKapitalProdukte;
		}
		
		public void setEmpfehlungKapitalProdukte(EmpfehlungKapital value)
		{
			empfehlungKapitalProdukte = value;
		}
		
		public EmpfehlungRente EmpfehlungRentenProdukte
		{
			get { return getEmpfehlungRentenProdukte(); }
			set { setEmpfehlungRentenProdukte(value); }
		}
		
		public EmpfehlungKapital EmpfehlungKapitalProdukte
		{
			get { return getEmpfehlungKapitalProdukte(); }
			set { setEmpfehlungKapitalProdukte(value); }
		}
	}
}
