namespace ZaldeNor.Types.Calc.Interfaces {

	/// <summary>
	/// Output contract that carries the year a result belongs to.
	/// </summary>
	public interface IOutput {
		///<returns> int </returns>
		int getJahr();
		
		///<param name="value">int </param>
		void setJahr(int value);
	}
}
