/*
 * Holds a customer's retirement need for a scenario and derives its yearly and one-time amounts
 * from a base value supplied by a configured provider. Setters store inputs and raise change
 * events, and the two current-burden sub-objects forward their own changes here. Reading today's
 * yearly need runs cleanUp, which recomputes it when dirty: as a share of the base, from the
 * detailed retirement model, or from the base minus current burdens plus retirement costs. The
 * projection to retirement start and the yearly series for the saving and payout phases build on
 * that value and on the inflation rate. Both series are empty while no customer is set.
 */
using System;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Basisklassen;
using Common_Core.Model.SzenarioDaten.Ruhestandsbedarf;
using Common_Core.UserConfig;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Base.Delegates;

namespace Common_Core.Model.SzenarioDaten
{
    [Serializable]
    public class Rentenbedarf : AbstractBaseObject, ICloneable
    {
        private HeutigeBelastungenEigenheimUndBeruf heutigeBelastungenEigenheimUndBeruf;
        private HeutigeBelastungenVersicherungUndErsparnis heutigeBelastungenVersicherungUndErsparnis;
        private RuhestandsbedarfDetailliert ruhestandsbedarfDetailliert;

        /// <summary>
        /// Yearly need in today's money, recomputed by berechneRentebedarf when dirty; outside
        /// percentage and detailed mode the value last set directly is kept.
        /// </summary>
        private decimal rentenbedarfHeuteProJahr;
        private decimal belastungImRuhestandFreizeit;
        private decimal belastungImRuhestandKrankheit;
        /// <summary>
        /// Yearly rate as a fraction, so 0.02 is 2 %; getInflation replaces it with the detailed
        /// model's total increase when detailed mode and the matching setting are both on.
        /// </summary>
        private decimal inflation;
        private bool rentenbedarfDetailliert;
        /// <summary>
        /// Share of the base as a fraction, so 0.8 is 80 %; the constructor replaces it with the
        /// configured default, and outside percentage mode it is derived back from the yearly need.
        /// </summary>
        private decimal rentenbedarfInProzent;
        /// <summary>
        /// A negative value means none was entered, and getRentenbedarfEinmalig then derives the
        /// amount from the base; the constructor starts it at -1.
        /// </summary>
        private decimal rentenbedarfEinmalig;
        private bool istRentenbedarfInProzent;

        /// <summary>
        /// Supplies the base amount that percentages and the one-time default are taken from; its
        /// concrete class is named in the application settings and created from that name in the
        /// constructor.
        /// </summary>
        private RentenbedarfProvider rentenbedarfProvider;

        public Rentenbedarf()
        {
            inflation = new decimal(0.02);
            rentenbedarfInProzent = new decimal(0.8);
            rentenbedarfEinmalig = new decimal(-1);
            istRentenbedarfInProzent = true;

            heutigeBelastungenEigenheimUndBeruf = new HeutigeBelastungenEigenheimUndBeruf();
            // Change events of this sub-object are routed to this object's own doDataChangedEvent,
            // so an edit there is reported as a change of this object; the detailed retirement
            // model below gets no such registration.
            heutigeBelastungenEigenheimUndBeruf.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
            heutigeBelastungenVersicherungUndErsparnis = new HeutigeBelastungenVersicherungUndErsparnis();
            heutigeBelastungenVersicherungUndErsparnis.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
            ruhestandsbedarfDetailliert = new RuhestandsbedarfDetailliert();
            // Overwrites the 0.8 set above with the configured default share for new customers.
            rentenbedarfInProzent = UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getAnteilRentenbedarfVomNetto();
            rentenbedarfProvider = (RentenbedarfProvider)ClassReference.instantiate(ConfigManager.getInstance().getApplicationSettings().getClassRentenbedarfProvider());
        }

        public override void setKunde(Model.Kundendaten.Kunde k)
        {
            base.setKunde(k);
            ruhestandsbedarfDetailliert.setKunde(getKunde());
        }        

        public void setRentenbedarfHeuteProJahr(decimal value)
        {
            decimal ov = this.rentenbedarfHeuteProJahr;
            this.rentenbedarfHeuteProJahr = value;
            doDataChangedEvent(ov, this.rentenbedarfHeuteProJahr);
        }
        
