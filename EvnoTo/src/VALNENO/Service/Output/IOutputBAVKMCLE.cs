/*
 * Returns the VALBEREL output data for a given BerechnungsTarget.
 */
namespace EvnoTo.VALNENO.Service.Output
{
	using Tool_Core.VALNENO.Service;
	using Tool_Core.VALNENO.Service.Output;

	public interface IOutputBAVKMCLE
	{
		IOutputVALNENODatenVALBEREL getOutput(BerechnungsTarget value);
	}
}
