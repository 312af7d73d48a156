/*
 * Bundles the two care parameter tables, benefits and statistics, created once per instance so
 * every getter call returns the same objects.
 */
namespace ZaldeNor.Calc_Pflege.Input.KernParameter
{
    using ZaldeNor.Calc_Pflege.Input.KernParameter.Types;

    public class KernParameterPflege
    {
        private readonly PflegeLeistungen pflegeLeistungen;
        private readonly PflegeStatistiken pflegeStatistiken;

        public KernParameterPflege()
        {
            this.pflegeLeistungen = new PflegeLeistungen();
            this.pflegeStatistiken = new PflegeStatistiken();
        }

        public PflegeLeistungen getPflegeLeistungen()
        {
            return pflegeLeistungen;
        }

        public PflegeStatistiken getPflegeStatistiken()
        {
            return pflegeStatistiken;
        }
    }
}
