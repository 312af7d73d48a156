/*
 * Declares the result holder a Versorgungsluecke calculation fills. Each result has a setter and a
 * matching getter: the calculation writes through the setters, and callers read the values back
 * through the getters. Results come in three shapes: dated BetragDatum series, bool flags and
 * single decimal amounts.
 */
using Common_Base_Calc.Types.Finance;

using EvraRia.Collection.Interfaces;
namespace ZaldeNor.Versorgungsluecke.Output
{
    public interface IOutputVersorgungsluecke
    {
        /// <summary>
        /// The setter and getter spell the name with different capitals, AltersVersorgungsluecke
        /// and AltersversorgungsLuecke. An implementing class must declare each name exactly as
        /// written here.
        /// </summary>
        void setAltersVersorgungsluecke(IListJN<BetragDatum> listAltersversorgungsLuecke1);
        IListJN<BetragDatum> getAltersversorgungsLuecke();

        /// <summary>
        /// This flag is declared beside a series with the same base name. The interface does not
        /// link the flag's value to that list's contents, so an implementer has to keep the two
        /// consistent.
        /// </summary>
        void setHatAltersDeckungBestehendeVersorgung(
              bool hatAltersDeckungBestehendeVersorgung1);
        bool isHatAltersDeckungBestehendeVersorgung();

        void setHatAltersUeberversorgungBestehendeVersorgung(
                bool hatAltersUeberversorgungBestehendeVersorgung1);
        bool isHatAltersUeberversorgungBestehendeVersorgung();

        void setAltersUeberversorgungBestehendeVersorgung(
                IListJN<BetragDatum> listAltersUeberversorgungBestehendeVersorgung1);
        IListJN<BetragDatum> getAltersUeberversorgungBestehendeVersorgung();

        void setAltersDeckungBestehendeVersorgung(
                IListJN<BetragDatum> listAltersDeckungBestehendeVersorgung1);
        IListJN<BetragDatum> getAltersDeckungBestehendeVersorgung();

        /// <summary>
        /// The same capital difference applies here: setHatAltersVersorgungsluecke is paired with
        /// isHatAltersversorgungsLuecke.
        /// </summary>
        void setHatAltersVersorgungsluecke(bool hatAltersVersorgungsluecke1);
        bool isHatAltersversorgungsLuecke();

        void setBruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr(
                      decimal bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr1);
        decimal getBruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr();

        /// <summary>
        /// The VorPruefung amount and the plain amount declared next have separate setters, so each
        /// must be set on its own.
        /// </summary>
        void setNoetigerKapitalbedarfAltersversorgungsLueckeVorPruefung(
                      decimal noetigerKapitalbedarfAltersversorgungsLueckeVorPruefung1);
        decimal getNoetigerKapitalbedarfAltersversorgungsLueckeVorPruefung();

        void setNoetigerKapitalbedarfAltersversorgungsLuecke(
                      decimal noetigerKapitalbedarfAltersversorgungsLuecke1);
        decimal getNoetigerKapitalbedarfAltersversorgungsLuecke();

        void setNoetigeSparrateAltersversorgungsLuecke(
                      decimal noetigeSparrateAltersversorgungsLuecke1);
        decimal getNoetigeSparrateAltersversorgungsLuecke();

        /// <summary>
        /// The OhneDyn amount is a separate value from the one without the suffix and has its own
        /// setter and getter pair.
        /// </summary>
        void setBruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn(
                    decimal bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn1);
        decimal getBruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn();
    }
}
