/*
 * Holds the rate settings for four funds (investmentfonds1 to 4), two product variants
 * (lvproduktvariante1 and 2) and a withdrawal plan, and answers rate lookups keyed by Rententyp
 * together with an Anlagestrategie, ProduktVariante or Anlageform. The constructor creates one
 * KapitalProdukt per fund and one Produktparameter per variant, then fillDefaults writes default
 * taxable shares, partial-exemption rates and running costs into them. Most lookups switch on
 * Rententyp: FONDS1 to FONDS4 read the matching fund object, LEBENSVERSICHERUNG picks variant 1 or
 * 2, and types not matched fall back to a fixed value or a fixed object. Clone builds a fresh
 * instance and copies the scalars and a clone of each product object into it.
 */
namespace Common_Core.Model.Basisdaten
{
    using System;

    using Common_Base_Calc.Types.Enums;

    using Common_Core.Basisklassen;

    /// <summary>
    /// Marked serializable along with its product fields; Clone below satisfies ICloneable with a
    /// new instance rather than a shared reference.
    /// </summary>
    [Serializable]
    public class KapitalprodukteParameter : ICloneable
    {
        /// <summary>
        /// The scalar defaults feed both the field initializers and fillDefaults, so a new instance
        /// gets the same values through either path.
        /// </summary>
        private static readonly decimal DEFAULT_BASISZINSVORABPAUSCHALE = new decimal(0.014);

        private static readonly decimal DEFAULT_WKPAUSCHALEBASISZINS = new decimal(0.3);

        private static readonly decimal DEFAULT_BRUTTORENDITEENTNAHMEPLAN = new decimal(0.025);

        private static readonly decimal DEFAULT_AUSGABEAUFSCHLAGSATZENTNAHMEPLAN = new decimal(0.03);

        /// <summary>
        /// Per-fund taxable-share defaults, pushed into the fund objects by fillDefaults and by the
        /// Investmentfonds property setters; all four are 0.0.
        /// </summary>
        private static readonly decimal DEFAULT_INVESTMENTFONDS1_STEUERPFLICHTIGANTEIL =
            new decimal(0.0);

        private static readonly decimal DEFAULT_INVESTMENTFONDS2_STEUERPFLICHTIGANTEIL =
            new decimal(0.0);

        private static readonly decimal DEFAULT_INVESTMENTFONDS3_STEUERPFLICHTIGANTEIL =
            new decimal(0.0);

        private static readonly decimal DEFAULT_INVESTMENTFONDS4_STEUERPFLICHTIGANTEIL =
            new decimal(0.0);

        /// <summary>
        /// Partial-exemption defaults differ by fund: 0.3, 0.0, 0.6 and 0.15 for funds 1 to 4.
        /// </summary>
        private static readonly decimal DEFAULT_INVESTMENTFONDS1_SATZTEILFREISTELLUNG = new decimal(0.3);

        private static readonly decimal DEFAULT_INVESTMENTFONDS2_SATZTEILFREISTELLUNG = new decimal(0.0);

        private static readonly decimal DEFAULT_INVESTMENTFONDS3_SATZTEILFREISTELLUNG = new decimal(0.6);

        private static readonly decimal DEFAULT_INVESTMENTFONDS4_SATZTEILFREISTELLUNG = new decimal(0.15);

        /// <summary>
        /// Running-cost defaults are 0.0 for every fund, so getRenditeNachVerwaltungskosten returns
        /// a fund's gross return until its costs are changed.
        /// </summary>
        private static readonly decimal DEFAULT_INVESTMENTFONDS1_VERWALTUNGSKOSTEN = new decimal(0.0);

        private static readonly decimal DEFAULT_INVESTMENTFONDS2_VERWALTUNGSKOSTEN = new decimal(0.0);

        private static readonly decimal DEFAULT_INVESTMENTFONDS3_VERWALTUNGSKOSTEN = new decimal(0.0);

        private static readonly decimal DEFAULT_INVESTMENTFONDS4_VERWALTUNGSKOSTEN = new decimal(0.0);

