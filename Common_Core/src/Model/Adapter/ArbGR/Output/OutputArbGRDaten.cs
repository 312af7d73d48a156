/*
 * Carries one reference to a BAV output object, set and read through a plain accessor pair; it is
 * null until set.
 */
namespace Common_Core.Model.Adapter.ArbGR.Output
{
	using Common_Core.Model.Adapter.BAV.Output;

	public class OutputArbGRDaten : IOutputArbGRDaten
	{
		private IOutputBAV bavOutput;

		public void setBAVOutput(IOutputBAV value)
		{
			this.bavOutput = value;
		}

		public IOutputBAV getBAVOutput()
		{
			return this.bavOutput;
		}
	}
}
