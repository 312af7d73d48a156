/*
 * Holds the results for one pension route: the yearly accumulation-phase and benefit-phase rows,
 * their sums, the route's Kapitalwerte, and a set of yields, present-value sums and subsidy
 * totals. The constructor starts both row lists empty and attaches a parameterless Kapitalwerte,
 * into which berechneGesamtKapital later writes summed capital values. Most members store and
 * return a value as given. The exceptions are the monthly-value list overloads, the two yield
 * setters that round, the two gross-yield getters that floor at zero, and the by-year lookups
 * through ListHelper.
 */
namespace ZaldeNor.Calc_Base_Versorgungswege.OutPut.Types
{
    using Common_Base_Calc.Types.Finance;
    using Common_Base_Calc.Util;
    using EvraRia.Collection;
    using EvraRia.Collection.Interfaces;
    using EvraRia.Util;
    using System;
    using System.Runtime.CompilerServices;

    public class Versorgungsweg
    {
        private decimal anteilEinmalzahlungBeginnjahr;
        private decimal bruttorenditeAnsparphase;
        private decimal bruttorenditeAnsparphaseNormal;
        private decimal bruttorenditeRentenphase;
        private decimal gefoerderterAnteilKapitalwertRentenBeginnjahr;
        /// <summary>
        /// The two tariff dates are not set by the constructor; they keep whatever default the type
        /// has until their setters run.
        /// </summary>
        private DateTimeJN leistungsbeginnTarif;
        private decimal rendite;
        private decimal renditeAnsparphase;
        private decimal steuerAbschlagVersorgungsweg;
        private decimal summeBarwertNettobeitrag;
        private decimal summeBarwertNettorente;
        private decimal summeZinsen;
        private DateTimeJN versicherungsbeginnTarif;
        private decimal wirkungsgrad;
        private IListJN<Ansparphase> ansparphase;
        /// <summary>
        /// Unlike the two row lists, this is not created by the constructor, so it holds its
        /// default until setAnsparphasesummen is called.
        /// </summary>
        private AnsparphaseSummen ansparphasesummen;
        private decimal arbeitgeberFoerdungGesamt;
        // inkl. Vl. AG
        private decimal arbeitgeberFoerdungGesamtInklVL;
        /// <summary>
        /// Replacing this through setKapitalwerte changes which object berechneGesamtKapital writes
        /// its sums into.
        /// </summary>
        private Kapitalwerte kapitalwerte;
        private IListJN<Leistungsphase> leistungsphase;

        /// <summary>
        /// The empty lists and the empty Kapitalwerte mean that the getters and
        /// berechneGesamtKapital find objects rather than null on a new route.
        /// </summary>
        public Versorgungsweg()
        {
            this.ansparphase = new ListJN<Ansparphase>();
            this.leistungsphase = new ListJN<Leistungsphase>();
            this.kapitalwerte = new Kapitalwerte();
        }

        public DateTimeJN getVersicherungsbeginnTarif()
        {
            return this.versicherungsbeginnTarif;
        }

        public void setVersicherungsbeginnTarif(DateTimeJN value)
        {
            this.versicherungsbeginnTarif = value;
        }

        public DateTimeJN getLeistungsbeginnTarif()
        {
            return this.leistungsbeginnTarif;
        }

        public void setLeistungsbeginnTarif(DateTimeJN value)
        {
            this.leistungsbeginnTarif = value;
        }

        public void setAnsparphase(IListJN<Ansparphase> value)
        {
            this.ansparphase = value;
        }

        public IListJN<Ansparphase> getAnsparphase()
        {
            return this.ansparphase;
        }

        /// <summary>
        /// With monatswerte false the stored list is returned; with true a list of each row's
        /// monthly values is built.
        /// </summary>
        public IListJN<Ansparphase> getAnsparphase(bool monatswerte)
        {
            if (monatswerte)
            {
                // A new list is filled, so adding to or removing from the result leaves the stored
                // list unchanged. Its order follows the stored list, and an empty stored list
                // gives an empty result.
                var ansparphaseMonat = new ListJN<Ansparphase>();
                foreach (var ansparphase in this.getAnsparphase())
                {
                    ansparphaseMonat.add(ansparphase.getAnsparphaseMonatsWerte());
                }
                return ansparphaseMonat;
            }

            // The stored list itself is returned, so changes made through it affect this route.
            return this.getAnsparphase();
        }

        public void setAnsparphasesummen(AnsparphaseSummen value)
        {
            this.ansparphasesummen = value;
        }

        public AnsparphaseSummen getAnsparphasesummen()
        {
            return this.ansparphasesummen;
        }

        public void setLeistungsphase(IListJN<Leistungsphase> value)
        {
            this.leistungsphase = value;
        }

        public IListJN<Leistungsphase> getLeistungsphase()
        {
            return this.leistungsphase;
        }

        public IListJN<Leistungsphase> getLeistungsphase(bool monatswerte)
        {
            if (monatswerte)
            {
                // Built the same way as the monthly accumulation list: a new list in stored order,
                // empty when the stored list is empty.
                var leistungsphaseMonat = new ListJN<Leistungsphase>();
                foreach (var leistungsphase in this.getLeistungsphase())
                {
                    leistungsphaseMonat.add(leistungsphase.getLeistungsphaseMonatsWerte());
                }
                return leistungsphaseMonat;
            }

            return this.getLeistungsphase();
        }