        /// <summary>
        /// Only the partial-exemption rate gets a default for the two variants, 0.0 for variant 1
        /// and 0.15 for variant 2; this class sets none of their other values.
        /// </summary>
        private static readonly decimal DEFAULT_LVPRODUKTVARIANTE1_SATZTEILFREISTELLUNG =
            new decimal(0.0);

        private static readonly decimal DEFAULT_LVPRODUKTVARIANTE2_SATZTEILFREISTELLUNG = new decimal(0.15);

        /// <summary>
        /// These initializers already give the scalars their defaults; fillDefaults assigns the
        /// same values again from the constructor.
        /// </summary>
        private decimal ausgabeaufschlagSatzEntnahmeplan = DEFAULT_AUSGABEAUFSCHLAGSATZENTNAHMEPLAN;

        private decimal basiszinsVorabpauschale = DEFAULT_BASISZINSVORABPAUSCHALE;

        private decimal bruttorenditeEntnahmeplan = DEFAULT_BRUTTORENDITEENTNAHMEPLAN;

        /// <summary>
        /// One object per fund and per variant; the lookup methods call into them without null
        /// checks, so each must stay non-null once set.
        /// </summary>
        private KapitalProdukt investmentfonds1;

        private KapitalProdukt investmentfonds2;

        private KapitalProdukt investmentfonds3;

        private KapitalProdukt investmentfonds4;

        private Produktparameter lvproduktvariante1;

        private Produktparameter lvproduktvariante2;

        private decimal wkPauschaleBasiszins = DEFAULT_WKPAUSCHALEBASISZINS;

        /// <summary>
        /// The product objects must be created before fillDefaults runs, because it calls setters
        /// on every one of them.
        /// </summary>
        public KapitalprodukteParameter()
        {
            this.investmentfonds1 = new KapitalProdukt();
            this.investmentfonds2 = new KapitalProdukt();
            this.investmentfonds3 = new KapitalProdukt();
            this.investmentfonds4 = new KapitalProdukt();
            this.lvproduktvariante1 = new Produktparameter();
            this.lvproduktvariante2 = new Produktparameter();
            this.fillDefaults();
        }

        /// <summary>
        /// The scalar properties and the get/set methods further down read and write the same
        /// fields, so a change through either route is seen by the other.
        /// </summary>
        public decimal BasiszinsVorabpauschale
        {
            get
            {
                return this.basiszinsVorabpauschale;
            }

            set
            {
                this.basiszinsVorabpauschale = value;
            }
        }

        public decimal WkPauschaleBasiszins
        {
            get
            {
                return this.wkPauschaleBasiszins;
            }

            set
            {
                this.wkPauschaleBasiszins = value;
            }
        }

        public decimal BruttorenditeEntnahmeplan
        {
            get
            {
                return this.bruttorenditeEntnahmeplan;
            }

            set
            {
                this.bruttorenditeEntnahmeplan = value;
            }
        }

        public decimal AusgabeaufschlagSatzEntnahmeplan
        {
            get
            {
                return this.ausgabeaufschlagSatzEntnahmeplan;
            }

            set
            {
                this.ausgabeaufschlagSatzEntnahmeplan = value;
            }
        }

        public KapitalProdukt Investmentfonds1
        {
            get
            {
                return this.investmentfonds1;
            }

            // Unlike setInvestmentfonds1, this setter also overwrites the assigned object's
            // taxable share, partial-exemption rate and running costs with the fund-1 defaults, so
            // values the object carried in are replaced; a null value throws a
            // NullReferenceException after the field has already been replaced.
            set
            {
                this.investmentfonds1 = value;
                this.investmentfonds1.setSteuerpflichtigAnteil(
                    DEFAULT_INVESTMENTFONDS1_STEUERPFLICHTIGANTEIL);
                this.investmentfonds1.setSatzTeilfreistellung(DEFAULT_INVESTMENTFONDS1_SATZTEILFREISTELLUNG);
                this.investmentfonds1.setVerwaltungskosten(DEFAULT_INVESTMENTFONDS1_VERWALTUNGSKOSTEN);
            }
        }

