/*
 * Copies values the user edits in numeric entry controls into a shared Renditen parameter model,
 * and opens info boxes from five buttons. Each value handler runs when its control raises
 * Validated. It walks getRenditen(), then getRentenprodukteParameter(), then one of getBAV_DV,
 * getBAV_PK, getBAV_PF, getBAV_UK or getBAV_DZ, then getVariante1 to getVariante5, and calls
 * setBruttorendite, setVerwaltungskosten, setAbschlusskosten or setVerteilung before calling
 * fillGUI. No handler keeps a reference between events, so each edit lands in whatever objects the
 * getter chain returns at that moment. Dispose releases the designer's component container.
 */
using System;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using EvraRia;
using Common_UI.Einstellungen.Renditen;
namespace Common_UI.Einstellungen.Renditen
{
	public partial class RenditenVersorgungswegeBAV : UIBasisControl
	{
		
		#region Ereignisbehandlung
		
		#region Verwaltungskosten
		/// <summary>
		/// Runs on the Windows Forms Validated event, which fires only after the control has passed
		/// Validating as focus leaves it. A value the user types but rejects in Validating never
		/// reaches the model. The handlers in this region for DZ variants 1 to 3 set the gross
		/// return, not costs, even though the region is headed Verwaltungskosten.
		/// </summary>
		private void neRenditeDZProduktvariante1_Validated(object sender, System.EventArgs e)
		{
			// The whole getter chain is evaluated again on every call, so the value goes to the
			// current model objects and not to ones captured when the form was built. If any
			// getter in the chain returns null, the call throws a NullReferenceException and
			// fillGUI is not reached.
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante1().setBruttorendite((decimal) this.neRenditeDZProduktvariante1.Value);
				
			// fillGUI runs after the setter, so any refresh it does reads the value just stored.
			// If the two calls were swapped, the refresh would see the old model value and could
			// overwrite what the user typed.
			fillGUI();
		}
		