        public decimal getRentenbedarfHeuteProJahr()
        {            
            // Recomputes first if the object is dirty, so the result reflects inputs changed since
            // the last read; the other getters return their fields as stored.
            cleanUp();
            return rentenbedarfHeuteProJahr;
        }        

        public void setBelastungImRuhestandFreizeit(decimal value)
        {
            decimal ov = this.belastungImRuhestandFreizeit;
            this.belastungImRuhestandFreizeit = value;
            doDataChangedEvent(ov, this.belastungImRuhestandFreizeit);
        }

        public decimal getBelastungImRuhestandFreizeit()
        {
            return belastungImRuhestandFreizeit;
        }

        public void setBelastungImRuhestandKrankheit(decimal value)
        {
            decimal ov = this.belastungImRuhestandKrankheit;
            this.belastungImRuhestandKrankheit = value;
            doDataChangedEvent(ov, this.belastungImRuhestandKrankheit);
        }

        public decimal getBelastungImRuhestandKrankheit()
        {
            return belastungImRuhestandKrankheit;
        }
        
        public decimal getBelastungRuhestandEinmalig()
        {
            // Tests the flag field, not isRentenbedarfDetailliert, so non-zero detail amounts
            // alone do not switch this to the detailed model's one-time expenses.
            if (rentenbedarfDetailliert)
            {
                return getRuhestandsbedarfDetailliert().getAusgabenEinmalig();
            }
            else
            {
                return getRentenbedarfEinmalig();
            }
        }

        public void setRentenbedarfDetailliert(bool value)
        {
            bool ov = rentenbedarfDetailliert;
            rentenbedarfDetailliert = value;

            // Turning detailed mode off clears every detail input, because
            // isRentenbedarfDetailliert would otherwise find a non-zero amount and set the flag
            // back to true. Each of these setters raises its own change event before the one for
            // the flag.
            if (rentenbedarfDetailliert == false)
            {
                getHeutigeBelastungenEigenheimUndBeruf().reset();
                getHeutigeBelastungenVersicherungUndErsparnis().reset();
                setBelastungImRuhestandFreizeit(new decimal(0));
                setBelastungImRuhestandKrankheit(new decimal(0));
            }

            doDataChangedEvent(ov, rentenbedarfDetailliert);
        }

        public bool isRentenbedarfDetailliert()
        {
            // A read with a side effect: any non-zero detail amount forces the flag to true, and
            // the flag is never cleared here. A false result therefore means the flag was false
            // and all four amounts are zero.
            if (
                (getHeutigeBelastungenEigenheimUndBeruf().getSummeHeutigeBelastungenEigenheimUndBeruf() != new decimal(0))
                    || (getHeutigeBelastungenVersicherungUndErsparnis().getSummePraemienVersicherungenSparratenErsparnisbildung() != new decimal(0))
                    || (getBelastungImRuhestandFreizeit() != new decimal(0))
                    || (getBelastungImRuhestandKrankheit() != new decimal(0))
            )
            {
                rentenbedarfDetailliert = true;                
            }
            return rentenbedarfDetailliert;
        }

        public void setHeutigeBelastungenEigenheimUndBeruf(HeutigeBelastungenEigenheimUndBeruf value)
        {
            heutigeBelastungenEigenheimUndBeruf = value;
            doDataChangedEvent();
        }

        public HeutigeBelastungenEigenheimUndBeruf getHeutigeBelastungenEigenheimUndBeruf()
        {
            return heutigeBelastungenEigenheimUndBeruf;
        }

        public void setHeutigeBelastungenVersicherungUndErsparnis(HeutigeBelastungenVersicherungUndErsparnis value)
        {
            heutigeBelastungenVersicherungUndErsparnis = value;
            doDataChangedEvent();
        }

        public HeutigeBelastungenVersicherungUndErsparnis getHeutigeBelastungenVersicherungUndErsparnis()
        {
            return heutigeBelastungenVersicherungUndErsparnis;
        }

        public void setRuhestandsbedarfDetailliert(RuhestandsbedarfDetailliert value)
        {
            ruhestandsbedarfDetailliert = value;
            doDataChangedEvent();
        }