        public KapitalProdukt Investmentfonds2
        {
            get
            {
                return this.investmentfonds2;
            }

            // Same reset as Investmentfonds1, using the fund-2 defaults (partial exemption 0.0).
            set
            {
                this.investmentfonds2 = value;
                this.investmentfonds2.setSteuerpflichtigAnteil(
                    DEFAULT_INVESTMENTFONDS2_STEUERPFLICHTIGANTEIL);
                this.investmentfonds2.setSatzTeilfreistellung(DEFAULT_INVESTMENTFONDS2_SATZTEILFREISTELLUNG);
                this.investmentfonds2.setVerwaltungskosten(DEFAULT_INVESTMENTFONDS2_VERWALTUNGSKOSTEN);
            }
        }

        public KapitalProdukt Investmentfonds3
        {
            get
            {
                return this.investmentfonds3;
            }

            // Same reset as Investmentfonds1, using the fund-3 defaults (partial exemption 0.6).
            set
            {
                this.investmentfonds3 = value;
                this.investmentfonds3.setSteuerpflichtigAnteil(
                    DEFAULT_INVESTMENTFONDS3_STEUERPFLICHTIGANTEIL);
                this.investmentfonds3.setSatzTeilfreistellung(DEFAULT_INVESTMENTFONDS3_SATZTEILFREISTELLUNG);
                this.investmentfonds3.setVerwaltungskosten(DEFAULT_INVESTMENTFONDS3_VERWALTUNGSKOSTEN);
            }
        }

        public KapitalProdukt Investmentfonds4
        {
            get
            {
                return this.investmentfonds4;
            }

            // Same reset as Investmentfonds1, using the fund-4 defaults (partial exemption 0.15).
            set
            {
                this.investmentfonds4 = value;
                this.investmentfonds4.setSteuerpflichtigAnteil(
                    DEFAULT_INVESTMENTFONDS4_STEUERPFLICHTIGANTEIL);
                this.investmentfonds4.setSatzTeilfreistellung(DEFAULT_INVESTMENTFONDS4_SATZTEILFREISTELLUNG);
                this.investmentfonds4.setVerwaltungskosten(DEFAULT_INVESTMENTFONDS4_VERWALTUNGSKOSTEN);
            }
        }

        public Produktparameter LVProduktvariante1
        {
            get
            {
                return this.lvproduktvariante1;
            }

            // Only the partial-exemption rate is reset, to 0.0; setLVProduktvariante1 stores the
            // object with no reset.
            set
            {
                this.lvproduktvariante1 = value;
                this.lvproduktvariante1.setSatzTeilfreistellung(DEFAULT_LVPRODUKTVARIANTE1_SATZTEILFREISTELLUNG);
            }
        }

        public Produktparameter LVProduktvariante2
        {
            get
            {
                return this.lvproduktvariante2;
            }

            // Only the partial-exemption rate is reset, to 0.15; setLVProduktvariante2 stores the
            // object with no reset.
            set
            {
                this.lvproduktvariante2 = value;
                this.lvproduktvariante2.setSatzTeilfreistellung(DEFAULT_LVPRODUKTVARIANTE2_SATZTEILFREISTELLUNG);
            }
        }

