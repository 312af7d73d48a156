/*
 * Stores the results of a pension gap calculation for later reading. It holds three BetragDatum
 * lists (the gap, the part covered by existing provision and the over-provision), a flag for each,
 * the capital need before and after a check, a required saving rate and two gross pension figures.
 * It computes nothing: every value is set from outside through its setter and read back unchanged.
 * Nothing ties the flags to the lists, so a caller that sets a list must also set the matching
 * flag.
 */
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using System;


namespace ZaldeNor.Versorgungsluecke.Output
{
    public class OutputVersorgungsluecke : IOutputVersorgungsluecke
    {

        /// <summary>
        /// These two fields have no access modifier and are therefore private by default, like the
        /// rest.
        /// </summary>
        decimal bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr;
        decimal bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn;
        private Boolean hatAltersDeckungBestehendeVersorgung;
        private Boolean hatAltersUeberversorgungBestehendeVersorgung;
        private bool hatAltersVersorgungsluecke;
        private IListJN<BetragDatum> listAltersDeckungBestehendeVersorgung;
        private IListJN<BetragDatum> listAltersUeberversorgungBestehendeVersorgung;
        private IListJN<BetragDatum> listAltersversorgungsLuecke;
        /// <summary>
        /// The value after the check and the value before it (next field) are stored separately;
        /// neither is derived from the other here.
        /// </summary>
        private decimal noetigerKapitalbedarfAltersversorgungsLuecke;
        private decimal noetigerKapitalbedarfAltersversorgungsLueckeVorPruefung;
        private decimal noetigeSparrateAltersversorgungsLuecke;

        /// <summary>
        /// Starts the three lists empty, so the list getters return an empty list rather than null
        /// until a setter replaces them; decimals start at 0 and flags at false.
        /// </summary>
        public OutputVersorgungsluecke()
        {
            this.listAltersversorgungsLuecke = new ListJN<BetragDatum>();
            this.listAltersUeberversorgungBestehendeVersorgung = new ListJN<BetragDatum>();
            this.listAltersDeckungBestehendeVersorgung = new ListJN<BetragDatum>();
        }

        /// <summary>
        /// Stores the passed reference itself, so later changes the caller makes to that list show
        /// up here, and passing null makes the getter return null.
        /// </summary>
        public void setAltersVersorgungsluecke(IListJN<BetragDatum> listAltersversorgungsLuecke1)
        {
            this.listAltersversorgungsLuecke = listAltersversorgungsLuecke1;
        }

        /// <summary>
        /// The getter spells the name differently from setAltersVersorgungsluecke, so a search for
        /// one name misses the other.
        /// </summary>
        public IListJN<BetragDatum> getAltersversorgungsLuecke()
        {
            return this.listAltersversorgungsLuecke;
        }

        public void setHatAltersDeckungBestehendeVersorgung(Boolean hatAltersDeckungBestehendeVersorgung1)
        {
            this.hatAltersDeckungBestehendeVersorgung = hatAltersDeckungBestehendeVersorgung1;
        }

        public bool isHatAltersDeckungBestehendeVersorgung()
        {
            return this.hatAltersDeckungBestehendeVersorgung;
        }

        public void setHatAltersUeberversorgungBestehendeVersorgung(bool hatAltersUeberversorgungBestehendeVersorgung1)
        {
            this.hatAltersUeberversorgungBestehendeVersorgung = hatAltersUeberversorgungBestehendeVersorgung1;
        }

        public bool isHatAltersUeberversorgungBestehendeVersorgung()
        {
            return this.hatAltersUeberversorgungBestehendeVersorgung;
        }

        public void setAltersUeberversorgungBestehendeVersorgung(IListJN<BetragDatum> listAltersUeberversorgungBestehendeVersorgung1)
        {
            this.listAltersUeberversorgungBestehendeVersorgung = listAltersUeberversorgungBestehendeVersorgung1;
        }

        public IListJN<BetragDatum> getAltersUeberversorgungBestehendeVersorgung()
        {
            return this.listAltersUeberversorgungBestehendeVersorgung;
        }

        public void setAltersDeckungBestehendeVersorgung(IListJN<BetragDatum> listAltersDeckungBestehendeVersorgung1)
        {
            this.listAltersDeckungBestehendeVersorgung = listAltersDeckungBestehendeVersorgung1;
        }

        public IListJN<BetragDatum> getAltersDeckungBestehendeVersorgung()
        {
            return this.listAltersDeckungBestehendeVersorgung;
        }

        public void setHatAltersVersorgungsluecke(bool hatAltersVersorgungsluecke1)
        {
            this.hatAltersVersorgungsluecke = hatAltersVersorgungsluecke1;
        }

        /// <summary>
        /// Returns the flag written by setHatAltersVersorgungsluecke; the capitalisation differs
        /// between the two names.
        /// </summary>
        public bool isHatAltersversorgungsLuecke()
        {
            return hatAltersVersorgungsluecke;
        }

        /// <summary>
        /// The value after the check; the value before it is kept through
        /// setNoetigerKapitalbedarfAltersversorgungsLueckeVorPruefung.
        /// </summary>
        public void setNoetigerKapitalbedarfAltersversorgungsLuecke(decimal noetigerKapitalbedarfAltersversorgungsLuecke1)
        {
            this.noetigerKapitalbedarfAltersversorgungsLuecke = noetigerKapitalbedarfAltersversorgungsLuecke1;
        }

        public decimal getNoetigerKapitalbedarfAltersversorgungsLuecke()
        {
            return this.noetigerKapitalbedarfAltersversorgungsLuecke;
        }

        public void setNoetigeSparrateAltersversorgungsLuecke(decimal noetigeSparrateAltersversorgungsLuecke1)
        {
            this.noetigeSparrateAltersversorgungsLuecke = noetigeSparrateAltersversorgungsLuecke1;
        }

        public decimal getNoetigeSparrateAltersversorgungsLuecke()
        {
            return this.noetigeSparrateAltersversorgungsLuecke;
        }

        /// <summary>
        /// The OhneDyn figure and the plain one are independent fields that separate setters fill.
        /// </summary>
        public void setBruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn(decimal bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn1)
        {
            this.bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn = bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn1;
        }

        public decimal getBruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn()
        {
            return bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn;
        }

        public void setNoetigerKapitalbedarfAltersversorgungsLueckeVorPruefung(decimal noetigerKapitalbedarfAltersversorgungsLueckeVorPruefung1)
        {
            this.noetigerKapitalbedarfAltersversorgungsLueckeVorPruefung = noetigerKapitalbedarfAltersversorgungsLueckeVorPruefung1;
        }

        public decimal getNoetigerKapitalbedarfAltersversorgungsLueckeVorPruefung()
        {
            return noetigerKapitalbedarfAltersversorgungsLueckeVorPruefung;
        }

        public void setBruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr(decimal bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr1)
        {
            this.bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr = bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr1;
        }

        public decimal getBruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr()
        {
            return bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr;
        }
    }
}