        public RuhestandsbedarfDetailliert getRuhestandsbedarfDetailliert()
        {
            return ruhestandsbedarfDetailliert;
        }

        public void setInflation(decimal value)
        {
            decimal ov = this.inflation;
            this.inflation = value;
            doDataChangedEvent(ov, this.inflation);
        }
        
        public decimal getInflation()
        {
            // Both the flag and the application setting must be on; otherwise the stored rate is
            // returned, even in detailed mode.
            if (rentenbedarfDetailliert && ConfigManager.getInstance().getApplicationSettings().isUseRuhestandsbedarfDetailliert())
            {
                return getRuhestandsbedarfDetailliert().getSteigerungGesamt();
            }
            else
            {
                return inflation;
            }
        }

        public void setRentenbedarfInProzent(decimal value)
        {            
            // Without a customer the value is stored with no change event.
            if (getKunde() != null)
            {
                decimal ov = this.rentenbedarfInProzent;
                this.rentenbedarfInProzent = value;
                doDataChangedEvent(ov, this.rentenbedarfInProzent);
            }
            else
            {
                rentenbedarfInProzent = value; 
            }            
        }

        public decimal getRentenbedarfInProzent()
        {
            return rentenbedarfInProzent;
        }
                
        public decimal getRentenbedarfEinmalig()
        {
            // Example: a base of 40123 gives 40123 * 5 / 1000 = 200.615, which the int cast
            // truncates to 200, so the result is 200000. That is five times the base, cut down to
            // whole thousands.
            if (rentenbedarfEinmalig < new decimal(0))
            {
                return (int)(getAusgangswertBerechnungInProzent() * 5 / 1000) * 1000;
            }
            return rentenbedarfEinmalig;
        }

        /// <summary>
        /// Any negative value switches back to the derived default on the next read.
        /// </summary>
        public void setRentenbedarfEinmalig(decimal value)
        {
            decimal ov = value;
            this.rentenbedarfEinmalig = value;
            doDataChangedEvent(ov, value);
        }

        public void setIstRentenbedarfInProzent(bool value)
        {
            bool ov = istRentenbedarfInProzent;
            this.istRentenbedarfInProzent = value;
            doDataChangedEvent(ov, this.istRentenbedarfInProzent);
        }

        public bool isIstRentenbedarfInProzent()
        {
            return istRentenbedarfInProzent;
        }

        public decimal getRentenbedarfZuRentenbeginnProJahr()
        {
            if (rentenbedarfDetailliert && ConfigManager.getInstance().getApplicationSettings().isUseRuhestandsbedarfDetailliert())
            {
                return getRuhestandsbedarfDetailliert().getAusgabenLaufendRuhestandsbeginn();
            }
            else
            {
                // Whole calendar years between the calculation date and VI's retirement start;
                // this needs a customer to be set.
                int jahrBisRentenbeginn = getLaufzeit();
                // Compounds once per year: 32000 today at 0.02 over 10 years gives 32000 *
                // 1.02^10, about 39007.8, before roundDefault. The power is taken in double and
                // converted back to decimal.
                return MathUtilsJN.roundDefault(getRentenbedarfHeuteProJahr() * (decimal)Math.Pow((double)(decimal.One + getInflation()), jahrBisRentenbeginn));
            }
        }