        /// <summary>
        /// Writes the defaults into the objects currently held rather than creating new ones, so it
        /// needs all six product fields to be non-null.
        /// </summary>
        private void fillDefaults()
        {
            this.basiszinsVorabpauschale = DEFAULT_BASISZINSVORABPAUSCHALE;
            this.wkPauschaleBasiszins = DEFAULT_WKPAUSCHALEBASISZINS;
            this.bruttorenditeEntnahmeplan = DEFAULT_BRUTTORENDITEENTNAHMEPLAN;
            this.ausgabeaufschlagSatzEntnahmeplan = DEFAULT_AUSGABEAUFSCHLAGSATZENTNAHMEPLAN;

            this.investmentfonds1.setSteuerpflichtigAnteil(DEFAULT_INVESTMENTFONDS1_STEUERPFLICHTIGANTEIL);
            this.investmentfonds2.setSteuerpflichtigAnteil(DEFAULT_INVESTMENTFONDS2_STEUERPFLICHTIGANTEIL);
            this.investmentfonds3.setSteuerpflichtigAnteil(DEFAULT_INVESTMENTFONDS3_STEUERPFLICHTIGANTEIL);
            this.investmentfonds4.setSteuerpflichtigAnteil(DEFAULT_INVESTMENTFONDS4_STEUERPFLICHTIGANTEIL);

            this.investmentfonds1.setSatzTeilfreistellung(DEFAULT_INVESTMENTFONDS1_SATZTEILFREISTELLUNG);
            this.investmentfonds2.setSatzTeilfreistellung(DEFAULT_INVESTMENTFONDS2_SATZTEILFREISTELLUNG);
            this.investmentfonds3.setSatzTeilfreistellung(DEFAULT_INVESTMENTFONDS3_SATZTEILFREISTELLUNG);
            this.investmentfonds4.setSatzTeilfreistellung(DEFAULT_INVESTMENTFONDS4_SATZTEILFREISTELLUNG);

            this.investmentfonds1.setVerwaltungskosten(DEFAULT_INVESTMENTFONDS1_VERWALTUNGSKOSTEN);
            this.investmentfonds2.setVerwaltungskosten(DEFAULT_INVESTMENTFONDS2_VERWALTUNGSKOSTEN);
            this.investmentfonds3.setVerwaltungskosten(DEFAULT_INVESTMENTFONDS3_VERWALTUNGSKOSTEN);
            this.investmentfonds4.setVerwaltungskosten(DEFAULT_INVESTMENTFONDS4_VERWALTUNGSKOSTEN);

            this.lvproduktvariante1.setSatzTeilfreistellung(DEFAULT_LVPRODUKTVARIANTE1_SATZTEILFREISTELLUNG);
            this.lvproduktvariante2.setSatzTeilfreistellung(DEFAULT_LVPRODUKTVARIANTE2_SATZTEILFREISTELLUNG);
        }

        /// <summary>
        /// Scales a pre-tax return by one minus the tax rate applied to the taxable share; for
        /// example 0.05 with a rate of 0.42 and a share of 0.5 gives 0.05 * (1 - 0.21) = 0.0395,
        /// and a share of 0 returns the input unchanged.
        /// </summary>
        public static decimal GetNachsteuerrenditeBerechnet(
            decimal vorsteuerrendite, 
            decimal grenzsteuersatzGesamtHeute, 
            decimal steuerpflichtigerAnteil)
        {
            return vorsteuerrendite * (new decimal(1.0) - grenzsteuersatzGesamtHeute * steuerpflichtigerAnteil);
        }

        /// <summary>
        /// The new instance starts with constructor defaults, and each line below then overwrites
        /// one value with this instance's value.
        /// </summary>
        public object Clone()
        {
            var prms = new KapitalprodukteParameter();

            prms.setBasiszinsVorabpauschale(this.getBasiszinsVorabpauschale());
            prms.setWkPauschaleBasiszins(this.getWkPauschaleBasiszins());
            prms.setBruttorenditeEntnahmeplan(this.getBruttorenditeEntnahmeplan());
            prms.setAusgabeaufschlagSatzEntnahmeplan(this.getAusgabeaufschlagSatzEntnahmeplan());
            // The plain set methods are used instead of the properties, so the cloned products
            // keep their own rates rather than being reset to the defaults; how deep each copy
            // goes depends on KapitalProdukt.Clone and Produktparameter.Clone.
            prms.setInvestmentfonds1((KapitalProdukt)this.getInvestmentfonds1().Clone());
            prms.setInvestmentfonds2((KapitalProdukt)this.getInvestmentfonds2().Clone());
            prms.setInvestmentfonds3((KapitalProdukt)this.getInvestmentfonds3().Clone());
            prms.setInvestmentfonds4((KapitalProdukt)this.getInvestmentfonds4().Clone());
            prms.setLVProduktvariante1((Produktparameter)this.getLVProduktvariante1().Clone());
            prms.setLVProduktvariante2((Produktparameter)this.getLVProduktvariante2().Clone());

            return prms;
        }

