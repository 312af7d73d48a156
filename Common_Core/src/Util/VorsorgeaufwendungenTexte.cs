/*
 * Builds the fixed headings and labels for the Vorsorgeaufwendungen view, including a
 * pension-coverage label and a variant suffix that inserts the configured Basisrente product name.
 */
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using System;


namespace Common_Core.Util
{
    public static class VorsorgeaufwendungenTexte
    {
        public static String getTextPflichtversorgung(Pflichtversorgung? pf)
        {
            // Only these two coverage values use their enum display text; all others, including
            // NURBERUFSSTSTANDISCHRENTENVERSICHERT and null, get the fixed statutory label below.
            if ((Pflichtversorgung.BERUFSSTSTANDISCH_UND_GESETZLICH_RENTENVERSICHERT).Equals(pf)
                || (Pflichtversorgung.KEINEGESETZLICHNOCHBERUFSSTSTANDISCHRENTENVERSICHERT).Equals(pf))
            {
                return EnumTextPairProvider.getEnumTextPair(pf).getText();
            }
            else
            {
                return "gesetzliche Rentenversicherung";
            }
        }


        public static String varohnemitBasisrente(Boolean isVarianteNeu)
        {
            String nameBasisrente = ConfigManager.getInstance().getApplicationSettings().getNameBasisrente();

            // With a configured name X, true yields (ohne X) and false yields (mit X).
            if (isVarianteNeu)
            {
                return "(ohne " + nameBasisrente + ")";
            }
            else
            {
                return "(mit " + nameBasisrente + ")";
            }
        }

        public static String varTitel()
        {
            return "Vorsorgeaufwendungen";
        }

        public static String varTitelBasisrente()
        {
            return "Günstigerprüfung";
        }

        public static String varTitelSER()
        {
            return "Ermittlung der Steuerersparnis";
        }

    }
}
