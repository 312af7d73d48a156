/*
 * Immutable yearly tax record: the constructor stores a taxable income and three tax amounts, and
 * the get methods return them. No amount is derived from another here, so whoever builds the
 * record must make sure the values agree.
 */
namespace Common_Base.Types.Finance
{
	public class SteuerlastImAlter
	{
		private readonly int jahr;
		private readonly decimal zuversteuerndesEinkommen;
		private readonly decimal einkommensteuer;
		private readonly decimal kirchensteuer;
		private readonly decimal solidaritaetszuschlag;

		public SteuerlastImAlter(int jahr1, decimal zuversteuerndesEinkommen1, decimal einkommensteuer1, decimal kirchensteuer1, decimal solidaritaetszuschlag1)
		{
			this.jahr = jahr1;
			this.zuversteuerndesEinkommen = zuversteuerndesEinkommen1;
			this.einkommensteuer = einkommensteuer1;
			this.kirchensteuer = kirchensteuer1;
			this.solidaritaetszuschlag = solidaritaetszuschlag1;
		}

		public int getJahr()
		{
			return jahr;
		}

		/// <summary>
		/// The getter capitalises the V while its field does not, so callers must use this exact
		/// spelling.
		/// </summary>
		public decimal getZuVersteuerndesEinkommen()
		{
			return zuversteuerndesEinkommen;
		}

		public decimal getEinkommensteuer()
		{
			return einkommensteuer;
		}

		public decimal getKirchensteuer()
		{
			return kirchensteuer;
		}

		public decimal getSolidaritaetszuschlag()
		{
			return solidaritaetszuschlag;
		}
	}
}