        public IListJN<BetragDatum> getRentenbedarfLeistungsPhase()
        {
            // Without a customer both phase methods return an empty list and never call the
            // calculator.
            if (getKunde() != null)
            {
                // Married customers pass true, the value of
                // getAnpassungsfaktorRentenbedarfBeiWegfallPartner and the year before PA's death
                // date; the other branch passes false and zeros.
                if (getKunde().isVerheiratet())
                {
                    // Payout phase runs from VI's retirement start to one year before VI's death
                    // date, starting from the need at retirement start with getInflation as the
                    // rate.
                    return ZaldeNor.Calc_Financial.FinancialRechner.getDynamisierungAnfangszahlungAlleJahre(
                        getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI),
                        getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.VI).addYears(-1),
                        getRentenbedarfZuRentenbeginnProJahr(),
                        getInflation(),
                        new ListJN<ZaldeNor.Calc_Financial.Types.ZahlungsfreieJahre>(),
                        true,
                        getKunde().getAktuellesProgramm().getAnpassungsfaktorRentenbedarfBeiWegfallPartner(),
                        getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.PA).addYears(-1).getYear());
                }
                else
                {
                    return ZaldeNor.Calc_Financial.FinancialRechner.getDynamisierungAnfangszahlungAlleJahre(
                        getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI),
                        getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.VI).addYears(-1),
                        getRentenbedarfZuRentenbeginnProJahr(),
                        getInflation(),
                        new ListJN<ZaldeNor.Calc_Financial.Types.ZahlungsfreieJahre>(),
                        false,
                        0,
                        0);
                }
            }
            else
            {
                return new ListJN<BetragDatum>();
            }
        }

        public IListJN<BetragDatum> getRentenbedarfAnsparPhase()
        {
            if (getKunde() != null)
            {
                if (getKunde().isVerheiratet())
                {
                    // Saving phase runs from the application's calculation date to VI's retirement
                    // start, starting from today's yearly need rather than the projected one.
                    return ZaldeNor.Calc_Financial.FinancialRechner.getDynamisierungAnfangszahlungAlleJahre(
                        AppContextProvider.getApplicationContext().getBerechnungsdatum(),
                        getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI),
                        getRentenbedarfHeuteProJahr(),
                        getInflation(),
                        new ListJN<ZaldeNor.Calc_Financial.Types.ZahlungsfreieJahre>(),
                        true,
                        getKunde().getAktuellesProgramm().getAnpassungsfaktorRentenbedarfBeiWegfallPartner(),
                        getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.PA).addYears(-1).getYear());
                }
                else
                {
                    // The unmarried case uses the shorter overload, which takes only the dates,
                    // the amount and the rate.
                    return ZaldeNor.Calc_Financial.FinancialRechner.getDynamisierungAnfangszahlungAlleJahre(
                        AppContextProvider.getApplicationContext().getBerechnungsdatum(),
                        getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI),
                        getRentenbedarfHeuteProJahr(),
                        getInflation());
                }
            }
            else
            {
                return new ListJN<BetragDatum>();
            }
        }

        private void berechneRentebedarf()
        {
            // Without a customer nothing is recomputed and the stored values remain.
            if (this.getKunde() != null)
            {                
                decimal bedarfsbasis = getAusgangswertBerechnungInProzent();
                if (istRentenbedarfInProzent)
                {
                    // Example: a base of 40000 at 0.8 gives 32000; a negative product is clamped
                    // to 0 before rounding.
                    rentenbedarfHeuteProJahr = MathUtilsJN.roundDefault(Math.Max(new decimal(0), bedarfsbasis * this.rentenbedarfInProzent));
                }
                else
                {
                    if (rentenbedarfDetailliert)
                    {
                        if (ConfigManager.getInstance().getApplicationSettings().isUseRuhestandsbedarfDetailliert())
                        {
                            rentenbedarfHeuteProJahr = getRuhestandsbedarfDetailliert().getAusgabenLaufendHeute();
                        }
                        else
                        {
                            // Example: a base of 40000, current burdens of 6000 and 4000, and
                            // retirement costs of 2000 and 1000 give 40000 - 6000 - 4000 + 2000 +
                            // 1000 = 33000. A negative result becomes 0.
                            decimal rentenBedarf = Math.Max(new decimal(0), bedarfsbasis);
                            rentenBedarf -= getHeutigeBelastungenEigenheimUndBeruf().getSummeHeutigeBelastungenEigenheimUndBeruf();
                            rentenBedarf -= getHeutigeBelastungenVersicherungUndErsparnis().getSummePraemienVersicherungenSparratenErsparnisbildung();
                            rentenBedarf += getBelastungImRuhestandFreizeit() + getBelastungImRuhestandKrankheit();

                            rentenbedarfHeuteProJahr = Math.Max(new decimal(0), rentenBedarf);
                        }
                    }

                    // Outside percentage mode the share is derived back from the yearly need and
                    // written to the field without a change event. With detailed mode off, that
                    // yearly need is the value last set directly.
                    rentenbedarfInProzent = getProzentSatz();
                }
            }
        }

        public decimal getAusgangswertBerechnungInProzent()
        {
            return rentenbedarfProvider.getAusgangswertBerechnungInProzent(getKunde());
        }

        public decimal getProzentSatz()
        {
            // With this setting the stored share is returned as entered and never recomputed.
            if (ConfigManager.getInstance().getApplicationSettings().isUseOnlyGivenRentenbedarfInProzent())
            {
                return rentenbedarfInProzent;
            }
            else
            {
                // Reads the rentenbedarfHeuteProJahr field, not its getter. This method runs from
                // berechneRentebedarf before cleanUp clears the dirty flag, so the getter would
                // start the recalculation again and recurse.
                decimal bedarfsbasis = getAusgangswertBerechnungInProzent();
                decimal prozentSatz = UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getAnteilRentenbedarfVomNetto();
                // A base of zero or less leaves the configured default share. Example: 33000 /
                // 40000 = 0.825, rounded to four places.
                if (bedarfsbasis > new decimal(0))
                {
                    prozentSatz = MathUtilsJN.round(this.rentenbedarfHeuteProJahr / bedarfsbasis, 4);
                }
                return prozentSatz;
            }
        }

        private int getLaufzeit()
        {
            return this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear() - AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();
        }

        #region Copy

        public Object Clone()
        {
            return ObjectUtilsJN.shallowCopy(this);
        }

        protected override void cleanUp()
        {
            if (isDirty())
            {
                berechneRentebedarf();
            }
            // The dirty flag is cleared after the recalculation, and also when berechneRentebedarf
            // skipped its work because no customer was set.
            setDirty(false);
        }
        #endregion

        #region member

        /// <summary>
        /// The properties wrap the get/set methods, so reads and writes through them run the same
        /// recalculation and change events; the RentenbedarfDetailliert getter can switch the flag
        /// on.
        /// </summary>
        public decimal RentenbedarfHeuteProJahr
        {
            get { return getRentenbedarfHeuteProJahr(); }
            set { setRentenbedarfHeuteProJahr(value); }
        }

        public decimal BelastungImRuhestandFreizeit
        {
            get { return getBelastungImRuhestandFreizeit(); }
            set { setBelastungImRuhestandFreizeit(value); }
        }

        public decimal BelastungImRuhestandKrankheit
        {
            get { return getBelastungImRuhestandKrankheit(); }
            set { setBelastungImRuhestandKrankheit(value); }
        }

        public bool RentenbedarfDetailliert
        {
            get { return isRentenbedarfDetailliert(); }
            set { setRentenbedarfDetailliert(value); }
        }

        public HeutigeBelastungenEigenheimUndBeruf HeutigeBelastungenEigenheimUndBeruf
        {
            get { return getHeutigeBelastungenEigenheimUndBeruf(); }
            set { setHeutigeBelastungenEigenheimUndBeruf(value); }
        }

        public HeutigeBelastungenVersicherungUndErsparnis HeutigeBelastungenVersicherungUndErsparnis
        {
            get { return getHeutigeBelastungenVersicherungUndErsparnis(); }
            set { setHeutigeBelastungenVersicherungUndErsparnis(value); }
        }

        public decimal Inflation
        {
            get { return getInflation(); }
            set { setInflation(value); }
        }

        public decimal RentenbedarfInProzent
        {
            get { return getRentenbedarfInProzent(); }
            set { setRentenbedarfInProzent(value); }
        }

        public RuhestandsbedarfDetailliert RuhestandsbedarfDetailliert
        {
            get { return getRuhestandsbedarfDetailliert(); }
            set { setRuhestandsbedarfDetailliert(value); }
        }

        public decimal RentenbedarfEinmalig
        {
            get { return getRentenbedarfEinmalig(); }
            set { setRentenbedarfEinmalig(value); }
        }

        public bool IstRentenbedarfInProzent
        {
            get { return isIstRentenbedarfInProzent(); }
            set { setIstRentenbedarfInProzent(value); }
        }
        #endregion
    }
}
