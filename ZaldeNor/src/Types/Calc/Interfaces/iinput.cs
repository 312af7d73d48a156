namespace ZaldeNor.Types.Calc.Interfaces {

	/// <summary>
	/// Input contract for calculations that are parameterized by a single year.
	/// </summary>
	public interface IInput {
		/// <returns> int  </returns>
		int getJahr();

		/// <param name="value"> int  </param>
		void setJahr(int value);
	}
}
