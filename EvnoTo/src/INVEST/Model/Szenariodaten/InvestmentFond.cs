/*
 * Holds one selected fund's id and its depot share, which defaults to 0.05.
 */
using System;
using Common_Core.Basisklassen;
using EvraRia.Util;

namespace EvnoTo.INVEST.Model.Szenariodaten
{

    public class InvestmentFond : AbstractBaseObject, ICloneable
    {
		private decimal anteil = 0.05M;
		private string id;

		public void setId(string value)
		{
			this.id = value;
		}

		public string getId()
		{
			return this.id;
		}

		public void setAnteil(decimal value)
		{
			Decimal oldValue = this.anteil;
			this.anteil = value;
			// Only this setter raises the data-changed event that InvestmentData listens to.
			this.doDataChangedEvent(oldValue, this.anteil);
		}

		public decimal getAnteil()
		{
			return this.anteil;
		}

		protected override void cleanUp()
		{
		}

		public string Id
		{
			get { return this.id; }
			set { this.id = value; }
		}

		public decimal Anteil
		{
			get { return this.anteil; }
			// This property setter assigns the share directly and raises no data-changed event,
			// unlike setAnteil.
			set { this.anteil = value; }
		}

		public object Clone()
		{
			return ObjectUtilsJN.shallowCopy(this);
		}
    }
}