        /// <summary>
        /// The four fund types always yield 0.0; only LEBENSVERSICHERUNG reads a value from a
        /// variant object.
        /// </summary>
        public decimal getAbschlusskostenSatz(Anlagestrategie anlagestrategie, Rententyp rententyp)
        {
            switch (rententyp)
            {
                case Rententyp.FONDS1:
                case Rententyp.FONDS2:
                case Rententyp.FONDS3:
                case Rententyp.FONDS4:
                    return new decimal(0.0);
                case Rententyp.LEBENSVERSICHERUNG:
                    // Konservativ and Typisch map to variant 1 and every other strategy maps to
                    // variant 2, the same split used by getAnzahlVerteiljahre,
                    // getBruttorenditeLebensversicherung, getVerwaltungskostenSatz and
                    // getSatzTeilfreistellung.
                    if (anlagestrategie == Anlagestrategie.Konservativ
                        || anlagestrategie == Anlagestrategie.Typisch)
                    {
                        return this.getLVProduktvariante1().getAbschlusskosten();
                    }

                    return this.getLVProduktvariante2().getAbschlusskosten();
            }

            // Reached for any Rententyp not listed above, such as ALLE_PROD.
            return new decimal(0.0);
        }

        /// <summary>
        /// Same lookup keyed by variant instead of strategy: Variante1 reads variant 1, Variante2
        /// reads variant 2.
        /// </summary>
        public decimal getAbschlusskostenSatz(ProduktVariante produktvariante, Rententyp rententyp)
        {
            switch (rententyp)
            {
                case Rententyp.FONDS1:
                case Rententyp.FONDS2:
                case Rententyp.FONDS3:
                case Rententyp.FONDS4:
                    return new decimal(0.0);
                case Rententyp.LEBENSVERSICHERUNG:
                    if (produktvariante == ProduktVariante.Variante1)
                    {
                        return this.getLVProduktvariante1().getAbschlusskosten();
                    }

                    if (produktvariante == ProduktVariante.Variante2)
                    {
                        return this.getLVProduktvariante2().getAbschlusskosten();
                    }

                    // Any other ProduktVariante value falls back to variant 1.
                    return this.getLVProduktvariante1().getAbschlusskosten();
            }

            return new decimal(0.0);
        }

        /// <summary>
        /// Funds always use 5 years; for LEBENSVERSICHERUNG the count comes from the chosen
        /// variant's getVerteilung, by the same strategy split as getAbschlusskostenSatz.
        /// </summary>
        public int getAnzahlVerteiljahre(Anlagestrategie anlagestrategie, Rententyp rententyp)
        {
            switch (rententyp)
            {
                case Rententyp.FONDS1:
                case Rententyp.FONDS2:
                case Rententyp.FONDS3:
                case Rententyp.FONDS4:
                    return 5;
                case Rententyp.LEBENSVERSICHERUNG:
                    if (anlagestrategie == Anlagestrategie.Konservativ
                        || anlagestrategie == Anlagestrategie.Typisch)
                    {
                        return this.getLVProduktvariante1().getVerteilung();
                    }

                    return this.getLVProduktvariante2().getVerteilung();
            }

            // Types not matched above also get 5 years.
            return 5;
        }

        /// <summary>
        /// Variant-keyed form of the lookup above; a variant other than Variante1 or Variante2
        /// reads variant 1.
        /// </summary>
        public int getAnzahlVerteiljahre(ProduktVariante produktvariante, Rententyp rententyp)
        {
            switch (rententyp)
            {
                case Rententyp.FONDS1:
                case Rententyp.FONDS2:
                case Rententyp.FONDS3:
                case Rententyp.FONDS4:
                    return 5;
                case Rententyp.LEBENSVERSICHERUNG:
                    if (produktvariante == ProduktVariante.Variante1)
                    {
                        return this.getLVProduktvariante1().getVerteilung();
                    }

                    if (produktvariante == ProduktVariante.Variante2)
                    {
                        return this.getLVProduktvariante2().getVerteilung();
                    }

                    return this.getLVProduktvariante1().getVerteilung();
            }

            return 5;
        }

