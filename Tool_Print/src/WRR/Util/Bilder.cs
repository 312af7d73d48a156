/*
 * Chooses PNG resource names for the Wohn-Riester path and house graphics and loads them as
 * images. Each public image getter calls its matching name builder and hands the name to
 * ResourceHelper.getResourceImage. The two path builders start from a default name and apply a
 * chain of rules in order, each later match overriding an earlier one, using the purchase time,
 * the optional erwerbssicherheit flag and the user setting for Riester pension contracts. The two
 * house builders pick one of eleven images from a normalised advantage in steps of 0.1.
 */
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using Common_Core.Util;

namespace Tool_Print.WRR.Util
{
    #region Verwendete Klassen

    using System.Drawing;

    #endregion

	/// <summary>
	/// Hilfsklasse: Bereitstellung von statischen Funktionen, die Images anhand der gewünschten Zieldatei bereitstellen.
	/// </summary>
	public class Bilder
	{
		/// <summary>
		/// Gibt ein Bild zurück - abhängig von der Vertragsart des Versorgungsweges Wohn-Riester.
		/// </summary>
		/// <param name="wohnRiester">
		/// Model zur Darstellung der benötigten WohnRiester-Daten.
		/// </param>
        /// <param name="erwerbssicherheit">
        /// Erwerbssicherheit des Nutzers.
        /// </param>
		/// <returns>
		/// Gibt ein Bild zurück - abhängig von der Vertragsart des Versorgungsweges Wohn-Riester.
		/// </returns>
		public static Image getBildWegMitWohnRiester(VersorgungsWegWohnRiester wohnRiester, bool? erwerbssicherheit)
		{
            // Name building and loading are split: the public name builders can also be called on
            // their own, and this wrapper only resolves the name through ResourceHelper.
            string pathToImage = getBildNameWegMitWohnRiester(wohnRiester, erwerbssicherheit);

            return ResourceHelper.getResourceImage(pathToImage);
		}

        /// <summary>
        /// Same loading scheme, for the right-hand path image chosen by
        /// getBildNameWegRiesterEntnahme.
        /// </summary>
        public static Image getBildWegRiesterEntnahme(VersorgungsWegWohnRiester wohnRiester, bool? erwerbssicherheit)
        {
            string pathToImage = getBildNameWegRiesterEntnahme(wohnRiester, erwerbssicherheit);

            return ResourceHelper.getResourceImage(pathToImage);
         }

        /// <summary>
        /// Loads the house image for the Riester savings-contract advantage;
        /// getBildHausRiesterEntnahme does the same for the Riester pension contract value.
        /// </summary>
        public static Image getBildWegHausWohnRiester(VersorgungsWegWohnRiester wohnRiester)
        {
            string pathToImage = getBildNameHausWohnRiester(wohnRiester);

            return ResourceHelper.getResourceImage(pathToImage);
        }

        public static Image getBildHausRiesterEntnahme(VersorgungsWegWohnRiester wohnRiester)
        {
            string pathToImage = getBildNameHausRiesterEntnahme(wohnRiester);

            return ResourceHelper.getResourceImage(pathToImage);
        }

        /// <summary>
        /// Starting from wrr_gelb_links, later rules override earlier ones. Example: Kurz_vor_Kauf
        /// with flag true and the setting on gives wrr_gruen_links.png, while Nach_dem_Kauf with
        /// flag true matches no rule and keeps wrr_gelb_links.png.
        /// </summary>
        public static string getBildNameWegMitWohnRiester(VersorgungsWegWohnRiester wohnRiester, bool? erwerbssicherheit)
        {
			string pathToImage = "wrr_gelb_links";

			var kaufzeit = wohnRiester.getKaufzeit();
            // The pension-contract setting is tested here and in the red and green rules, so with
            // it switched off the result can only be wrr_schwarz_links.
            if (kaufzeit == KaufzeitEnum.In_der_Studienzeit || !UserConfigManager.getInstance().getCustomSettings().isUseRiesterRentenVertrag())
            {
                pathToImage = "wrr_schwarz_links";
            }

			if (kaufzeit == KaufzeitEnum.Keine || !erwerbssicherheit.HasValue)
			{
                pathToImage = "wrr_schwarz_links";
			}

			// A lifted comparison with null yields false, so a missing flag never reaches this
			// rule or the next. These two rules need opposite flag values and so never both match.
			if ((kaufzeit == KaufzeitEnum.Kurz_vor_Kauf || kaufzeit == KaufzeitEnum.Nach_dem_Kauf) && erwerbssicherheit == false && UserConfigManager.getInstance().getCustomSettings().isUseRiesterRentenVertrag())
			{
                pathToImage = "wrr_rot_links";
			}

			if ((kaufzeit == KaufzeitEnum.In_der_Aus_und_Weiterbildungsphase || kaufzeit == KaufzeitEnum.Während_Ausbildung || kaufzeit == KaufzeitEnum.Kurz_vor_Kauf) &&  erwerbssicherheit == true && UserConfigManager.getInstance().getCustomSettings().isUseRiesterRentenVertrag())
			{
                pathToImage = "wrr_gruen_links";
			}

			return pathToImage + ".png";
        }

