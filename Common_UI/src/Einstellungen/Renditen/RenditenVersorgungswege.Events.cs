/*
 * Event handlers of the pension-product settings panel, each tied to one numeric editor or info
 * button. Every value handler reads its editor's Value and writes it through getRenditen() into
 * one field. That field is on the pension-product parameters (Basisrente, private pension and
 * Riester with five variants each, plus two shared rates) or on the capital-product parameters
 * (two life-insurance variants). Each value handler then calls fillGUI. fillBasisrente goes the
 * other way for the Basisrente block only, copying model values into the editors. The handlers
 * keep no state of their own, and the model reached through getRenditen() is the only state they
 * share.
 */
#region

using System;
using System.Windows.Forms;
using EvraRia;
using Common_UI.ApplicationImplementation.Base;

#endregion

namespace Common_UI.Einstellungen.Renditen
{
	public partial class RenditenVersorgungswege : UIBasisControl
	{
		/// <summary>
		/// Copies the stored values of all five Basisrente product variants into their editors:
		/// gross return, administration costs, acquisition costs and spreading, four fields per
		/// variant. All reads go through getRenditen() each time, so the editors show the current
		/// model state. Only Basisrente is filled here.
		/// </summary>
		private void fillBasisrente()
		{
			// Basisrente
			neRenditeBasisrenteProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante1().getBruttorendite();
			// Administration and acquisition costs are read from the same variant object as the
			// gross return above. Keep each row of four reading the same getVarianteN() so a row
			// never mixes variants.
			neVerwaltungskostenBasisrenteProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante1().getVerwaltungskosten();
			neAbschlusskostenBasisrenteProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante1().getAbschlusskosten();
			// Spreading is the one integer field per variant. Its setter is fed with an (int) cast
			// in the handlers below, unlike the decimal fields.
			neVerteilungBasisrenteProduktvariante1.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante1().getVerteilung();

			// Variants 2 to 5 repeat the row of variant 1. From variant 2 on, the gross-return
			// editors are spelled Produktevariante while their three siblings use Produktvariante,
			// so a rename has to search for both spellings.
			neRenditeBasisrenteProduktevariante2.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante2().getBruttorendite();
			neVerwaltungskostenBasisrenteProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante2().getVerwaltungskosten();
			neAbschlusskostenBasisrenteProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante2().getAbschlusskosten();
			neVerteilungBasisrenteProduktvariante2.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante2().getVerteilung();

			neRenditeBasisrenteProduktevariante3.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante3().getBruttorendite();
			neVerwaltungskostenBasisrenteProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante3().getVerwaltungskosten();
			neAbschlusskostenBasisrenteProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante3().getAbschlusskosten();
			neVerteilungBasisrenteProduktvariante3.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante3().getVerteilung();

			// Setting Value from code does not raise Validated. Filling these editors therefore
			// runs none of the handlers below and writes nothing back to the model.
			neRenditeBasisrenteProduktevariante4.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante4().getBruttorendite();
			neVerwaltungskostenBasisrenteProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante4().getVerwaltungskosten();
			neAbschlusskostenBasisrenteProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante4().getAbschlusskosten();
			neVerteilungBasisrenteProduktvariante4.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante4().getVerteilung();

			// Variant 5 is the last Basisrente row, matching the five variant getters the pension
			// groups expose in this file.
			neRenditeBasisrenteProduktevariante5.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante5().getBruttorendite();
			neVerwaltungskostenBasisrenteProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante5().getVerwaltungskosten();
			neAbschlusskostenBasisrenteProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante5().getAbschlusskosten();
			neVerteilungBasisrenteProduktvariante5.Value = getRenditen().getRentenprodukteParameter().getBasisrente().getVariante5().getVerteilung();
		}

		#region Events