        /// <summary>
        /// Each fund returns its own issue surcharge; LEBENSVERSICHERUNG and any other type return
        /// 0.0.
        /// </summary>
        public decimal getAusgabeaufschlagSatz(Rententyp rententyp)
        {
            switch (rententyp)
            {
                case Rententyp.FONDS1:
                    return this.getInvestmentfonds1().getAusgabeaufschlag();
                case Rententyp.FONDS2:
                    return this.getInvestmentfonds2().getAusgabeaufschlag();
                case Rententyp.FONDS3:
                    return this.getInvestmentfonds3().getAusgabeaufschlag();
                case Rententyp.FONDS4:
                    return this.getInvestmentfonds4().getAusgabeaufschlag();
                case Rententyp.LEBENSVERSICHERUNG:
                    return new decimal(0.0);
            }

            return new decimal(0.0);
        }

        /// <summary>
        /// Takes no Rententyp: Konservativ and Typisch read variant 1's gross return, any other
        /// strategy reads variant 2's.
        /// </summary>
        public decimal getBruttorenditeLebensversicherung(Anlagestrategie anlagestrategie)
        {
            if (anlagestrategie == Anlagestrategie.Konservativ
                || anlagestrategie == Anlagestrategie.Typisch)
            {
                return this.getLVProduktvariante1().getBruttorendite();
            }

            return this.getLVProduktvariante2().getBruttorendite();
        }

        public decimal getBasiszinsVorabpauschale()
        {
            return this.basiszinsVorabpauschale;
        }

        public decimal getWkPauschaleBasiszins()
        {
            return this.wkPauschaleBasiszins;
        }

        public decimal getBruttorenditeEntnahmeplan()
        {
            return this.bruttorenditeEntnahmeplan;
        }

        public decimal getAusgabeaufschlagSatzEntnahmeplan()
        {
            return this.ausgabeaufschlagSatzEntnahmeplan;
        }

        public KapitalProdukt getInvestmentfonds1()
        {
            return this.investmentfonds1;
        }

        public KapitalProdukt getInvestmentfonds2()
        {
            return this.investmentfonds2;
        }

        public KapitalProdukt getInvestmentfonds3()
        {
            return this.investmentfonds3;
        }

        public KapitalProdukt getInvestmentfonds4()
        {
            return this.investmentfonds4;
        }

        public Produktparameter getLVProduktvariante1()
        {
            return this.lvproduktvariante1;
        }

        public Produktparameter getLVProduktvariante2()
        {
            return this.lvproduktvariante2;
        }

        /// <summary>
        /// Applies the whole rate to fund 2's gross return without a taxable share; for example
        /// 0.06 with a rate of 0.25 gives 0.06 * 0.75 = 0.045.
        /// </summary>
        public decimal getNachsteuerrenditeInvestmentfonds2Berechnet(decimal abschlagSteuersatzGesamt)
        {
            return this.getInvestmentfonds2().getBruttorendite() * (new decimal(1.0) - abschlagSteuersatzGesamt);
        }

        /// <summary>
        /// Gross return by type; a type not matched in the outer switch returns 0.0.
        /// </summary>
        public decimal getRendite(ProduktVariante? produktvariante, Rententyp rententyp)
        {
            switch (rententyp)
            {
                case Rententyp.FONDS1:
                    return this.getInvestmentfonds1().getBruttorendite();
                case Rententyp.FONDS2:
                    return this.getInvestmentfonds2().getBruttorendite();
                case Rententyp.FONDS3:
                    return this.getInvestmentfonds3().getBruttorendite();
                case Rententyp.FONDS4:
                    return this.getInvestmentfonds4().getBruttorendite();
                case Rententyp.LEBENSVERSICHERUNG:
                    // A null variant becomes the enum's default value before matching, and any
                    // value matching neither case falls through to variant 1.
                    switch (produktvariante.GetValueOrDefault())
                    {
                        case ProduktVariante.Variante1:
                            return this.getLVProduktvariante1().getBruttorendite();
                        case ProduktVariante.Variante2:
                            return this.getLVProduktvariante2().getBruttorendite();
                    }

                    return this.getLVProduktvariante1().getBruttorendite();
            }

            return new decimal(0.0);
        }

