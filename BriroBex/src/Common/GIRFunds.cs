using System;

namespace BriroBex.Common
{
	/// <summary>
	///  Enum Klasse für GIR funds
	/// </summary>
	public enum GIRFunds
	{
		/// <summary>
		/// Values are compared with input.FundId in Calc_GIR.DoIt; changing them changes which fund
		/// is chosen.
		/// </summary>
		CHANCE=0,
		BALANCE=1,
		DEFENSIV=2
	}
}