        /// <summary>
        /// Mirrors the method above with a wrr_gruen_rechts default: the black rules are identical,
        /// training phases with flag true give wrr_rot_rechts, and Kurz_vor_Kauf with flag true
        /// gives wrr_gelb_rechts. Example: Nach_dem_Kauf with flag false and the setting on keeps
        /// wrr_gruen_rechts.png.
        /// </summary>
        public static string getBildNameWegRiesterEntnahme(VersorgungsWegWohnRiester wohnRiester, bool? erwerbssicherheit)
        {
            string pathToImage = "wrr_gruen_rechts";

            var kaufzeit = wohnRiester.getKaufzeit(); 
            if ((kaufzeit == KaufzeitEnum.In_der_Studienzeit || !UserConfigManager.getInstance().getCustomSettings().isUseRiesterRentenVertrag()))
            {
                pathToImage = "wrr_schwarz_rechts";
            }

            if (kaufzeit == KaufzeitEnum.Keine || !erwerbssicherheit.HasValue)
            {
                pathToImage = "wrr_schwarz_rechts";
            }

            if ((kaufzeit == KaufzeitEnum.In_der_Aus_und_Weiterbildungsphase || kaufzeit == KaufzeitEnum.Während_Ausbildung) && erwerbssicherheit == true && UserConfigManager.getInstance().getCustomSettings().isUseRiesterRentenVertrag())
            {
                pathToImage = "wrr_rot_rechts";
            }

            if (kaufzeit == KaufzeitEnum.Kurz_vor_Kauf && erwerbssicherheit == true && UserConfigManager.getInstance().getCustomSettings().isUseRiesterRentenVertrag())
            {
                pathToImage = "wrr_gelb_rechts";
            }

            return pathToImage + ".png";
        }

        /// <summary>
        /// Compares the savings-contract advantage with each tenth from 0.0 to 1.0; decimal
        /// equality ignores trailing zeros, so 0.30M matches 0.3M and gives wrrhaus_03.png. The
        /// values are distinct, so at most one test matches, and any other value, such as 0.25 or
        /// 1.2, keeps wrrhaus_00.
        /// </summary>
        public static string getBildNameHausWohnRiester(VersorgungsWegWohnRiester wohnRiester)
        {
            string pathToImage = "wrrhaus_00";
            if(wohnRiester.getNormierterWohnRiesterVorteil_BausparvertragMitRiester() == 0.0M){pathToImage = "wrrhaus_00";}
            if(wohnRiester.getNormierterWohnRiesterVorteil_BausparvertragMitRiester() == 0.1M){pathToImage = "wrrhaus_01"; }
            if(wohnRiester.getNormierterWohnRiesterVorteil_BausparvertragMitRiester() == 0.2M){pathToImage = "wrrhaus_02"; }
            if(wohnRiester.getNormierterWohnRiesterVorteil_BausparvertragMitRiester() == 0.3M){pathToImage = "wrrhaus_03"; }
            if(wohnRiester.getNormierterWohnRiesterVorteil_BausparvertragMitRiester() == 0.4M){pathToImage = "wrrhaus_04"; }
            if(wohnRiester.getNormierterWohnRiesterVorteil_BausparvertragMitRiester() == 0.5M){pathToImage = "wrrhaus_05"; }
            if(wohnRiester.getNormierterWohnRiesterVorteil_BausparvertragMitRiester() == 0.6M){pathToImage = "wrrhaus_06"; }
            if(wohnRiester.getNormierterWohnRiesterVorteil_BausparvertragMitRiester() == 0.7M){pathToImage = "wrrhaus_07"; }
            if(wohnRiester.getNormierterWohnRiesterVorteil_BausparvertragMitRiester() == 0.8M){pathToImage = "wrrhaus_08"; }
            if(wohnRiester.getNormierterWohnRiesterVorteil_BausparvertragMitRiester() == 0.9M){pathToImage = "wrrhaus_09"; }
            if(wohnRiester.getNormierterWohnRiesterVorteil_BausparvertragMitRiester() == 1.0M){pathToImage = "wrrhaus_10";}
            

            return pathToImage + ".png";
        }

        /// <summary>
        /// Same mapping as getBildNameHausWohnRiester, applied to the Riester pension contract
        /// advantage.
        /// </summary>
        public static string getBildNameHausRiesterEntnahme(VersorgungsWegWohnRiester wohnRiester)
        {
            
            string pathToImage = "wrrhaus_00";
            if (wohnRiester.getNormierterWohnRiesterVorteil_RiesterRentenVertrag() == 0.0M) { pathToImage = "wrrhaus_00"; }
            if (wohnRiester.getNormierterWohnRiesterVorteil_RiesterRentenVertrag() == 0.1M) { pathToImage = "wrrhaus_01"; }
            if (wohnRiester.getNormierterWohnRiesterVorteil_RiesterRentenVertrag() == 0.2M) { pathToImage = "wrrhaus_02"; }
            if (wohnRiester.getNormierterWohnRiesterVorteil_RiesterRentenVertrag() == 0.3M) { pathToImage = "wrrhaus_03"; }
            if (wohnRiester.getNormierterWohnRiesterVorteil_RiesterRentenVertrag() == 0.4M) { pathToImage = "wrrhaus_04"; }
            if (wohnRiester.getNormierterWohnRiesterVorteil_RiesterRentenVertrag() == 0.5M) { pathToImage = "wrrhaus_05"; }
            if (wohnRiester.getNormierterWohnRiesterVorteil_RiesterRentenVertrag() == 0.6M) { pathToImage = "wrrhaus_06"; }
            if (wohnRiester.getNormierterWohnRiesterVorteil_RiesterRentenVertrag() == 0.7M) { pathToImage = "wrrhaus_07"; }
            if (wohnRiester.getNormierterWohnRiesterVorteil_RiesterRentenVertrag() == 0.8M) { pathToImage = "wrrhaus_08"; }
            if (wohnRiester.getNormierterWohnRiesterVorteil_RiesterRentenVertrag() == 0.9M) { pathToImage = "wrrhaus_09"; }
            if (wohnRiester.getNormierterWohnRiesterVorteil_RiesterRentenVertrag() == 1.0M) { pathToImage = "wrrhaus_10"; }
           
            return pathToImage + ".png";
        }


	}
}