        /// <summary>
        /// For funds, subtracts the fund's running costs from its gross return; for example 0.06 -
        /// 0.015 = 0.045, and with the default costs of 0.0 the result equals the gross return.
        /// </summary>
        public decimal getRenditeNachVerwaltungskosten(ProduktVariante? produktvariante, Rententyp rententyp)
        {
            switch (rententyp)
            {
                case Rententyp.FONDS1:
                    return this.getInvestmentfonds1().getBruttorendite()
                           - this.getInvestmentfonds1().getVerwaltungskosten();
                case Rententyp.FONDS2:
                    return this.getInvestmentfonds2().getBruttorendite()
                           - this.getInvestmentfonds2().getVerwaltungskosten();
                case Rententyp.FONDS3:
                    return this.getInvestmentfonds3().getBruttorendite()
                           - this.getInvestmentfonds3().getVerwaltungskosten();
                case Rententyp.FONDS4:
                    return this.getInvestmentfonds4().getBruttorendite()
                           - this.getInvestmentfonds4().getVerwaltungskosten();
            }

            // Every other type, LEBENSVERSICHERUNG included, goes to getRendite, so the result
            // here is the gross return from that lookup with no cost subtracted.
            return this.getRendite(produktvariante, rententyp);
        }

        /// <summary>
        /// Each fund returns its own taxable share; LEBENSVERSICHERUNG and types not matched return
        /// 0.0.
        /// </summary>
        public decimal getSteuerpflichtigAnteil(Rententyp rententyp)
        {
            switch (rententyp)
            {
                case Rententyp.FONDS1:
                    return this.getInvestmentfonds1().getSteuerpflichtigAnteil();
                case Rententyp.FONDS2:
                    return this.getInvestmentfonds2().getSteuerpflichtigAnteil();
                case Rententyp.FONDS3:
                    return this.getInvestmentfonds3().getSteuerpflichtigAnteil();
                case Rententyp.FONDS4:
                    return this.getInvestmentfonds4().getSteuerpflichtigAnteil();
                case Rententyp.LEBENSVERSICHERUNG:
                    return new decimal(0.0);
            }

            return new decimal(0.0);
        }

        /// <summary>
        /// Funds read their own rate and ignore anlageform; only LEBENSVERSICHERUNG uses anlageform
        /// to choose a variant.
        /// </summary>
        public decimal getSatzTeilfreistellung(Rententyp rententyp, Anlageform anlageform)
        {
            switch (rententyp)
            {
                case Rententyp.FONDS1:
                    return this.getInvestmentfonds1().getSatzTeilfreistellung();
                case Rententyp.FONDS2:
                    return this.getInvestmentfonds2().getSatzTeilfreistellung();
                case Rententyp.FONDS3:
                    return this.getInvestmentfonds3().getSatzTeilfreistellung();
                case Rententyp.FONDS4:
                    return this.getInvestmentfonds4().getSatzTeilfreistellung();
                case Rententyp.LEBENSVERSICHERUNG:
                    // FONDSPRODUKTE selects variant 1 (default 0.0) and LEBENSVERSICHERUNG selects
                    // variant 2 (default 0.15).
                    switch (anlageform)
                    {
                        case Anlageform.FONDSPRODUKTE:
                            return this.getLVProduktvariante1().getSatzTeilfreistellung();
                        case Anlageform.LEBENSVERSICHERUNG:
                            return this.getLVProduktvariante2().getSatzTeilfreistellung();
                    }
                    // Any other Anlageform falls back to variant 1.
                    return this.getLVProduktvariante1().getSatzTeilfreistellung();
            }

            return new decimal(0.0);
        }

        /// <summary>
        /// Converts the strategy into an Anlageform so it hits the same variant as the other
        /// strategy lookups: Konservativ or Typisch become FONDSPRODUKTE and thus variant 1, every
        /// other strategy stays LEBENSVERSICHERUNG and thus variant 2.
        /// </summary>
        public decimal getSatzTeilfreistellung(Rententyp rententyp, Anlagestrategie anlagestrategie)
        {
            var anlageform = Anlageform.LEBENSVERSICHERUNG;
            if (anlagestrategie == Anlagestrategie.Konservativ || anlagestrategie == Anlagestrategie.Typisch)
            {
                anlageform = Anlageform.FONDSPRODUKTE;
            }

            return this.getSatzTeilfreistellung(rententyp, anlageform);
        }

