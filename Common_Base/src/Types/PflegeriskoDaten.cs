/*
 * Immutable row that pairs an age range label, kept as a string and never parsed, with two decimal
 * risk values.
 */
using System;

namespace Common_Base.Types
{
	public class PflegeriskoDaten
	{
		private readonly string altersrange;
		private readonly decimal risiko_m;
		private readonly decimal risiko_f;
		
		public PflegeriskoDaten (string altersrange, decimal risiko_m, decimal risiko_f)
		{
			this.altersrange = altersrange;
			this.risiko_m = risiko_m;
			this.risiko_f = risiko_f;
		}
		
		/// <summary>
		/// Returns the stored range text unchanged, not a numeric age.
		/// </summary>
		public String getAlter()
		{
			return this.altersrange;
		}
		
		public decimal getRisikoM()
		{
			return this.risiko_m;
		}
		
		public decimal getRisikoF()
		{
			return this.risiko_f;
		}
		
	}
}
