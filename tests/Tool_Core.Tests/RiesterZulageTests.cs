using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using Tool_Core.Riester.Model.SzenarioDaten;
using Xunit;

namespace Tool_Core.Tests
{
    /// <summary>The allowances of the Riester calculator (TELRIDEX).</summary>
    [Collection("Tool")]
    public class RiesterZulageTests
    {
        private readonly ToolFixture fixture;

        public RiesterZulageTests(ToolFixture fixture)
        {
            this.fixture = fixture;
        }

        /// <summary>
        /// A single employee earning 48,000 a year with the allowance-optimised contribution pays 4 %
        /// of it, 1,920 a year: 1,745 of his own and the basic allowance of 175.
        /// </summary>
        [Fact]
        public void TheContributionCountsTheBasicAllowance()
        {
            RiesterSzenario s = fixture.Oeffne<RiesterSzenario>("Riester");
            VersorgungsWegRiester riester = s.getVersorgungsWegRiester();

            Assert.Equal(160m, riester.getBruttobeitrag());
            Assert.Equal(175m, riester.getZulage(VIPA.VI));
            Assert.Equal(1745m, riester.getEigenbeitrag(VIPA.VI));
        }
    }
}