        /// <summary>
        /// Funds always yield 0.0 here, whatever running costs the fund objects hold; only
        /// LEBENSVERSICHERUNG reads a variant's costs, split by strategy as in
        /// getAbschlusskostenSatz.
        /// </summary>
        public decimal getVerwaltungskostenSatz(Anlagestrategie anlagestrategie, Rententyp rententyp)
        {
            switch (rententyp)
            {
                case Rententyp.FONDS1:
                case Rententyp.FONDS2:
                case Rententyp.FONDS3:
                case Rententyp.FONDS4:
                    return 0.0m;
                case Rententyp.LEBENSVERSICHERUNG:
                    if (anlagestrategie == Anlagestrategie.Konservativ
                        || anlagestrategie == Anlagestrategie.Typisch)
                    {
                        return this.getLVProduktvariante1().getVerwaltungskosten();
                    }

                    return this.getLVProduktvariante2().getVerwaltungskosten();
            }

            return new decimal(0.0);
        }

        /// <summary>
        /// Variant-keyed form of the lookup above; a variant other than Variante1 or Variante2
        /// reads variant 1.
        /// </summary>
        public decimal getVerwaltungskostenSatz(ProduktVariante produktvariante, Rententyp rententyp)
        {
            switch (rententyp)
            {
                case Rententyp.FONDS1:
                case Rententyp.FONDS2:
                case Rententyp.FONDS3:
                case Rententyp.FONDS4:
                    return 0.0m;
                case Rententyp.LEBENSVERSICHERUNG:
                    if (produktvariante == ProduktVariante.Variante1)
                    {
                        return this.getLVProduktvariante1().getVerwaltungskosten();
                    }

                    if (produktvariante == ProduktVariante.Variante2)
                    {
                        return this.getLVProduktvariante2().getVerwaltungskosten();
                    }

                    return this.getLVProduktvariante1().getVerwaltungskosten();
            }

            return new decimal(0.0);
        }

        /// <summary>
        /// Each fund reports its own flag from isThesErtrag.
        /// </summary>
        public bool isThesErtragJaNein(Rententyp rententyp)
        {
            switch (rententyp)
            {
                case Rententyp.FONDS1:
                    return this.getInvestmentfonds1().isThesErtrag();
                case Rententyp.FONDS2:
                    return this.getInvestmentfonds2().isThesErtrag();
                case Rententyp.FONDS3:
                    return this.getInvestmentfonds3().isThesErtrag();
                case Rententyp.FONDS4:
                    return this.getInvestmentfonds4().isThesErtrag();
                case Rententyp.LEBENSVERSICHERUNG:
                // These two types always yield false.
                case Rententyp.ALLE_PROD:
                    return false;
            }

            // Any type not listed above falls back to fund 1's flag rather than false.
            return this.getInvestmentfonds1().isThesErtrag();
        }

        /// <summary>
        /// The scalar setters store the value as given, with no range check.
        /// </summary>
        public void setBasiszinsVorabpauschale(decimal value)
        {
            this.basiszinsVorabpauschale = value;
        }

        public void setWkPauschaleBasiszins(decimal value)
        {
            this.wkPauschaleBasiszins = value;
        }

        public void setBruttorenditeEntnahmeplan(decimal value)
        {
            this.bruttorenditeEntnahmeplan = value;
        }

        public void setAusgabeaufschlagSatzEntnahmeplan(decimal value)
        {
            this.ausgabeaufschlagSatzEntnahmeplan = value;
        }

        /// <summary>
        /// The product set methods only store the reference and leave the object's rates as they
        /// are, unlike the matching properties; Clone depends on this.
        /// </summary>
        public void setInvestmentfonds1(KapitalProdukt value)
        {
            this.investmentfonds1 = value;
        }

        public void setInvestmentfonds2(KapitalProdukt value)
        {
            this.investmentfonds2 = value;
        }

        public void setInvestmentfonds3(KapitalProdukt value)
        {
            this.investmentfonds3 = value;
        }

        public void setInvestmentfonds4(KapitalProdukt value)
        {
            this.investmentfonds4 = value;
        }

        public void setLVProduktvariante1(Produktparameter value)
        {
            this.lvproduktvariante1 = value;
        }

        public void setLVProduktvariante2(Produktparameter value)
        {
            this.lvproduktvariante2 = value;
        }
    }
}