		/// <summary>
		/// Same pattern as variant 1, but the value is written to getVariante2() of the DZ
		/// parameter set.
		/// </summary>
		private void neRenditeDZProduktvariante2_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante2().setBruttorendite((decimal) this.neRenditeDZProduktvariante2.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// Same pattern for DZ variant 3. Each variant object is reached through its own getter, so
		/// editing one variant leaves the other variants untouched.
		/// </summary>
		private void neRenditeDZProduktvariante3_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante3().setBruttorendite((decimal) this.neRenditeDZProduktvariante3.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// Controls with BAV in their name write to getBAV_DV(), not to a getter named BAV. The
		/// info button for this group passes the Direktversicherung captions. Keep this mapping in
		/// mind when wiring new controls, because the names alone do not show it.
		/// </summary>
		private void neVerwaltungskostenBAVProduktvariante1_Validated(object sender, System.EventArgs e)
		{
			// The (decimal) cast matches the decimal parameter of setVerwaltungskosten. The
			// control's own range limits are the only bounds applied here, because nothing in this
			// handler checks the value.
			this.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante1().setVerwaltungskosten((decimal) this.neVerwaltungskostenBAVProduktvariante1.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// Same handler shape as variant 1. Only the variant getter and the source control change.
		/// </summary>
		private void neVerwaltungskostenBAVProduktvariante2_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante2().setVerwaltungskosten((decimal) this.neVerwaltungskostenBAVProduktvariante2.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// Variant 3 of the getBAV_DV() set, taking its value from the variant 3 control.
		/// </summary>
		private void neVerwaltungskostenBAVProduktvariante3_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante3().setVerwaltungskosten((decimal) this.neVerwaltungskostenBAVProduktvariante3.Value);
				
			fillGUI();
		}

		/// <summary>
		/// The PK controls write to getBAV_PK(). Variants 1 to 3 follow the same store-then-refresh
		/// order as the getBAV_DV() handlers above.
		/// </summary>
		private void neVerwaltungskostenPKProduktvariante1_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante1().setVerwaltungskosten((decimal) this.neVerwaltungskostenPKProduktvariante1.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// Writes to PK variant 2. The store and refresh steps are the same as in the other
		/// handlers.
		/// </summary>
		private void neVerwaltungskostenPKProduktvariante2_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante2().setVerwaltungskosten((decimal) this.neVerwaltungskostenPKProduktvariante2.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// Writes to PK variant 3. The store and refresh steps are the same as in the other
		/// handlers.
		/// </summary>
		private void neVerwaltungskostenPKProduktvariante3_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante3().setVerwaltungskosten((decimal) this.neVerwaltungskostenPKProduktvariante3.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// The PF controls write to getBAV_PF(). Each control name ends in the variant number that
		/// selects its getVarianteN() call.
		/// </summary>
		private void neVerwaltungskostenPFProduktvariante1_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante1().setVerwaltungskosten((decimal) this.neVerwaltungskostenPFProduktvariante1.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// Writes to PF variant 2. The store and refresh steps are the same as in the other
		/// handlers.
		/// </summary>
		private void neVerwaltungskostenPFProduktvariante2_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante2().setVerwaltungskosten((decimal) this.neVerwaltungskostenPFProduktvariante2.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// Writes to PF variant 3. The store and refresh steps are the same as in the other
		/// handlers.
		/// </summary>
		private void neVerwaltungskostenPFProduktvariante3_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante3().setVerwaltungskosten((decimal) this.neVerwaltungskostenPFProduktvariante3.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// The UK controls write to getBAV_UK(). The three variant handlers differ only in their
		/// variant getter and source control.
		/// </summary>
		private void neVerwaltungskostenUKProduktvariante1_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante1().setVerwaltungskosten((decimal) this.neVerwaltungskostenUKProduktvariante1.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// Writes to UK variant 2. The store and refresh steps are the same as in the other
		/// handlers.
		/// </summary>
		private void neVerwaltungskostenUKProduktvariante2_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante2().setVerwaltungskosten((decimal) this.neVerwaltungskostenUKProduktvariante2.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// Writes to UK variant 3. The store and refresh steps are the same as in the other
		/// handlers.
		/// </summary>
		private void neVerwaltungskostenUKProduktvariante3_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante3().setVerwaltungskosten((decimal) this.neVerwaltungskostenUKProduktvariante3.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// The DZ cost controls write to the same getBAV_DZ() variant objects as the DZ
		/// gross-return handlers at the top of the file. The two fields are set independently on
		/// one shared object.
		/// </summary>
		private void neVerwaltungskostenDZProduktvariante1_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante1().setVerwaltungskosten((decimal) this.neVerwaltungskostenDZProduktvariante1.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// Writes administration costs for DZ variant 2, the same variant object whose gross return
		/// is set by neRenditeDZProduktvariante2_Validated.
		/// </summary>
		private void neVerwaltungskostenDZProduktvariante2_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante2().setVerwaltungskosten((decimal) this.neVerwaltungskostenDZProduktvariante2.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// Writes administration costs for DZ variant 3. The store and refresh steps are the same
		/// as in the other handlers.
		/// </summary>
		private void neVerwaltungskostenDZProduktvariante3_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante3().setVerwaltungskosten((decimal) this.neVerwaltungskostenDZProduktvariante3.Value);
				
			fillGUI();
		}
		#endregion
		
		#region Abschlusskosten
		/// <summary>
		/// The acquisition-cost handlers use the same provider and variant routing as the
		/// Verwaltungskosten region, but call setAbschlusskosten. As before, BAV-named controls
		/// feed getBAV_DV().
		/// </summary>
		private void neAbschlusskostenBAVProduktvariante1_Validated(object sender, System.EventArgs e)
		{
			// The value is cast to decimal to match setAbschlusskosten, just as the
			// administration-cost handlers cast to match setVerwaltungskosten.
			this.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante1().setAbschlusskosten((decimal) this.neAbschlusskostenBAVProduktvariante1.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// Writes to variant 2 of getBAV_DV(). The store and refresh steps are the same as in the
		/// other handlers.
		/// </summary>
		private void neAbschlusskostenBAVProduktvariante2_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante2().setAbschlusskosten((decimal) this.neAbschlusskostenBAVProduktvariante2.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// Writes to variant 3 of getBAV_DV(). The store and refresh steps are the same as in the
		/// other handlers.
		/// </summary>
		private void neAbschlusskostenBAVProduktvariante3_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante3().setAbschlusskosten((decimal) this.neAbschlusskostenBAVProduktvariante3.Value);
				
			fillGUI();
		}
		
		
		
		/// <summary>
		/// The PK acquisition-cost handlers, variants 1 to 3. They write into the same getBAV_PK()
		/// variant objects as the PK administration-cost handlers.
		/// </summary>
		private void neAbschlusskostenPKProduktvariante1_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante1().setAbschlusskosten((decimal) this.neAbschlusskostenPKProduktvariante1.Value);
				
			fillGUI();
		}
		
		private void neAbschlusskostenPKProduktvariante2_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante2().setAbschlusskosten((decimal) this.neAbschlusskostenPKProduktvariante2.Value);
				
			fillGUI();
		}
		
		private void neAbschlusskostenPKProduktvariante3_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante3().setAbschlusskosten((decimal) this.neAbschlusskostenPKProduktvariante3.Value);
				
			fillGUI();
		}
		
		
		
		/// <summary>
		/// The PF acquisition-cost handlers, variants 1 to 3, routed through getBAV_PF().
		/// </summary>
		private void neAbschlusskostenPFProduktvariante1_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante1().setAbschlusskosten((decimal) this.neAbschlusskostenPFProduktvariante1.Value);
				
			fillGUI();
		}
		
		private void neAbschlusskostenPFProduktvariante2_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante2().setAbschlusskosten((decimal) this.neAbschlusskostenPFProduktvariante2.Value);
				
			fillGUI();
		}
		
		private void neAbschlusskostenPFProduktvariante3_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante3().setAbschlusskosten((decimal) this.neAbschlusskostenPFProduktvariante3.Value);
				
			fillGUI();
		}
		
		
		
		/// <summary>
		/// The UK acquisition-cost handlers, variants 1 to 3, routed through getBAV_UK().
		/// </summary>
		private void neAbschlusskostenUKProduktvariante1_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante1().setAbschlusskosten((decimal) this.neAbschlusskostenUKProduktvariante1.Value);
				
			fillGUI();
		}
		
		private void neAbschlusskostenUKProduktvariante2_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante2().setAbschlusskosten((decimal) this.neAbschlusskostenUKProduktvariante2.Value);
				
			fillGUI();
		}
		
		private void neAbschlusskostenUKProduktvariante3_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante3().setAbschlusskosten((decimal) this.neAbschlusskostenUKProduktvariante3.Value);
				
			fillGUI();
		}
		
		
		
		/// <summary>
		/// The DZ acquisition-cost handlers, variants 1 to 3. They share their getBAV_DZ() variant
		/// objects with the DZ return and administration-cost handlers.
		/// </summary>
		private void neAbschlusskostenDZProduktvariante1_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante1().setAbschlusskosten((decimal) this.neAbschlusskostenDZProduktvariante1.Value);
				
			fillGUI();
		}
		
		private void neAbschlusskostenDZProduktvariante2_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante2().setAbschlusskosten((decimal) this.neAbschlusskostenDZProduktvariante2.Value);
				
			fillGUI();
		}
		
		private void neAbschlusskostenDZProduktvariante3_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante3().setAbschlusskosten((decimal) this.neAbschlusskostenDZProduktvariante3.Value);
				
			fillGUI();
		}
		#endregion
		
		#region Verteilung
		/// <summary>
		/// The Verteilung handlers differ from the cost handlers in one way: they cast the control
		/// value to int, because setVerteilung takes an int.
		/// </summary>
		private void neVerteilungBAVProduktvariante1_Validated(object sender, System.EventArgs e)
		{
			// If Value is a decimal, the explicit (int) conversion drops any fraction toward zero.
			// For example, 2.7 is stored as 2 and -2.7 as -2. A value outside the int range makes
			// the cast throw, and then fillGUI is not called.
			this.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante1().setVerteilung((int) this.neVerteilungBAVProduktvariante1.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// Writes to variant 2 of getBAV_DV() using the same int cast.
		/// </summary>
		private void neVerteilungBAVProduktvariante2_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante2().setVerteilung((int) this.neVerteilungBAVProduktvariante2.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// Writes to variant 3 of getBAV_DV() using the same int cast.
		/// </summary>
		private void neVerteilungBAVProduktvariante3_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante3().setVerteilung((int) this.neVerteilungBAVProduktvariante3.Value);
				
			fillGUI();
		}
		
		
		
		/// <summary>
		/// The PK distribution handlers, variants 1 to 3. Each one truncates its control value to
		/// int before calling setVerteilung on getBAV_PK().
		/// </summary>
		private void neVerteilungPKProduktvariante1_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante1().setVerteilung((int) this.neVerteilungPKProduktvariante1.Value);
				
			fillGUI();
		}
		
		private void neVerteilungPKProduktvariante2_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante2().setVerteilung((int) this.neVerteilungPKProduktvariante2.Value);
				
			fillGUI();
		}
		
		private void neVerteilungPKProduktvariante3_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante3().setVerteilung((int) this.neVerteilungPKProduktvariante3.Value);
				
			fillGUI();
		}
		
		
		
		/// <summary>
		/// The PF distribution handlers, variants 1 to 3, with the same int cast, routed through
		/// getBAV_PF().
		/// </summary>
		private void neVerteilungPFProduktvariante1_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante1().setVerteilung((int) this.neVerteilungPFProduktvariante1.Value);
				
			fillGUI();
		}
		
		private void neVerteilungPFProduktvariante2_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante2().setVerteilung((int) this.neVerteilungPFProduktvariante2.Value);
				
			fillGUI();
		}
		
		private void neVerteilungPFProduktvariante3_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante3().setVerteilung((int) this.neVerteilungPFProduktvariante3.Value);
				
			fillGUI();
		}
		
		
		
