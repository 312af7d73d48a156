using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Types.Enum;
using EvraRia.Collection.Interfaces;
using DrateMex.BIO.Components.BioPyramide;
using Common_Core.Basisklassen;


namespace DrateMex.BIO.CustomControls.AbsicherungslueckeControls
{
    /// <summary>
    /// Implementiert die Übernahme der Infos von der Branche für die AbsicherungsPyramide.
    /// </summary>
    class Absicherungspyramide
    {
        /// <summary>
        /// Für die Pyramide:
        /// Gibt die Verteilung des Bedarfs der einzelnen Branchen ihren Ampeln zur Anzeige.
        /// </summary>
        public static void setPyramideAbsicherungsbedarf(BIOSzenario bioSzenario, BioPyramide bioPyramide)
        {
            // The list is indexed by the enum's integer value, so its order must match
            // EnumRisikoKategorie; only these seven categories are passed, the first care level is
            // not set here.
            IListJN<Ampel> ampelverteilung = bioSzenario.getPunkteverteilung().getEignung();
            bioPyramide.SetAmpel(EnumRisikoKategorie.BERUFSUNFAEHIGKEIT, ampelverteilung.get((int)EnumRisikoKategorie.BERUFSUNFAEHIGKEIT));
            bioPyramide.SetAmpel(EnumRisikoKategorie.KRANKENTAGEGELD, ampelverteilung.get((int)EnumRisikoKategorie.KRANKENTAGEGELD));
            bioPyramide.SetAmpel(EnumRisikoKategorie.SCHWEREKRANKHEITEN, ampelverteilung.get((int)EnumRisikoKategorie.SCHWEREKRANKHEITEN));
            bioPyramide.SetAmpel(EnumRisikoKategorie.PFLEGEFALL, ampelverteilung.get((int)EnumRisikoKategorie.PFLEGEFALL));
            bioPyramide.SetAmpel(EnumRisikoKategorie.RLS, ampelverteilung.get((int)EnumRisikoKategorie.RLS));
            bioPyramide.SetAmpel(EnumRisikoKategorie.UNFALL, ampelverteilung.get((int)EnumRisikoKategorie.UNFALL));
            bioPyramide.SetAmpel(EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN, ampelverteilung.get((int)EnumRisikoKategorie.VERLUSTVONGRUNDFAEHIGKEITEN));
        }

        /// <summary>
        /// Für die Pyramide:
        /// Gibt die Verteilung, des Bedarfs, nach der momentanen Versorgung, auf die Ampelsystem aus.
        /// </summary>
        public static void setPyramideAbsicherungsLuecke(BioPyramide enumRisikoKategorieDreieck, BIOSzenario bioSzenario)
        {
            // Marked dirty before reading, so the gap values below are taken from a state flagged
            // for recalculation rather than from an earlier read.
            bioSzenario.getAbwuenscheLuecke().setDirty(true);
            // Indices 0 to 7 are cast straight to EnumRisikoKategorie, so the gap list must hold
            // at least eight entries in enum order.
            for (int i = 0; i < 8; i++)
            {
                enumRisikoKategorieDreieck.SetAmpel((EnumRisikoKategorie)i,
                                                bioSzenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(i));
            }

            // The first care level takes index 0 of the separate care level list, passed through
            // the EnumPflegestufe overload of SetAmpel.
            enumRisikoKategorieDreieck.SetAmpel(EnumPflegestufe.PflegeStufeI, bioSzenario.getAbwuenscheLuecke().getEignungPflegestufenNachBestehenderVersorgung().get(0));
        }

        /// <summary>
        /// Für die Pyramide:
        /// Gibt die Verteilung, des Bedarfs, nach der möglichen Umsetzung von Versicherungen, auf die Ampelsystem aus.
        /// </summary>
        public static void setPyramideAbsicherungsLueckeNachUmsetzung(BioPyramide enumRisikoKategorieDreieck, BIOSzenario bioSzenario)
        {
            // Same order as for the existing coverage: flag dirty first, then read the values
            // after the proposed policies.
            bioSzenario.getAbwuenscheLuecke().setDirty(true);
            for (int i = 0; i < 8; i++)
            {
                enumRisikoKategorieDreieck.SetAmpel((EnumRisikoKategorie)i,
                                                bioSzenario.getAbwuenscheLuecke().getEignungLueckeNachUmsetzung().get(i));
            }

            // As in the existing coverage view, only the first care level is shown, from index 0
            // of the care level list.
            enumRisikoKategorieDreieck.SetAmpel(EnumPflegestufe.PflegeStufeI, bioSzenario.getAbwuenscheLuecke().getEignungPflegestufenNachUmsetzung().get(0));
        }

    }
}
