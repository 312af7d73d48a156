using Common_Base.Config;

using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model;
using Common_Core.Model.SzenarioDaten;

using EvraRia.Collection.Interfaces;
using EvraRia.Collection;


namespace Tool_Core.FenleBex.Model.SzenarioDaten
{
	/// <summary>
	/// Basic pension channel whose start-year savings are cached and only recomputed when the
	/// object is marked dirty.
	/// </summary>
	public class VersorgungsWegBasisrenteSER : VersorgungsWegBasisrente
	{
		#region Felder
		/// <summary>
		/// Cached result of the last recomputation. It stays unchanged as long as isDirty() is
		/// false.
		/// </summary>
		private decimal sparleistungBeginnJahr;
		#endregion

		#region Methoden
		#region public
		#region Berechnung
		/// <summary>
		/// Manchmal braucht man nur die SparleistungBeginnJahr ohne eine ganze Berechung zu machen.
		/// <para>dazu wird die Funktion verwendet</para>
		/// </summary>
		/// <param name="gesamtErsparnisZuVersicherungsbeginn">Gesamtersparnis aus allen Versorgungswege bis zum Zeitpunkt des Versicherungsbeginns</param>
		/// <param name="steuerersparnisAlterseinkuenftegesetzSchnitt">Schnitt der Steuerersparnis durch das Alterseinkünftegesetz</param>
		/// <param name="steuerersparnisAlterseinkuenftegesetz">Steuerersparnis durch das Alterseinkünftegesetz</param>
		/// <param name="gesamtErsparnisSchnitt">Mittelwert aus allen Ersparnissen</param>
		public override decimal getSparleistungBeginnJahr(decimal gesamtErsparnisZuVersicherungsbeginn, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt)
		{
			// The four arguments are not used here. The cached value depends only on this object's
			// own state, so callers get the same result whatever totals they pass.
			if (isDirty())
			{
				// cleanUp runs before the recomputation, so a second call with no further change
				// returns the cache instead of calculating again.
				cleanUp();
				sparleistungBeginnJahr = getSparleistungBeginnJahrBerechnung();
			}
			return sparleistungBeginnJahr;
		}
		#endregion
		#endregion
		#region protected
		#region Berechnung		
		protected override void berechneVersorgungsweg()
		{
			// Without a customer there are no parameters to calculate from, so the previous
			// results stay in place.
			if (getKunde() == null)
				return;

			// A contribution the user has changed always takes the base calculation, whatever the
			// net-cost setting or the configured variant.
			if (!isBeitragDurchUserGeaendert())
			{
				// The net-cost path is used when the customer's net cost setting is NETTOAUFWAND,
				// or when the application runs the OHNE_VW variant.
				if (getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.NETTOAUFWAND || ConfigManager.getInstance().getApplicationSettings().getBerechnungsVariante() == BerechnungsVariante.OHNE_VW)
				{
					berechneVersorgungswegFuerNettoaufwand();
				}
				else
				{
					base.berechneVersorgungsweg();
				}
			}
			else
			{
				 base.berechneVersorgungsweg();
            }
		}
		#endregion
		#endregion
		#endregion
	}
}