		/// <summary>
		/// Validated fires only after focus leaves the editor and validation has passed, so the
		/// model is written once per edit, not once per keystroke. Each handler below follows the
		/// same two steps: write the edited value into the model, then call fillGUI.
		/// </summary>
		private void neRenditeBasisrenteProduktvariante1_Validated(object sender, EventArgs e)
		{
			// The (decimal) cast is an unboxing conversion, so it requires Value to hold a boxed
			// decimal. A null or a boxed value of another numeric type throws
			// InvalidCastException.
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante1().setBruttorendite((decimal)neRenditeBasisrenteProduktvariante1.Value);
			// fillGUI runs after the setter so the panel shows what the model holds after the
			// write, including any value the setter changed.
			fillGUI();
		}

		/// <summary>
		/// The handler name says Produktvariante2, but the editor it reads is spelled
		/// Produktevariante2. Whatever subscribes this handler refers to it by this exact name, so
		/// renaming it means updating that subscription too.
		/// </summary>
		private void neRenditeBasisrenteProduktvariante2_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante2().setBruttorendite((decimal)neRenditeBasisrenteProduktevariante2.Value);
			fillGUI();
		}

		/// <summary>
		/// From variant 3 on, the handler names also use the Produktevariante spelling of their
		/// editors.
		/// </summary>
		private void neRenditeBasisrenteProduktevariante3_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante3().setBruttorendite((decimal)neRenditeBasisrenteProduktevariante3.Value);
			fillGUI();
		}

		private void neRenditeBasisrenteProduktevariante4_Validated(object sender, EventArgs e)
		{
			// For example, if the variant 4 editor holds a boxed 4.5m when focus leaves,
			// setBruttorendite(4.5m) is called on Basisrente variant 4 and fillGUI then redraws
			// the panel.
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante4().setBruttorendite((decimal)neRenditeBasisrenteProduktevariante4.Value);
			fillGUI();
		}

		private void neRenditeBasisrenteProduktevariante5_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante5().setBruttorendite((decimal)neRenditeBasisrenteProduktevariante5.Value);
			fillGUI();
		}


		/// <summary>
		/// Private pension handlers write to getPrivateRente(); the variant number in the handler
		/// name picks getVarianteN().
		/// </summary>
		private void neRenditePrivateRenteProduktvariante1_Validated(object sender, EventArgs e)
		{
			// Only the group getter differs from the Basisrente handlers. The variant getters and
			// setBruttorendite have the same names in all three pension groups.
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante1().setBruttorendite((decimal)neRenditePrivateRenteProduktvariante1.Value);
			fillGUI();
		}

		private void neRenditePrivateRenteProduktvariante2_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante2().setBruttorendite((decimal)neRenditePrivateRenteProduktvariante2.Value);
			fillGUI();
		}

		private void neRenditePrivateRenteProduktvariante3_Validated(object sender, EventArgs e)
		{
			// Each handler reaches the model through getRenditen() on every call and keeps no
			// reference to the variant between events.
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante3().setBruttorendite((decimal)neRenditePrivateRenteProduktvariante3.Value);
			fillGUI();
		}

		private void neRenditePrivateRenteProduktvariante4_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante4().setBruttorendite((decimal)neRenditePrivateRenteProduktvariante4.Value);
			fillGUI();
		}

		private void neRenditePrivateRenteProduktvariante5_Validated(object sender, EventArgs e)
		{
			// Variant 5 closes the private-pension gross returns, giving five handlers per pension
			// group.
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante5().setBruttorendite((decimal)neRenditePrivateRenteProduktvariante5.Value);
			fillGUI();
		}


		/// <summary>
		/// Riester handlers write to getRiester() in the same pattern.
		/// </summary>
		private void neRenditeRiesterProduktvariante1_Validated(object sender, EventArgs e)
		{
			// As with the other groups, a failed unboxing cast throws before the setter is
			// reached, leaving the Riester variant unchanged and skipping fillGUI.
			getRenditen().getRentenprodukteParameter().getRiester().getVariante1().setBruttorendite((decimal)neRenditeRiesterProduktvariante1.Value);
			fillGUI();
		}

		private void neRenditeRiesterProduktvariante2_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getRiester().getVariante2().setBruttorendite((decimal)neRenditeRiesterProduktvariante2.Value);
			fillGUI();
		}

		private void neRenditeRiesterProduktvariante3_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getRiester().getVariante3().setBruttorendite((decimal)neRenditeRiesterProduktvariante3.Value);
			fillGUI();
		}

		private void neRenditeRiesterProduktvariante4_Validated(object sender, EventArgs e)
		{
			// The editor name and the getVarianteN call must carry the same number, or an edit
			// would land on a different variant than the one shown.
			getRenditen().getRentenprodukteParameter().getRiester().getVariante4().setBruttorendite((decimal)neRenditeRiesterProduktvariante4.Value);
			fillGUI();
		}

		private void neRenditeRiesterProduktvariante5_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getRiester().getVariante5().setBruttorendite((decimal)neRenditeRiesterProduktvariante5.Value);
			fillGUI();
		}


		private void neRenditeLVProduktvariante1_Validated(object sender, EventArgs e)
		{
			// The life-insurance products come from getKapitalprodukteParameter(), not
			// getRentenprodukteParameter(), and have only two variants, unlike the five pension
			// variants.
			getRenditen().getKapitalprodukteParameter().getLVProduktvariante1().setBruttorendite((decimal)neRenditeLVProduktvariante1.Value);
			// fillGUI is called here too, so a life-insurance edit also redraws the whole panel
			// and not just the life-insurance fields.
			fillGUI();
		}

		private void neRenditeLVProduktvariante2_Validated(object sender, EventArgs e)
		{
			// Variant 2 is the last life-insurance variant. These handlers reach no getter beyond
			// getLVProduktvariante2.
			getRenditen().getKapitalprodukteParameter().getLVProduktvariante2().setBruttorendite((decimal)neRenditeLVProduktvariante2.Value);
			fillGUI();
		}


		/// <summary>
		/// From here on the handlers set administration costs, in the same order of product groups
		/// as the gross returns: Basisrente, private pension, Riester, then life insurance.
		/// </summary>
		private void neVerwaltungskostenBasisrenteProduktvariante1_Validated(object sender, EventArgs e)
		{
			// Administration costs use the same unboxing (decimal) cast as the gross returns, so
			// their editors must hold boxed decimals as well.
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante1().setVerwaltungskosten((decimal)neVerwaltungskostenBasisrenteProduktvariante1.Value);
			fillGUI();
		}

		private void neVerwaltungskostenBasisrenteProduktvariante2_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante2().setVerwaltungskosten((decimal)neVerwaltungskostenBasisrenteProduktvariante2.Value);
			fillGUI();
		}

		private void neVerwaltungskostenBasisrenteProduktvariante3_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante3().setVerwaltungskosten((decimal)neVerwaltungskostenBasisrenteProduktvariante3.Value);
			fillGUI();
		}

		private void neVerwaltungskostenBasisrenteProduktvariante4_Validated(object sender, EventArgs e)
		{
			// The group and variant are fixed by the handler body, not by sender, so one handler
			// cannot serve several editors.
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante4().setVerwaltungskosten((decimal)neVerwaltungskostenBasisrenteProduktvariante4.Value);
			fillGUI();
		}

		private void neVerwaltungskostenBasisrenteProduktvariante5_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante5().setVerwaltungskosten((decimal)neVerwaltungskostenBasisrenteProduktvariante5.Value);
			fillGUI();
		}


		private void neVerwaltungskostenPrivateRenteProduktvariante1_Validated(object sender, EventArgs e)
		{
			// Private-pension administration costs go to the getPrivateRente() variant with the
			// same number as the editor.
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante1().setVerwaltungskosten((decimal)neVerwaltungskostenPrivateRenteProduktvariante1.Value);
			fillGUI();
		}

		private void neVerwaltungskostenPrivateRenteProduktvariante2_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante2().setVerwaltungskosten((decimal)neVerwaltungskostenPrivateRenteProduktvariante2.Value);
			fillGUI();
		}

		private void neVerwaltungskostenPrivateRenteProduktvariante3_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante3().setVerwaltungskosten((decimal)neVerwaltungskostenPrivateRenteProduktvariante3.Value);
			fillGUI();
		}

		private void neVerwaltungskostenPrivateRenteProduktvariante4_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante4().setVerwaltungskosten((decimal)neVerwaltungskostenPrivateRenteProduktvariante4.Value);
			fillGUI();
		}

		private void neVerwaltungskostenPrivateRenteProduktvariante5_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante5().setVerwaltungskosten((decimal)neVerwaltungskostenPrivateRenteProduktvariante5.Value);
			fillGUI();
		}


		private void neVerwaltungskostenRiesterProduktvariante1_Validated(object sender, EventArgs e)
		{
			// Riester administration costs follow the same write-then-refresh order as every other
			// field.
			getRenditen().getRentenprodukteParameter().getRiester().getVariante1().setVerwaltungskosten((decimal)neVerwaltungskostenRiesterProduktvariante1.Value);
			fillGUI();
		}

		private void neVerwaltungskostenRiesterProduktvariante2_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getRiester().getVariante2().setVerwaltungskosten((decimal)neVerwaltungskostenRiesterProduktvariante2.Value);
			fillGUI();
		}

		private void neVerwaltungskostenRiesterProduktvariante3_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getRiester().getVariante3().setVerwaltungskosten((decimal)neVerwaltungskostenRiesterProduktvariante3.Value);
			fillGUI();
		}

		private void neVerwaltungskostenRiesterProduktvariante4_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getRiester().getVariante4().setVerwaltungskosten((decimal)neVerwaltungskostenRiesterProduktvariante4.Value);
			fillGUI();
		}

		private void neVerwaltungskostenRiesterProduktvariante5_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getRiester().getVariante5().setVerwaltungskosten((decimal)neVerwaltungskostenRiesterProduktvariante5.Value);
			fillGUI();
		}


		private void neVerwaltungskostenLVProduktvariante1_Validated(object sender, EventArgs e)
		{
			// Life-insurance administration costs are set on the capital-product parameters, like
			// the life-insurance gross returns.
			getRenditen().getKapitalprodukteParameter().getLVProduktvariante1().setVerwaltungskosten((decimal)neVerwaltungskostenLVProduktvariante1.Value);
			fillGUI();
		}

		private void neVerwaltungskostenLVProduktvariante2_Validated(object sender, EventArgs e)
		{
			getRenditen().getKapitalprodukteParameter().getLVProduktvariante2().setVerwaltungskosten((decimal)neVerwaltungskostenLVProduktvariante2.Value);
			fillGUI();
		}


		/// <summary>
		/// Acquisition costs follow in the same group order.
		/// </summary>
		private void neAbschlusskostenBasisrenteProduktvariante1_Validated(object sender, EventArgs e)
		{
			// Acquisition costs are decimal as well and use the same unboxing cast as the
			// administration costs.
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante1().setAbschlusskosten((decimal)neAbschlusskostenBasisrenteProduktvariante1.Value);
			fillGUI();
		}

		private void neAbschlusskostenBasisrenteProduktvariante2_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante2().setAbschlusskosten((decimal)neAbschlusskostenBasisrenteProduktvariante2.Value);
			fillGUI();
		}

		private void neAbschlusskostenBasisrenteProduktvariante3_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante3().setAbschlusskosten((decimal)neAbschlusskostenBasisrenteProduktvariante3.Value);
			fillGUI();
		}

		private void neAbschlusskostenBasisrenteProduktvariante4_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante4().setAbschlusskosten((decimal)neAbschlusskostenBasisrenteProduktvariante4.Value);
			fillGUI();
		}

		private void neAbschlusskostenBasisrenteProduktvariante5_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante5().setAbschlusskosten((decimal)neAbschlusskostenBasisrenteProduktvariante5.Value);
			fillGUI();
		}


		private void neAbschlusskostenPrivateRenteProduktvariante1_Validated(object sender, EventArgs e)
		{
			// The private-pension acquisition costs go through getPrivateRente(), with variants 1
			// to 5 following below.
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante1().setAbschlusskosten((decimal)neAbschlusskostenPrivateRenteProduktvariante1.Value);
			fillGUI();
		}

		private void neAbschlusskostenPrivateRenteProduktvariante2_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante2().setAbschlusskosten((decimal)neAbschlusskostenPrivateRenteProduktvariante2.Value);
			fillGUI();
		}

		private void neAbschlusskostenPrivateRenteProduktvariante3_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante3().setAbschlusskosten((decimal)neAbschlusskostenPrivateRenteProduktvariante3.Value);
			fillGUI();
		}

		private void neAbschlusskostenPrivateRenteProduktvariante4_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante4().setAbschlusskosten((decimal)neAbschlusskostenPrivateRenteProduktvariante4.Value);
			fillGUI();
		}

		private void neAbschlusskostenPrivateRenteProduktvariante5_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante5().setAbschlusskosten((decimal)neAbschlusskostenPrivateRenteProduktvariante5.Value);
			fillGUI();
		}


		private void neAbschlusskostenRiesterProduktvariante1_Validated(object sender, EventArgs e)
		{
			// The Riester acquisition costs keep the one-variant-per-handler layout used
			// throughout this region.
			getRenditen().getRentenprodukteParameter().getRiester().getVariante1().setAbschlusskosten((decimal)neAbschlusskostenRiesterProduktvariante1.Value);
			fillGUI();
		}

		private void neAbschlusskostenRiesterProduktvariante2_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getRiester().getVariante2().setAbschlusskosten((decimal)neAbschlusskostenRiesterProduktvariante2.Value);
			fillGUI();
		}

		private void neAbschlusskostenRiesterProduktvariante3_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getRiester().getVariante3().setAbschlusskosten((decimal)neAbschlusskostenRiesterProduktvariante3.Value);
			fillGUI();
		}

		private void neAbschlusskostenRiesterProduktvariante4_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getRiester().getVariante4().setAbschlusskosten((decimal)neAbschlusskostenRiesterProduktvariante4.Value);
			fillGUI();
		}

		private void neAbschlusskostenRiesterProduktvariante5_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getRiester().getVariante5().setAbschlusskosten((decimal)neAbschlusskostenRiesterProduktvariante5.Value);
			fillGUI();
		}


		private void neAbschlusskostenLVProduktvariante1_Validated(object sender, EventArgs e)
		{
			// Life-insurance acquisition costs, two variants, on the capital-product parameters.
			getRenditen().getKapitalprodukteParameter().getLVProduktvariante1().setAbschlusskosten((decimal)neAbschlusskostenLVProduktvariante1.Value);
			fillGUI();
		}

		private void neAbschlusskostenLVProduktvariante2_Validated(object sender, EventArgs e)
		{
			getRenditen().getKapitalprodukteParameter().getLVProduktvariante2().setAbschlusskosten((decimal)neAbschlusskostenLVProduktvariante2.Value);
			fillGUI();
		}


		/// <summary>
		/// Cost spreading follows in the same group order. These are the only handlers that cast to
		/// int.
		/// </summary>
		private void neVerteilungBasisrenteProduktvariante1_Validated(object sender, EventArgs e)
		{
			// The cost-spreading value is unboxed with (int), not converted. Value must therefore
			// hold a boxed int; a boxed decimal or null throws InvalidCastException. The editor's
			// numeric type has to stay in step with this cast.
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante1().setVerteilung((int)neVerteilungBasisrenteProduktvariante1.Value);
			fillGUI();
		}

		private void neVerteilungBasisrenteProduktvariante2_Validated(object sender, EventArgs e)
		{
			// For example, a Value holding a boxed int 5 passes the cast and stores 5. The same 5
			// held as 5m throws before the setter runs, so the model keeps its old spreading and
			// fillGUI is skipped.
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante2().setVerteilung((int)neVerteilungBasisrenteProduktvariante2.Value);
			fillGUI();
		}

		private void neVerteilungBasisrenteProduktvariante3_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante3().setVerteilung((int)neVerteilungBasisrenteProduktvariante3.Value);
			fillGUI();
		}

		private void neVerteilungBasisrenteProduktvariante4_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante4().setVerteilung((int)neVerteilungBasisrenteProduktvariante4.Value);
			fillGUI();
		}

		private void neVerteilungBasisrenteProduktvariante5_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getBasisrente().getVariante5().setVerteilung((int)neVerteilungBasisrenteProduktvariante5.Value);
			fillGUI();
		}


		private void neVerteilungPrivateRenteProduktvariante1_Validated(object sender, EventArgs e)
		{
			// Private-pension spreading uses the same (int) unboxing, so its editors must hold
			// boxed ints too.
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante1().setVerteilung((int)neVerteilungPrivateRenteProduktvariante1.Value);
			fillGUI();
		}

		private void neVerteilungPrivateRenteProduktvariante2_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante2().setVerteilung((int)neVerteilungPrivateRenteProduktvariante2.Value);
			fillGUI();
		}

		private void neVerteilungPrivateRenteProduktvariante3_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante3().setVerteilung((int)neVerteilungPrivateRenteProduktvariante3.Value);
			fillGUI();
		}

		private void neVerteilungPrivateRenteProduktvariante4_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante4().setVerteilung((int)neVerteilungPrivateRenteProduktvariante4.Value);
			fillGUI();
		}

		private void neVerteilungPrivateRenteProduktvariante5_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getPrivateRente().getVariante5().setVerteilung((int)neVerteilungPrivateRenteProduktvariante5.Value);
			fillGUI();
		}


		private void neVerteilungRiesterProduktvariante1_Validated(object sender, EventArgs e)
		{
			// The Riester spreading values are cast to int like all spreading fields.
			getRenditen().getRentenprodukteParameter().getRiester().getVariante1().setVerteilung((int)neVerteilungRiesterProduktvariante1.Value);
			fillGUI();
		}

		private void neVerteilungRiesterProduktvariante2_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getRiester().getVariante2().setVerteilung((int)neVerteilungRiesterProduktvariante2.Value);
			fillGUI();
		}

		private void neVerteilungRiesterProduktvariante3_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getRiester().getVariante3().setVerteilung((int)neVerteilungRiesterProduktvariante3.Value);
			fillGUI();
		}

		private void neVerteilungRiesterProduktvariante4_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getRiester().getVariante4().setVerteilung((int)neVerteilungRiesterProduktvariante4.Value);
			fillGUI();
		}

		private void neVerteilungRiesterProduktvariante5_Validated(object sender, EventArgs e)
		{
			getRenditen().getRentenprodukteParameter().getRiester().getVariante5().setVerteilung((int)neVerteilungRiesterProduktvariante5.Value);
			fillGUI();
		}


		private void neVerteilungLVProduktvariante1_Validated(object sender, EventArgs e)
		{
			// Life-insurance spreading also goes through setVerteilung with an int. It is the only
			// spreading field on the capital-product parameters.
			getRenditen().getKapitalprodukteParameter().getLVProduktvariante1().setVerteilung((int)neVerteilungLVProduktvariante1.Value);
			fillGUI();
		}

		private void neVerteilungLVProduktvariante2_Validated(object sender, EventArgs e)
		{
			getRenditen().getKapitalprodukteParameter().getLVProduktvariante2().setVerteilung((int)neVerteilungLVProduktvariante2.Value);
			fillGUI();
		}


		private void neZinssatzVerrentungsPhase_Validated(object sender, EventArgs e)
		{
			// This rate is stored on the pension-product parameters as a whole, not per variant,
			// so one edit affects every pension variant.
			getRenditen().getRentenprodukteParameter().setBruttoVerrentungsZinssatz((decimal)neZinssatzVerrentungsPhase.Value);
			// The refresh after this shared value lets every place on the panel that shows it pick
			// up the change.
			fillGUI();
		}

		private void neRentenSteigerungLeistungsPhase_Validated(object sender, EventArgs e)
		{
			// Like the annuity rate, the yearly pension increase is a single value on the
			// pension-product parameters, shared by all variants.
			getRenditen().getRentenprodukteParameter().setSteigerungBetrieblichePrivateRenten((decimal)neRentenSteigerungLeistungsPhase.Value);
			fillGUI();
		}


		/// <summary>
		/// Each info button only opens a help box, passing three fixed strings. It does not touch
		/// the model, so no fillGUI call follows.
		/// </summary>
		private void btnInfoVerrentungszins_Click(object sender, EventArgs e)
		{
			// The three strings follow one pattern: an identifier without spaces, a title, and
			// that title prefixed with "Info Einstellungen ".
			openInfoBox("InfoEinstellungenVerrentungszins", "Verrentungszins", "Info Einstellungen Verrentungszins");
		}

		private void btnInfoBasisrente_Click(object sender, EventArgs e)
		{
			// Each product group has its own help identifier. This one is for the Basisrente
			// returns.
			openInfoBox("InfoEinstellungenRenditenBasisrente", "Renditen Basisrente", "Info Einstellungen Renditen Basisrente");
		}

		private void btnInfoPrivateRente_Click(object sender, EventArgs e)
		{
			openInfoBox("InfoEinstellungenRenditenPrivateRenten", "Renditen private Rente", "Info Einstellungen Renditen private Rente");
		}

		private void btnInfoRiester_Click(object sender, EventArgs e)
		{
			openInfoBox("InfoEinstellungenRenditenRiester", "Renditen Riester-Rente", "Info Einstellungen Renditen Riester-Rente");
		}

		private void btnInfoLebensversicherung_Click(object sender, EventArgs e)
		{
			// Here the identifier shortens the group to LV, while both titles spell out
			// Lebensversicherung.
			openInfoBox("InfoEinstellungenRenditenLV", "Renditen Lebensversicherung", "Info Einstellungen Renditen Lebensversicherung");
		}

		private void btnInfoRenditenNachKapitalanlagekosten_Click(object sender, EventArgs e)
		{
			openInfoBox("InfoEinstellungenRenditenNachKapitalanlagekosten", "Renditen nach Kapitalanlagekosten", "Info Einstellungen Renditen nach Kapitalanlagekosten");
		}

		private void btnInfoVerwaltungsAbschlussVertriebskosten_Click(object sender, EventArgs e)
		{
			// The identifier joins the words of the title without separators or punctuation, as in
			// the other buttons.
			openInfoBox("InfoEinstellungenVerwaltungsAbschlussVertriebskosten", "Verwaltungs-, Abschluss- und Vertriebskosten", "Info Einstellungen Verwaltungs-, Abschluss- und Vertriebskosten");
		}
		
		#endregion

		/// <summary>
		/// disposing is true for an explicit Dispose call and false when running from a finalizer.
		/// Only in the first case are managed members such as components released here.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			// components is null when the designer created no container components, so the null
			// check is required before disposing it.
			if (disposing && components != null)
			{
				components.Dispose();
			}
			// The base class must always be disposed, whether or not disposing is true.
			base.Dispose(disposing);
		}
	}
}