		/// <summary>
		/// The UK distribution handlers, variants 1 to 3, with the same int cast, routed through
		/// getBAV_UK().
		/// </summary>
		private void neVerteilungUKProduktvariante1_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante1().setVerteilung((int) this.neVerteilungUKProduktvariante1.Value);
				
			fillGUI();
		}
		
		private void neVerteilungUKProduktvariante2_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante2().setVerteilung((int) this.neVerteilungUKProduktvariante2.Value);
				
			fillGUI();
		}
		
		private void neVerteilungUKProduktvariante3_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante3().setVerteilung((int) this.neVerteilungUKProduktvariante3.Value);
				
			fillGUI();
		}
		
		
		
		/// <summary>
		/// The DZ distribution handlers, variants 1 to 3, with the same int cast, routed through
		/// getBAV_DZ().
		/// </summary>
		private void neVerteilungDZProduktvariante1_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante1().setVerteilung((int) this.neVerteilungDZProduktvariante1.Value);
				
			fillGUI();
		}
		
		private void neVerteilungDZProduktvariante2_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante2().setVerteilung((int) this.neVerteilungDZProduktvariante2.Value);
				
			fillGUI();
		}
		
		/// <summary>
		/// The last variant 1 to 3 handler in the file. The handlers that follow cover variants 4
		/// and 5.
		/// </summary>
		private void neVerteilungDZProduktvariante3_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante3().setVerteilung((int) this.neVerteilungDZProduktvariante3.Value);
			
			fillGUI();
		}
		#endregion
		
		#region InfoBox
		/// <summary>
		/// Click handlers for the five provider groups. Each passes openInfoBox a key built as
		/// InfoEinstellungenRenditen plus the group suffix, followed by two caption strings. None
		/// of them reads or changes the model.
		/// </summary>
		private void btnInfoBAV_Click(System.Object sender, System.EventArgs e)
		{
			// The BAV button uses the Direktversicherung captions, which matches how the BAV
			// controls route to getBAV_DV().
			openInfoBox("InfoEinstellungenRenditenBAV", "Renditen Direktversicherung", "Info Einstellungen Renditen Direktversicherung");
		}
		
		/// <summary>
		/// The PK button passes the PK key suffix and the Pensionskasse captions.
		/// </summary>
		private void btnInfoPK_Click(System.Object sender, System.EventArgs e)
		{
			openInfoBox("InfoEinstellungenRenditenPK", "Renditen Pensionskasse", "Info Einstellungen Renditen Pensionskasse");
		}
		
		/// <summary>
		/// The PF button passes the PF key suffix and the Pensionsfonds captions.
		/// </summary>
		private void btnInfoPF_Click(System.Object sender, System.EventArgs e)
		{
			openInfoBox("InfoEinstellungenRenditenPF", "Renditen Pensionsfonds", "Info Einstellungen Renditen Pensionsfonds");
		}
		
		/// <summary>
		/// The UK button passes the UK key suffix and the Unterstützungskasse captions.
		/// </summary>
		private void btnInfoUK_Click(System.Object sender, System.EventArgs e)
		{
			openInfoBox("InfoEinstellungenRenditenUK", "Renditen Unterstützungskasse", "Info Einstellungen Renditen Unterstützungskasse");
		}
		
		/// <summary>
		/// The DZ button passes the DZ key suffix and the Direktzusage captions.
		/// </summary>
		private void btnInfoDZ_Click(System.Object sender, System.EventArgs e)
		{
			openInfoBox("InfoEinstellungenRenditenDZ", "Renditen Direktzusage", "Info Einstellungen Renditen Direktzusage");
		}
		
		#endregion
		
		#region Neuer Anbieter BAV
		
		#region Renditen BAV
		/// <summary>
		/// From here on, each provider has a block of four handlers for variant 4 and another for
		/// variant 5. Each block covers return, administration costs, acquisition costs and
		/// distribution. For variants 1 to 3, a gross-return handler appears only for DZ.
		/// </summary>
		private void neRenditeBAVProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			// Calls getVariante4() on the getBAV_DV() set. Apart from the variant getter, the
			// store and refresh path is the same as for variants 1 to 3.
			this.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante4().setBruttorendite((decimal) this.neRenditeBAVProduktvariante4.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Verwaltungskosten
		/// <summary>
		/// Administration costs for variant 4 of getBAV_DV(), with a decimal cast and then a
		/// refresh.
		/// </summary>
		private void neVerwaltungskostenBAVProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante4().setVerwaltungskosten((decimal) this.neVerwaltungskostenBAVProduktvariante4.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Abschlusskosten
		/// <summary>
		/// Acquisition costs for variant 4 of getBAV_DV(), with a decimal cast and then a refresh.
		/// </summary>
		private void neAbschlusskostenBAVProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante4().setAbschlusskosten((decimal) this.neAbschlusskostenBAVProduktvariante4.Value);
			
			fillGUI();
		}
		#endregion

		#region Verteilung
		/// <summary>
		/// Distribution for variant 4 of getBAV_DV(). The int cast truncates any fraction, as in
		/// the variant 1 to 3 handlers.
		/// </summary>
		private void neVerteilungBAVProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante4().setVerteilung((int) this.neVerteilungBAVProduktvariante4.Value);
				
			fillGUI();
		}
			
		#endregion
		
		#endregion
		#region Neuer Anbieter BAV
		
		#region Renditen BAV
		/// <summary>
		/// The variant 5 block for getBAV_DV() repeats the variant 4 block, calling getVariante5()
		/// and reading the ...Produktvariante5 controls.
		/// </summary>
		private void neRenditeBAVProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante5().setBruttorendite((decimal) this.neRenditeBAVProduktvariante5.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Verwaltungskosten
		/// <summary>
		/// Administration costs for variant 5 of getBAV_DV().
		/// </summary>
		private void neVerwaltungskostenBAVProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante5().setVerwaltungskosten((decimal) this.neVerwaltungskostenBAVProduktvariante5.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Abschlusskosten
		/// <summary>
		/// Acquisition costs for variant 5 of getBAV_DV().
		/// </summary>
		private void neAbschlusskostenBAVProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante5().setAbschlusskosten((decimal) this.neAbschlusskostenBAVProduktvariante5.Value);
			
			fillGUI();
		}
		#endregion

		#region Verteilung
		/// <summary>
		/// Distribution for variant 5 of getBAV_DV(), stored as a truncated int.
		/// </summary>
		private void neVerteilungBAVProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DV().getVariante5().setVerteilung((int) this.neVerteilungBAVProduktvariante5.Value);
				
			fillGUI();
		}
			
		#endregion
		
		#endregion
		
		#region Neuer Anbieter PK
		
		#region Renditen PK
		/// <summary>
		/// The PK variant 4 block writes all four fields into getBAV_PK().getVariante4(). Each
		/// field is stored as soon as its own control validates, not as a group.
		/// </summary>
		private void neRenditePKProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante4().setBruttorendite((decimal) this.neRenditePKProduktvariante4.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Verwaltungskosten
		/// <summary>
		/// Administration costs for PK variant 4.
		/// </summary>
		private void neVerwaltungskostenPKProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante4().setVerwaltungskosten((decimal) this.neVerwaltungskostenPKProduktvariante4.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Abschlusskosten
		/// <summary>
		/// Acquisition costs for PK variant 4.
		/// </summary>
		private void neAbschlusskostenPKProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante4().setAbschlusskosten((decimal) this.neAbschlusskostenPKProduktvariante4.Value);
			
			fillGUI();
		}
		#endregion

		#region Verteilung
		/// <summary>
		/// Distribution for PK variant 4, truncated to int.
		/// </summary>
		private void neVerteilungPKProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante4().setVerteilung((int) this.neVerteilungPKProduktvariante4.Value);
				
			fillGUI();
		}
			
		#endregion
		
		#endregion
		
		#region Neuer Anbieter PK
		
		#region Renditen PK
		/// <summary>
		/// The PK variant 5 block has the same shape as the variant 4 block, using getVariante5().
		/// </summary>
		private void neRenditePKProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante5().setBruttorendite((decimal) this.neRenditePKProduktvariante5.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Verwaltungskosten
		private void neVerwaltungskostenPKProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante5().setVerwaltungskosten((decimal) this.neVerwaltungskostenPKProduktvariante5.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Abschlusskosten
		private void neAbschlusskostenPKProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante5().setAbschlusskosten((decimal) this.neAbschlusskostenPKProduktvariante5.Value);
			
			fillGUI();
		}
		#endregion

		#region Verteilung
		/// <summary>
		/// Distribution for PK variant 5, truncated to int.
		/// </summary>
		private void neVerteilungPKProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PK().getVariante5().setVerteilung((int) this.neVerteilungPKProduktvariante5.Value);
				
			fillGUI();
		}
			
		#endregion
		
		#endregion
		
		#region Neuer Anbieter PF
		
		#region Renditen PF
		/// <summary>
		/// The PF variant 4 block writes into getBAV_PF().getVariante4() in the same way as the
		/// other providers' variant 4 blocks.
		/// </summary>
		private void neRenditePFProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante4().setBruttorendite((decimal) this.neRenditePFProduktvariante4.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Verwaltungskosten
		private void neVerwaltungskostenPFProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante4().setVerwaltungskosten((decimal) this.neVerwaltungskostenPFProduktvariante4.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Abschlusskosten
		private void neAbschlusskostenPFProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante4().setAbschlusskosten((decimal) this.neAbschlusskostenPFProduktvariante4.Value);
			
			fillGUI();
		}
		#endregion

		#region Verteilung
		/// <summary>
		/// Distribution for PF variant 4, truncated to int.
		/// </summary>
		private void neVerteilungPFProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante4().setVerteilung((int) this.neVerteilungPFProduktvariante4.Value);
				
			fillGUI();
		}
			
		#endregion
		
		#endregion
		
		#region Neuer Anbieter PF
		
		#region Renditen PF
		/// <summary>
		/// The PF variant 5 block writes into getBAV_PF().getVariante5().
		/// </summary>
		private void neRenditePFProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante5().setBruttorendite((decimal) this.neRenditePFProduktvariante5.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Verwaltungskosten
		private void neVerwaltungskostenPFProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante5().setVerwaltungskosten((decimal) this.neVerwaltungskostenPFProduktvariante5.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Abschlusskosten
		private void neAbschlusskostenPFProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante5().setAbschlusskosten((decimal) this.neAbschlusskostenPFProduktvariante5.Value);
			
			fillGUI();
		}
		#endregion

		#region Verteilung
		/// <summary>
		/// Distribution for PF variant 5, truncated to int.
		/// </summary>
		private void neVerteilungPFProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_PF().getVariante5().setVerteilung((int) this.neVerteilungPFProduktvariante5.Value);
				
			fillGUI();
		}
			
		#endregion
		
		#endregion
		
		#region Neuer Anbieter UK
		
		#region Renditen UK
		/// <summary>
		/// The UK variant 4 block writes into getBAV_UK().getVariante4().
		/// </summary>
		private void neRenditeUKProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante4().setBruttorendite((decimal) this.neRenditeUKProduktvariante4.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Verwaltungskosten
		private void neVerwaltungskostenUKProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante4().setVerwaltungskosten((decimal) this.neVerwaltungskostenUKProduktvariante4.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Abschlusskosten
		private void neAbschlusskostenUKProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante4().setAbschlusskosten((decimal) this.neAbschlusskostenUKProduktvariante4.Value);
			
			fillGUI();
		}
		#endregion

		#region Verteilung
		/// <summary>
		/// Distribution for UK variant 4, truncated to int.
		/// </summary>
		private void neVerteilungUKProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante4().setVerteilung((int) this.neVerteilungUKProduktvariante4.Value);
				
			fillGUI();
		}
			
		#endregion
		
		#endregion
		
		#region Neuer Anbieter UK
		
		#region Renditen UK
		/// <summary>
		/// The UK variant 5 block writes into getBAV_UK().getVariante5().
		/// </summary>
		private void neRenditeUKProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante5().setBruttorendite((decimal) this.neRenditeUKProduktvariante5.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Verwaltungskosten
		private void neVerwaltungskostenUKProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante5().setVerwaltungskosten((decimal) this.neVerwaltungskostenUKProduktvariante5.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Abschlusskosten
		private void neAbschlusskostenUKProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante5().setAbschlusskosten((decimal) this.neAbschlusskostenUKProduktvariante5.Value);
			
			fillGUI();
		}
		#endregion

		#region Verteilung
		/// <summary>
		/// Distribution for UK variant 5, truncated to int.
		/// </summary>
		private void neVerteilungUKProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_UK().getVariante5().setVerteilung((int) this.neVerteilungUKProduktvariante5.Value);
				
			fillGUI();
		}
			
		#endregion
		
		#endregion
		
		#region Neuer Anbieter DZ
		
		#region Renditen DZ
		/// <summary>
		/// The DZ variant 4 block writes into getBAV_DZ().getVariante4(). Together with the DZ
		/// variant 1 to 3 return handlers, this gives DZ a gross-return handler for every variant
		/// from 1 to 5.
		/// </summary>
		private void neRenditeDZProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante4().setBruttorendite((decimal) this.neRenditeDZProduktvariante4.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Verwaltungskosten
		private void neVerwaltungskostenDZProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante4().setVerwaltungskosten((decimal) this.neVerwaltungskostenDZProduktvariante4.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Abschlusskosten
		private void neAbschlusskostenDZProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante4().setAbschlusskosten((decimal) this.neAbschlusskostenDZProduktvariante4.Value);
			
			fillGUI();
		}
		#endregion

		#region Verteilung
		/// <summary>
		/// Distribution for DZ variant 4, truncated to int.
		/// </summary>
		private void neVerteilungDZProduktvariante4_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante4().setVerteilung((int) this.neVerteilungDZProduktvariante4.Value);
				
			fillGUI();
		}
			
		#endregion
		
		#endregion
		
		#region Neuer Anbieter DZ
		
		#region Renditen DZ
		/// <summary>
		/// The DZ variant 5 block writes into getBAV_DZ().getVariante5().
		/// </summary>
		private void neRenditeDZProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante5().setBruttorendite((decimal) this.neRenditeDZProduktvariante5.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Verwaltungskosten
		private void neVerwaltungskostenDZProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante5().setVerwaltungskosten((decimal) this.neVerwaltungskostenDZProduktvariante5.Value);
			
			fillGUI();
		}
		#endregion
		
		#region Abschlusskosten
		private void neAbschlusskostenDZProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante5().setAbschlusskosten((decimal) this.neAbschlusskostenDZProduktvariante5.Value);
			
			fillGUI();
		}
		#endregion

		#region Verteilung
		/// <summary>
		/// Distribution for DZ variant 5, truncated to int. This is the last model-writing handler
		/// in the file.
		/// </summary>
		private void neVerteilungDZProduktvariante5_Validated(object sender, System.EventArgs e)
		{
			this.getRenditen().getRentenprodukteParameter().getBAV_DZ().getVariante5().setVerteilung((int) this.neVerteilungDZProduktvariante5.Value);
				
			fillGUI();
		}
			
		#endregion
		
		#endregion
		
	#endregion

		/// <summary>
		/// Follows the Windows Forms designer dispose pattern. Managed components are released only
		/// when disposing is true, meaning Dispose was called explicitly and not from a finalizer.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			// components stays null when the designer added no components, so the null check
			// avoids a NullReferenceException in that case.
			if (disposing && components != null)
			{
				components.Dispose();
			}
			// The base call comes last, so the base class disposes its own resources after this
			// form's components are gone. Leaving it out would skip the base control's cleanup.
			base.Dispose(disposing);
		}
	}
}
