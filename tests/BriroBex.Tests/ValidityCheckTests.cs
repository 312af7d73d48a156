using BriroBex.Common;
using Common_Base_Calc.Types.Enums;
using Xunit;

namespace BriroBex.Tests
{
    public class ValidityCheckTests
    {
        /// <summary>
        /// A 40-year-old paying a regular premium into GNR until 67 (27 years deferral), as the
        /// entry panels ask; a premium or an age out of range gives its text, BAV speaks of the
        /// partner when the partner is checked.
        /// </summary>
        [Theory]
        [InlineData(Rententyp.GNR, VIPA.Interessent, 1200, 40, "")]
        [InlineData(Rententyp.GNR, VIPA.Interessent, 500, 40, "Der laufende Beitrag muss zwischen 50 € und 50.000 € pro Monat bzw. 600 € und 600.000 € pro Jahr liegen.")]
        [InlineData(Rententyp.GNR, VIPA.Interessent, 1200, 71, "Der Interessent ist älter als 70 Jahre.")]
        [InlineData(Rententyp.BAV, VIPA.PARTNER, 1200, 66, "Der Partner ist jünger als 15 Jahre oder älter als 65 Jahre.")]
        public void ErrorTextNamesTheLimitBroken(Rententyp rententyp, VIPA vipa, int beitrag, int alter, string text)
        {
            Assert.Equal(text, ValidityCheck.getErrorText(rententyp, ProduktVariante.GenerationRente, beitrag, 0m, 80, alter,
                Beitragsvariante.LAUFEND, vipa, 0m, false, 62, 80 - alter, 0, false, false));
        }
    }
}
