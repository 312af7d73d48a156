/*
 * Builds German display texts for statutory pension results. One method picks the wording for an
 * adjustment to the Zugangsfaktor from its sign and a variante from 1 to 3. The other names a
 * survivor's pension from the person's sex and the große/kleine flag.
 */
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;

namespace Common_Core.Module
{
    public class ModulGRV
    {
        public static string getTextAnpassungZugangsfaktor(decimal anpassungZugangsfaktor, int variante)
        {
            // Zero counts as a reduction, so an adjustment of 0 gets the Abschlag/abzgl. wording.
            // A variante outside 1 to 3 falls through to the second switch.
            if (anpassungZugangsfaktor <= 0m)
            {
                switch (variante)
                {
                    case 1:
                        return "Rentenabschlag";
                    case 2:
                        return "abzgl. Rentenminderung durch weniger Beitragsjahre";
                    case 3:
                        return "abzgl.";
                }
            }
            switch(variante)
            {
                case 1:
                    return "Rentenzuschlag";
                case 2:
                    return "zzgl. Rentenerhöhung durch mehr Beitragsjahre";
                case 3:
                    return "zzgl.";
            }

            // Reached only for a variante other than 1, 2 or 3, whatever the sign of the
            // adjustment.
            return "Rentenzuschlag";
        }

        public static string getTextWitweWitwer(IPerson personendaten, bool? grosseWitwenrente)
        {
            // Any Geschlecht other than Weiblich yields the Witwer form.
            var witwe = personendaten.getGeschlecht() == Geschlecht.Weiblich ? "Witwenrente" : "Witwerrente";
            if (grosseWitwenrente == true)
            {
                return "große " + witwe;
            }
            else if (grosseWitwenrente == false)
            {
                return "kleine " + witwe + " (für 24 Monate)";
            }
            // A null flag gives the bare pension name with no size prefix.
            return witwe;
        }
    }
}