        public void setKapitalwerte(Kapitalwerte value)
        {
            this.kapitalwerte = value;
        }

        public Kapitalwerte getKapitalwerte()
        {
            return this.kapitalwerte;
        }

        public void setSummeZinsen(decimal value)
        {
            this.summeZinsen = value;
        }

        public decimal getSummeZinsen()
        {
            return this.summeZinsen;
        }

        public void setRendite(decimal value)
        {
            // The value is stored after MathUtilsJN.round with 4, so the getter returns the
            // rounded value rather than the one passed in.
            this.rendite = MathUtilsJN.round(value, 4);
        }

        public decimal getRendite()
        {
            return this.rendite;
        }

        public void setRenditeAnsparphase(decimal value)
        {
            // Rounded through MathUtilsJN.round with 4, the same as setRendite.
            this.renditeAnsparphase = MathUtilsJN.round(value, 4);
        }

        public decimal getRenditeAnsparphase()
        {
            return this.renditeAnsparphase;
        }

        public void setSummeBarwertNettobeitrag(decimal value)
        {
            this.summeBarwertNettobeitrag = value;
        }

        public decimal getSummeBarwertNettobeitrag()
        {
            return this.summeBarwertNettobeitrag;
        }

        public void setSummeBarwertNettorente(decimal value)
        {
            this.summeBarwertNettorente = value;
        }

        public decimal getSummeBarwertNettorente()
        {
            return this.summeBarwertNettorente;
        }

        public void setWirkungsgrad(decimal value)
        {
            this.wirkungsgrad = value;
        }

        public decimal getWirkungsgrad()
        {
            return this.wirkungsgrad;
        }

        public void setBruttorenditeRentenphase(decimal value)
        {
            this.bruttorenditeRentenphase = value;
        }

        public decimal getBruttorenditeRentenphase()
        {
            // Stored as given but read with a floor at zero: a stored -0.02 reads as 0, while 0.03
            // reads as 0.03.
            return Math.Max(this.bruttorenditeRentenphase, 0);
        }

        public void setBruttorenditeAnsparphase(decimal value)
        {
            this.bruttorenditeAnsparphase = value;
        }

        public decimal getBruttorenditeAnsparphase()
        {
            // Floored at zero in the same way; getBruttorenditeAnsparphaseNormal below has no such
            // floor and can return a negative value.
            return Math.Max(this.bruttorenditeAnsparphase, 0);
        }

        public Ansparphase getAnsparphaseItemJahrI(int jahr)
        {
            // Searches the stored yearly list, not the monthly view, through
            // ListHelper.getJahresItem.
            return ListHelper.getJahresItem(this.getAnsparphase(), jahr);
        }

        public Leistungsphase getLeistungsphaseItemJahrI(int jahr)
        {
            // Uses a separate ListHelper method for benefit-phase rows, again on the stored yearly
            // list.
            return ListHelper.getJahresItemLeistungsphase(this.getLeistungsphase(), jahr);
        }

        public void setSteuerAbschlagVersorgungsweg(decimal value)
        {
            this.steuerAbschlagVersorgungsweg = value;
        }

        public decimal getSteuerAbschlagVersorgungsweg()
        {
            return this.steuerAbschlagVersorgungsweg;
        }

        public void setAnteilEinmalzahlungBeginnjahr(decimal value)
        {
            this.anteilEinmalzahlungBeginnjahr = value;
        }

        public decimal getAnteilEinmalzahlungBeginnjahr()
        {
            return this.anteilEinmalzahlungBeginnjahr;
        }

        public void setGefoerderterAnteilKapitalwertRentenBeginnjahr(decimal value)
        {
            this.gefoerderterAnteilKapitalwertRentenBeginnjahr = value;
        }

        public decimal getGefoerderterAnteilKapitalwertRentenBeginnjahr()
        {
            return this.gefoerderterAnteilKapitalwertRentenBeginnjahr;
        }

        public void setBruttorenditeAnsparphaseNormal(decimal value)
        {
            this.bruttorenditeAnsparphaseNormal = value;
        }

        public decimal getBruttorenditeAnsparphaseNormal()
        {
            return this.bruttorenditeAnsparphaseNormal;
        }

        public void setArbeitgeberFoerdungGesamt(decimal value)
        {
            // Kept apart from the total including VL; neither setter derives one value from the
            // other.
            this.arbeitgeberFoerdungGesamt = value;
        }

        public decimal getArbeitgeberFoerdungGesamt()
        {
            return this.arbeitgeberFoerdungGesamt;
        }

        public void setArbeitgeberFoerdungGesamtInklVL(decimal value)
        {
            this.arbeitgeberFoerdungGesamtInklVL = value;
        }

        public decimal getArbeitgeberFoerdungGesamtInklVL()
        {
            return this.arbeitgeberFoerdungGesamtInklVL;
        }
    }
}
