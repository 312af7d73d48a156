/*
 * Holds employer-side result totals as decimal fields, each written and read through its own
 * set/get pair, plus a list of per-entry data objects. Nothing is computed here. Every total stays
 * 0 until a caller sets it. The list getter returns the live list itself, so callers add entries
 * through that reference.
 */
namespace Common_Core.Model.Adapter.ArbGR.Output
{
	using Common_Core.Model.Adapter.BAV.Output;
	using EvraRia.Collection;
	using EvraRia.Collection.Interfaces;

	public class OutputArbGR : IOutputArbGR
	{
		/// <summary>
		/// Created with the object and never replaced, so every call to getOutputArbGRDaten returns
		/// this same list instance.
		/// </summary>
		private readonly IListJN<IOutputArbGRDaten> outputArbGRDaten = new ListJN<IOutputArbGRDaten>();
		/// <summary>
		/// Stored by setProduktbeitragProAN and returned by getProduktbeitragProAN.
		/// </summary>
		private decimal beitragProAN;
		/// <summary>
		/// Stored by setSummeAGZuschuss and returned by getSummeAGZuschuss; no accessor carries
		/// this field's own name.
		/// </summary>
		private decimal summeAGBeitragProzentEuro;
		/// <summary>
		/// Stored by setErsparnisVorSteuer and returned by getErsparnisVorSteuer.
		/// </summary>
		private decimal summeAGErsparnis;
		private decimal summeAV;
		/// <summary>
		/// Stored by setErsparnisNachSteuer and returned by getErsparnisNachSteuer.
		/// </summary>
		private decimal summeErspanisNachSteuerUnternehmenssteuer;
		private decimal summeKV;
		private decimal summePV;
		private decimal summeRV;
		/// <summary>
		/// Accessed through setSVErsparnis and getSVErsparnis.
		/// </summary>
		private decimal summeSVErsparnis;
		private decimal summeU1;
		private decimal summeU2;
		private decimal summeU3;
		private decimal summeFoerderbetragParagraph100;
		private decimal summeUnternehmenssteuer;
		/// <summary>
		/// Accessed through setAGZuschussProAN and getAGZuschussProAN.
		/// </summary>
		private decimal agZuschussAN;

		public IListJN<IOutputArbGRDaten> getOutputArbGRDaten()
		{
			return this.outputArbGRDaten;
		}

		public void setSVErsparnis(decimal p)
		{
			this.summeSVErsparnis = p;
		}

		public decimal getSVErsparnis()
		{
			return this.summeSVErsparnis;
		}

		public void setSummeAGZuschuss(decimal p)
		{
			this.summeAGBeitragProzentEuro = p;
		}

		public decimal getSummeAGZuschuss()
		{
			return this.summeAGBeitragProzentEuro;
		}

		public void setErsparnisVorSteuer(decimal p)
		{
			this.summeAGErsparnis = p;
		}

		public decimal getErsparnisVorSteuer()
		{
			return this.summeAGErsparnis;
		}

		public void setFoerderbetragParagraph100(decimal p)
		{
			this.summeFoerderbetragParagraph100 = p;
		}

		public decimal getFoerderbetragParagraph100()
		{
			return this.summeFoerderbetragParagraph100;
		}

		public void setUnternehmenssteuer(decimal p)
		{
			this.summeUnternehmenssteuer = p;
		}

		public decimal getUnternehmenssteuer()
		{
			return this.summeUnternehmenssteuer;
		}

		public void setErsparnisNachSteuer(decimal p)
		{
			this.summeErspanisNachSteuerUnternehmenssteuer = p;
		}

		public decimal getErsparnisNachSteuer()
		{
			return this.summeErspanisNachSteuerUnternehmenssteuer;
		}

		public void setSummeRV(decimal p0)
		{
			this.summeRV = p0;
		}

		public decimal getSummeRV()
		{
			return this.summeRV;
		}

		public void setSummeAV(decimal p0)
		{
			this.summeAV = p0;
		}

		public decimal getSummeAV()
		{
			return this.summeAV;
		}

		public void setSummeKV(decimal p0)
		{
			this.summeKV = p0;
		}

		public decimal getSummeKV()
		{
			return this.summeKV;
		}

		public void setSummePV(decimal p0)
		{
			this.summePV = p0;
		}

		public decimal getSummePV()
		{
			return this.summePV;
		}

		public void setProduktbeitragProAN(decimal p0)
		{
			this.beitragProAN = p0;
		}

		public decimal getProduktbeitragProAN()
		{
			return this.beitragProAN;
		}

		public void setSummeU1(decimal p0)
		{
			this.summeU1 = p0;
		}

		public decimal getSummeU1()
		{
			return this.summeU1;
		}

		public void setSummeU2(decimal p0)
		{
			this.summeU2 = p0;
		}

		public decimal getSummeU2()
		{
			return this.summeU2;
		}

		public void setSummeU3(decimal p0)
		{
			this.summeU3 = p0;
		}

		public decimal getSummeU3()
		{
			return this.summeU3;
		}

		public void setAGZuschussProAN(decimal agZuschussAn)
		{
			this.agZuschussAN = agZuschussAn;
		}

		public decimal getAGZuschussProAN()
		{
			return this.agZuschussAN;
		}
	}
}
