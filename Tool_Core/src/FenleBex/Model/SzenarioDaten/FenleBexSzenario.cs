/*
 * Holds one scenario's eight pension paths (Basisrente, KlassischeRente, Riester and five
 * occupational BAV variants) plus its own investment wishes, and turns them into a ranked list of
 * products for evaluation. The amounts are computed lazily. A getter that takes the four savings
 * and tax-saving inputs recomputes only while its path is not ignored and its dirty flag is set,
 * and Kunde_DataChangedEvent sets all eight flags again. getRentenProdukteAlle applies the default
 * selections once, sets each path's suitability and Umsetzung flag, and collects the chosen,
 * non-ignored paths; getRentenprodukteAsList then numbers them. initSzenario has to run before
 * addEvents, initKunde or any getter, because all of them dereference the path fields that
 * deinitSzenario sets back to null.
 */
using System;

using Common_Core.Basisklassen;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Model.Einstellungen;
using Common_Core.UserConfig;

using Common_Base.Delegates;
using Common_Base_Calc.Util;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;

using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace Tool_Core.FenleBex.Model.SzenarioDaten
{
    /// <summary>
    /// Scenario subclass marked Serializable. Under standard .NET serialization its private state,
    /// including the dirty flags, selektionSetzen and the owned path objects, is part of the
    /// serialized form.
    /// </summary>
    [Serializable]
    public class FenleBexSzenario : Szenario
    {
        /// <summary>
        /// Wishes owned by this scenario. setEignungProdukt reads them instead of the client
        /// scenario's wishes when the user setting isUseSpecialAnlageWuensche is on. The field is
        /// null after deinitSzenario.
        /// </summary>
        private BasicWuenscheUndZieleFenleBex anlagewuensche;

        /// <summary>
        /// One-shot switch. While it is true, the next getRentenProdukteAlle call writes the
        /// default selections and then sets it to false, so later calls keep whatever the user has
        /// selected since. Setting it to true through the setter or the property asks for the
        /// defaults again.
        /// </summary>
        private bool selektionSetzen = true;

        /// <summary>
        /// True only while getRentenProdukteAlle builds its list. While it is set,
        /// Kunde_DataChangedEvent returns at once, so work done during the build can neither reset
        /// selections nor set the dirty flags again halfway through.
        /// </summary>
        private bool suspendDataChangeEvent;

        /// <summary>
        /// Basisrente path. Its getBeitragsDynamikBeginnJahr value also feeds the dynamic rate of
        /// the KlassischeRente path and of all five BAV paths in NETTOAUFWAND mode, so this object
        /// must exist even while the path itself is ignored.
        /// </summary>
        private VersorgungsWegBasisrenteSER versorgungsWegBasisrente;

        /// <summary>
        /// General occupational path. It is one of the three alternatives that
        /// getAusgewaehltenBAVWeg_DVPKPF weighs, and the one that method marks as chosen when none
        /// of the three is.
        /// </summary>
        private VersorgungsWegBetrieblicheAltersVorsorgeSER versorgungsWegBAV;

        /// <summary>
        /// Direktzusage path. getAusgewaehltenBAVWeg_UKDZ weighs it against the
        /// Unterstuetzungskasse path, and it wins when both are chosen.
        /// </summary>
        private VersorgungsWegBAVDirektzusageSER versorgungsWegBAVDirektzusage;

        /// <summary>
        /// Pensionsfonds path. In getAusgewaehltenBAVWeg_DVPKPF it ranks below Pensionskasse and
        /// above the general BAV path.
        /// </summary>
        private VersorgungsWegBAVPensionsfondsSER versorgungsWegBAVPensionsfonds;

        /// <summary>
        /// Pensionskasse path. It has top priority among the three alternatives in
        /// getAusgewaehltenBAVWeg_DVPKPF.
        /// </summary>
        private VersorgungsWegBAVPensionskasseSER versorgungsWegBAVPensionskasse;

        /// <summary>
        /// Unterstuetzungskasse path. getAusgewaehltenBAVWeg_UKDZ marks it as chosen when neither
        /// it nor Direktzusage is chosen.
        /// </summary>
        private VersorgungsWegBAVUnterstuetzungskasseSER versorgungsWegBAVUnterstuetzungskasse;

        /// <summary>
        /// Path handled as Rententyp RENTE_NACH_HGB. In NETTOAUFWAND mode its dynamic rate comes
        /// from the Basisrente path, capped at 0.05.
        /// </summary>
        private VersorgungswegKlassischeRenteSER versorgungswegKlassischeRente;

        /// <summary>
        /// Riester path. Its parameterized getter has no user-change check and no mode branch.
        /// Whether it is selected depends on the calculation mode, both in Kunde_DataChangedEvent
        /// and in the default selection.
        /// </summary>
        private VersorgungsWegRiesterSER versorgungsWegRiester;

        /// <summary>
        /// Each dirty flag starts true, so the first parameterized get computes the amounts. The
        /// getter clears its flag when it runs, and Kunde_DataChangedEvent sets all eight again.
        /// The flag is also cleared when the user has changed the contribution, so that path is not
        /// recomputed until the next customer data change. While a path is ignored its flag stays
        /// as it is.
        /// </summary>
        private bool versorgungsWegBasisrenteDirty = true;

        private bool versorgungsWegBAVDirektzusageDirty = true;

        private bool versorgungsWegBAVDirty = true;

        private bool versorgungsWegBAVPensionsfondsDirty = true;

        private bool versorgungsWegBAVPensionskasseDirty = true;

        private bool versorgungsWegBAVUnterstuetzungskasseDirty = true;

        private bool versorgungswegKlassischeRenteDirty = true;

        private bool versorgungsWegRiesterDirty = true;

        //Initiierung
        protected override void initSzenario()
        {
            // The base initialises first so that base scenario state exists before the paths are
            // built. At the end, the FenleBex evaluation table data is installed on the base.
            base.initSzenario();
            // New objects replace any earlier ones. None of them has the change handler yet;
            // addEvents or the individual setters register it.
            this.versorgungsWegBasisrente = new VersorgungsWegBasisrenteSER();
            this.versorgungswegKlassischeRente = new VersorgungswegKlassischeRenteSER();
            this.versorgungsWegBAV = new VersorgungsWegBetrieblicheAltersVorsorgeSER();
            this.versorgungsWegRiester = new VersorgungsWegRiesterSER();
            this.versorgungsWegBAVPensionskasse = new VersorgungsWegBAVPensionskasseSER();
            this.versorgungsWegBAVPensionsfonds = new VersorgungsWegBAVPensionsfondsSER();
            this.versorgungsWegBAVUnterstuetzungskasse = new VersorgungsWegBAVUnterstuetzungskasseSER();
            this.versorgungsWegBAVDirektzusage = new VersorgungsWegBAVDirektzusageSER();
            // The scenario's own wishes start fresh here. setEignungProdukt reads them only when
            // isUseSpecialAnlageWuensche is on.
            this.anlagewuensche = new BasicWuenscheUndZieleFenleBex();
            // Marks the general BAV path as the chosen alternative. getAusgewaehltenBAVWeg_DVPKPF
            // therefore returns BETRIEBLICHE_ALTERSVORSORGE until Pensionskasse or Pensionsfonds
            // is chosen.
            this.versorgungsWegBAV.setIstAusgewaehlt(true);
            // All eight paths start with Umsetzung true. getRentenProdukteAlle later overwrites
            // each one to match that path's isIgnore state.
            this.versorgungsWegBasisrente.setUmsetzung(true);
            this.versorgungswegKlassischeRente.setUmsetzung(true);
            this.versorgungsWegBAV.setUmsetzung(true);
            this.versorgungsWegRiester.setUmsetzung(true);
            this.versorgungsWegBAVPensionskasse.setUmsetzung(true);
            this.versorgungsWegBAVPensionsfonds.setUmsetzung(true);
            this.versorgungsWegBAVUnterstuetzungskasse.setUmsetzung(true);
            this.versorgungsWegBAVDirektzusage.setUmsetzung(true);
            // Replaces the base's evaluation table data with the FenleBex variant, after the paths
            // exist.
            base.setAuswertungTabellenData(new AuswertungTabellenDataFenleBex());
        }

        public override void deinitSzenario()
        {
            // The base tears down first, then all nine owned objects are dropped. After this,
            // removeEvents, addEvents, initKunde and every getter would dereference null, so
            // removeEvents has to run before this method.
            base.deinitSzenario();
            this.versorgungsWegBasisrente = null;
            this.versorgungswegKlassischeRente = null;
            this.versorgungsWegBAV = null;
            this.versorgungsWegRiester = null;
            this.versorgungsWegBAVPensionskasse = null;
            this.versorgungsWegBAVPensionsfonds = null;
            this.versorgungsWegBAVUnterstuetzungskasse = null;
            this.versorgungsWegBAVDirektzusage = null;
            this.anlagewuensche = null;
        }

        public override void removeEvents()
        {
            // Mirrors addEvents entry for entry. In .NET, two delegates over the same instance
            // method and target compare equal, so a new DataChanged over doDataChangedEvent
            // matches the one added there, as long as deregisterDataChangedEvent removes by
            // equality.
            base.removeEvents();
            AllgemeingueltigeEinstellungen.deregisterDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            this.versorgungsWegBasisrente.deregisterDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            this.versorgungswegKlassischeRente.deregisterDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            this.versorgungsWegBAV.deregisterDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            this.versorgungsWegRiester.deregisterDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            this.versorgungsWegBAVPensionskasse.deregisterDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            this.versorgungsWegBAVPensionsfonds.deregisterDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            this.versorgungsWegBAVUnterstuetzungskasse.deregisterDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            this.versorgungsWegBAVDirektzusage.deregisterDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            this.anlagewuensche.deregisterDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }

        public override void addEvents()
        {
            // Subscribes doDataChangedEvent to the general settings and to each of the nine owned
            // objects, so a change in any of them reaches this scenario. Because the fields are
            // dereferenced here, this has to follow initSzenario.
            base.addEvents();
            AllgemeingueltigeEinstellungen.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            this.versorgungsWegBasisrente.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            this.versorgungswegKlassischeRente.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            this.versorgungsWegBAV.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            this.versorgungsWegRiester.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            this.versorgungsWegBAVPensionskasse.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            this.versorgungsWegBAVPensionsfonds.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            this.versorgungsWegBAVUnterstuetzungskasse.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            this.versorgungsWegBAVDirektzusage.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            this.anlagewuensche.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }
        //Kunde verarbeiten
        public override void initKunde()
        {
            // After the base has processed the customer, the same getKunde object goes to all
            // eight paths and to the wishes. getKunde must be set before the parameterized getters
            // run, because they read the calculation mode and marital status from it.
            base.initKunde();
            this.versorgungsWegBasisrente.setKunde(this.getKunde());
            this.versorgungswegKlassischeRente.setKunde(this.getKunde());
            this.versorgungsWegBAV.setKunde(this.getKunde());
            this.versorgungsWegRiester.setKunde(this.getKunde());
            this.versorgungsWegBAVPensionskasse.setKunde(this.getKunde());
            this.versorgungsWegBAVPensionsfonds.setKunde(this.getKunde());
            this.versorgungsWegBAVUnterstuetzungskasse.setKunde(this.getKunde());
            this.versorgungsWegBAVDirektzusage.setKunde(this.getKunde());
            this.anlagewuensche.setKunde(this.getKunde());
        }

        /// <summary>
        /// Replaces the Basisrente path and registers the change handler on the new object. A null
        /// value is not possible, because registerDataChangedEvent is called on it at once. The
        /// dirty flag is left as it is, so the new object is recomputed only while that flag is
        /// set.
        /// </summary>
        public void setVersorgungsWegBasisrente(VersorgungsWegBasisrenteSER value)
        {
            this.versorgungsWegBasisrente = value;
            this.versorgungsWegBasisrente.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }

        /// <summary>
        /// Recomputes the Basisrente amount at most once per customer data change. When the path is
        /// not ignored and the flag is set, the flag is cleared first. Then, unless the user
        /// changed the contribution, getSparleistungBeginnJahr turns the four inputs into the
        /// start-year amount. An ignored path keeps its flag and is computed on the first call
        /// after it stops being ignored. The field is returned in every case.
        /// </summary>
        public VersorgungsWegBasisrenteSER getVersorgungsWegBasisrente(decimal gesamtErsparnisZuVersicherungsbeginn, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN <BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt)
        {
            if(!this.versorgungsWegBasisrente.isIgnore() && this.versorgungsWegBasisrenteDirty)
            {
                this.versorgungsWegBasisrenteDirty = false;
                if(!this.versorgungsWegBasisrente.isBeitragDurchUserGeaendert())
                {
                    decimal sparleistung = this.versorgungsWegBasisrente.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt);
					// Writes only when the amount differs, so an unchanged amount leaves the
					// object untouched. Unlike the BAV paths, this compares exact decimals without
					// rounding to two places.
					if(this.versorgungsWegBasisrente.getSparleistungAktuellesJahr() != sparleistung)
                    {
                        this.versorgungsWegBasisrente.setSparleistungAktuellesJahr(sparleistung);
                    }
                }
            }
            return this.versorgungsWegBasisrente;
        }

        /// <summary>
        /// Plain accessor that never recomputes. The VersorgungsWegBasisrente property uses it, so
        /// reading the property never refreshes the amounts.
        /// </summary>
        public VersorgungsWegBasisrenteSER getVersorgungsWegBasisrente()
        {
            return this.versorgungsWegBasisrente;
        }

        /// <summary>
        /// Same contract as setVersorgungsWegBasisrente: the value must not be null, the handler is
        /// registered on it, and the dirty flag is left unchanged.
        /// </summary>
        public void setVersorgungswegKlassischeRente(VersorgungswegKlassischeRenteSER value)
        {
            this.versorgungswegKlassischeRente = value;
            this.versorgungswegKlassischeRente.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }

        /// <summary>
        /// Uses the same dirty and ignore gate as the Basisrente getter. The written values depend
        /// on the customer's NettoaufwandBerechnung mode.
        /// </summary>
        public VersorgungswegKlassischeRenteSER getVersorgungswegKlassischeRente(decimal gesamtErsparnisZuVersicherungsbeginn, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN <BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt)
        {
            if(!this.versorgungswegKlassischeRente.isIgnore() && this.versorgungswegKlassischeRenteDirty)
            {
                this.versorgungswegKlassischeRenteDirty = false;
                if(!this.versorgungswegKlassischeRente.isBeitragDurchUserGeaendert())
                {
                    // In NETTOAUFWAND mode, setValues receives the amount together with a dynamic
                    // rate. In other modes only the amount is written, and the dynamic rate stays
                    // where Kunde_DataChangedEvent last left it.
                    if(this.getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.NETTOAUFWAND)
                    {
                        // The rate is the Basisrente's start-year dynamic capped by Math.Min at
                        // 0.05. For example, 0.03 stays 0.03 and 0.07 becomes 0.05. This path's
                        // own start-year dynamic is not used.
                        this.versorgungswegKlassischeRente.setValues(this.versorgungswegKlassischeRente.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), Math.Min(this.versorgungsWegBasisrente.getBeitragsDynamikBeginnJahr(), 0.05m), true);
                    }
                    else
                    {
                        // Written without comparing first, unlike in the Basisrente getter.
                        this.versorgungswegKlassischeRente.setSparleistungAktuellesJahr(this.versorgungswegKlassischeRente.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt));
                    }
                }
            }
            return this.versorgungswegKlassischeRente;
        }

        /// <summary>
        /// Plain accessor that never recomputes; the VersorgungswegKlassischeRente property relies
        /// on it.
        /// </summary>
        public VersorgungswegKlassischeRenteSER getVersorgungswegKlassischeRente()
        {
            return this.versorgungswegKlassischeRente;
        }

        /// <summary>
        /// Same contract as the other setters: the value must not be null, the handler is
        /// registered, and the dirty flag is untouched.
        /// </summary>
        public void setVersorgungsWegBetrieblicheAltersVorsorge(VersorgungsWegBetrieblicheAltersVorsorgeSER value)
        {
            this.versorgungsWegBAV = value;
            this.versorgungsWegBAV.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }

        /// <summary>
        /// Same gate as the other getters, then branches on calculation mode and marital status. In
        /// NETTOAUFWAND mode the amounts go in through setValues. In other modes the amount is
        /// rounded and written only if it changed, and the PA amount depends on an application
        /// setting.
        /// </summary>
        public VersorgungsWegBetrieblicheAltersVorsorgeSER getVersorgungsWegBetrieblicheAltersVorsorge(decimal gesamtErsparnisZuVersicherungsbeginn, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN <BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt)
        {
            if(!this.versorgungsWegBAV.isIgnore() && this.versorgungsWegBAVDirty)
            {
                this.versorgungsWegBAVDirty = false;
                if(!this.versorgungsWegBAV.isBeitragDurchUserGeaendert())
                {
                    // In NETTOAUFWAND mode the Basisrente's start-year dynamic is passed on
                    // uncapped, whereas the KlassischeRente path caps it at 0.05.
                    if(this.getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.NETTOAUFWAND)
                    {
                        // Married customers get a second amount from getSparleistungBeginnJahrPA,
                        // and the Basisrente rate is passed twice, once for each amount. Unmarried
                        // customers go through the three-argument form with true.
                        if(this.getKunde().isVerheiratet())
                        {
                            this.versorgungsWegBAV.setValues(this.versorgungsWegBAV.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), this.versorgungsWegBAV.getSparleistungBeginnJahrPA(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), this.versorgungsWegBasisrente.getBeitragsDynamikBeginnJahr(), this.versorgungsWegBasisrente.getBeitragsDynamikBeginnJahr());
                        }
                        else
                        {
                            this.versorgungsWegBAV.setValues(this.versorgungsWegBAV.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), this.versorgungsWegBasisrente.getBeitragsDynamikBeginnJahr(), true);
                        }
                    }
                    else
                    {
                        // Both the new amount and the current amount are rounded to two places
                        // before they are compared, so differences below the second decimal do not
                        // cause a write.
                        decimal sparleistung = MathUtilsJN.round(this.versorgungsWegBAV.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), 2);
                        decimal differenz = Math.Abs(MathUtilsJN.round(this.versorgungsWegBAV.getSparleistungAktuellesJahr(), 2)  - sparleistung);
                        // With both values at two places, the difference is zero or a whole number
                        // of cents. For example, 100.01 against 100.00 differs by 0.01, which
                        // exceeds 0.005, so 100.01 is written; 100.01 against 100.01 differs by 0
                        // and the current value stays.
                        if(differenz > 0.005m)
                        {
                            this.versorgungsWegBAV.setSparleistungAktuellesJahr(sparleistung);
                        }
                        // For married customers the application setting isHatBAVEheGattenBeratung
                        // decides the PA amount: when it is on, the PA start-year amount is
                        // written, and when it is off, the amount is set to 0. For unmarried
                        // customers the PA amount is not touched here.
                        if(this.getKunde().isVerheiratet())
                        {
                            if (Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().isHatBAVEheGattenBeratung())
                            {
                                // On this path the PA amount is rounded to two places and written
                                // without a difference check.
                                this.versorgungsWegBAV.setSparleistungAktuellesJahrPA(MathUtilsJN.round(this.versorgungsWegBAV.getSparleistungBeginnJahrPA(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), 2));
                            }
                            else
                            {
                                this.versorgungsWegBAV.setSparleistungAktuellesJahrPA(0.0m);
                            }
                        }
                    }
                }
            }
            return this.versorgungsWegBAV;
        }

        /// <summary>
        /// Plain accessor that never recomputes; the VersorgungsWegBetrieblicheAltersVorsorge
        /// property uses it.
        /// </summary>
        public VersorgungsWegBetrieblicheAltersVorsorgeSER getVersorgungsWegBetrieblicheAltersVorsorge()
        {
            return this.versorgungsWegBAV;
        }

        /// <summary>
        /// Same setter contract: the value must not be null, the handler is registered, and the
        /// dirty flag is untouched.
        /// </summary>
        public void setVersorgungsWegRiester(VersorgungsWegRiesterSER value)
        {
            this.versorgungsWegRiester = value;
            this.versorgungsWegRiester.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }

        /// <summary>
        /// When the path is not ignored and is dirty, this only clears the flag and calls
        /// getSparleistungBeginnJahr with the four inputs. Nothing is written back here, whatever
        /// the user changed and whatever the mode.
        /// </summary>
        public VersorgungsWegRiesterSER getVersorgungsWegRiester(decimal gesamtErsparnisZuVersicherungsbeginn, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN <BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt)
        {
            if(!this.versorgungsWegRiester.isIgnore() && this.versorgungsWegRiesterDirty)
            {
                this.versorgungsWegRiesterDirty = false;
                this.versorgungsWegRiester.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt);
            }
            return this.versorgungsWegRiester;
        }

        public VersorgungsWegRiesterSER getVersorgungsWegRiester()
        {
            return this.versorgungsWegRiester;
        }

        /// <summary>
        /// Same setter contract as the other paths.
        /// </summary>
        public void setVersorgungsWegBAVPensionskasse(VersorgungsWegBAVPensionskasseSER value)
        {
            this.versorgungsWegBAVPensionskasse = value;
            this.versorgungsWegBAVPensionskasse.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }

        /// <summary>
        /// Follows the BAV getter step by step, including the two-place rounding and the 0.005
        /// threshold on the main amount. In the married branch, the PA amount from
        /// getSparleistungBeginnJahrPA is written as returned, without rounding.
        /// </summary>
        public VersorgungsWegBAVPensionskasseSER getVersorgungsWegBAVPensionskasse(decimal gesamtErsparnisZuVersicherungsbeginn, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN <BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt)
        {
            if(!this.versorgungsWegBAVPensionskasse.isIgnore() && this.versorgungsWegBAVPensionskasseDirty)
            {
                this.versorgungsWegBAVPensionskasseDirty = false;
                if(!this.versorgungsWegBAVPensionskasse.isBeitragDurchUserGeaendert())
                {
                    if(this.getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.NETTOAUFWAND)
                    {
                        if(this.getKunde().isVerheiratet())
                        {
                            this.versorgungsWegBAVPensionskasse.setValues(this.versorgungsWegBAVPensionskasse.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), this.versorgungsWegBAVPensionskasse.getSparleistungBeginnJahrPA(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), this.versorgungsWegBasisrente.getBeitragsDynamikBeginnJahr(), this.versorgungsWegBasisrente.getBeitragsDynamikBeginnJahr());
                        }
                        else
                        {
                            this.versorgungsWegBAVPensionskasse.setValues(this.versorgungsWegBAVPensionskasse.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), this.versorgungsWegBasisrente.getBeitragsDynamikBeginnJahr(), true);
                        }
                    }
                    else
                    {
                        decimal sparleistung = MathUtilsJN.round(this.versorgungsWegBAVPensionskasse.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), 2);
                        decimal differenz = Math.Abs(MathUtilsJN.round(this.versorgungsWegBAVPensionskasse.getSparleistungAktuellesJahr() , 2) - sparleistung);
                        if(differenz >0.005m)
                        {
                            this.versorgungsWegBAVPensionskasse.setSparleistungAktuellesJahr(sparleistung);
                        }
                        if(this.getKunde().isVerheiratet())
                        {
                            if (Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().isHatBAVEheGattenBeratung())
                            {
                                this.versorgungsWegBAVPensionskasse.setSparleistungAktuellesJahrPA(this.versorgungsWegBAVPensionskasse.getSparleistungBeginnJahrPA(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt));
                            }
                            else
                            {
                                this.versorgungsWegBAVPensionskasse.setSparleistungAktuellesJahrPA(0.0m);
                            }
                        }
                    }
                }
            }
            return this.versorgungsWegBAVPensionskasse;
        }

        public VersorgungsWegBAVPensionskasseSER getVersorgungsWegBAVPensionskasse()
        {
            return this.versorgungsWegBAVPensionskasse;
        }

        /// <summary>
        /// Same setter contract as the other paths.
        /// </summary>
        public void setVersorgungsWegBAVPensionsfonds(VersorgungsWegBAVPensionsfondsSER value)
        {
            this.versorgungsWegBAVPensionsfonds = value;
            this.versorgungsWegBAVPensionsfonds.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }

        /// <summary>
        /// Same logic as the Pensionskasse getter. The dynamic rate in NETTOAUFWAND mode again
        /// comes from the Basisrente, and the PA amount is written unrounded.
        /// </summary>
        public VersorgungsWegBAVPensionsfondsSER getVersorgungsWegBAVPensionsfonds(decimal gesamtErsparnisZuVersicherungsbeginn, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN <BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt)
        {
            if(!this.versorgungsWegBAVPensionsfonds.isIgnore() && this.versorgungsWegBAVPensionsfondsDirty)
            {
                this.versorgungsWegBAVPensionsfondsDirty = false;
                if(!this.versorgungsWegBAVPensionsfonds.isBeitragDurchUserGeaendert())
                {
                    if(this.getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.NETTOAUFWAND)
                    {
                        if(this.getKunde().isVerheiratet())
                        {
                            this.versorgungsWegBAVPensionsfonds.setValues(this.versorgungsWegBAVPensionsfonds.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), this.versorgungsWegBAVPensionsfonds.getSparleistungBeginnJahrPA(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), this.versorgungsWegBasisrente.getBeitragsDynamikBeginnJahr(), this.versorgungsWegBasisrente.getBeitragsDynamikBeginnJahr());
                        }
                        else
                        {
                            this.versorgungsWegBAVPensionsfonds.setValues(this.versorgungsWegBAVPensionsfonds.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), this.versorgungsWegBasisrente.getBeitragsDynamikBeginnJahr(), true);
                        }
                    }
                    else
                    {
                        decimal sparleistung = MathUtilsJN.round(this.versorgungsWegBAVPensionsfonds.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), 2);
                        decimal differenz = Math.Abs(MathUtilsJN.round(this.versorgungsWegBAVPensionsfonds.getSparleistungAktuellesJahr(), 2) - sparleistung);
                        if(differenz > 0.005m)
                        {
                            this.versorgungsWegBAVPensionsfonds.setSparleistungAktuellesJahr(sparleistung);
                        }
                        if(this.getKunde().isVerheiratet())
                        {
                            if (Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().isHatBAVEheGattenBeratung())
                            {
                                this.versorgungsWegBAVPensionsfonds.setSparleistungAktuellesJahrPA(this.versorgungsWegBAVPensionsfonds.getSparleistungBeginnJahrPA(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt));
                            }
                            else
                            {
                                this.versorgungsWegBAVPensionsfonds.setSparleistungAktuellesJahrPA(0.0m);
                            }
                        }
                    }
                }
            }
            return this.versorgungsWegBAVPensionsfonds;
        }

        public VersorgungsWegBAVPensionsfondsSER getVersorgungsWegBAVPensionsfonds()
        {
            return this.versorgungsWegBAVPensionsfonds;
        }

        /// <summary>
        /// Same setter contract as the other paths.
        /// </summary>
        public void setVersorgungsWegBAVUnterstuetzungskasse(VersorgungsWegBAVUnterstuetzungskasseSER value)
        {
            this.versorgungsWegBAVUnterstuetzungskasse = value;
            this.versorgungsWegBAVUnterstuetzungskasse.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }

        /// <summary>
        /// Same logic as the Pensionskasse getter, applied to the Unterstuetzungskasse path. The
        /// path reaches the list from getRentenProdukteAlle only when it is both chosen and not
        /// ignored.
        /// </summary>
        public VersorgungsWegBAVUnterstuetzungskasseSER getVersorgungsWegBAVUnterstuetzungskasse(decimal gesamtErsparnisZuVersicherungsbeginn, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN <BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt)
        {
            if(!this.versorgungsWegBAVUnterstuetzungskasse.isIgnore() && this.versorgungsWegBAVUnterstuetzungskasseDirty)
            {
                this.versorgungsWegBAVUnterstuetzungskasseDirty = false;
                if(!this.versorgungsWegBAVUnterstuetzungskasse.isBeitragDurchUserGeaendert())
                {
                    if(this.getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.NETTOAUFWAND)
                    {
                        if(this.getKunde().isVerheiratet())
                        {
                            this.versorgungsWegBAVUnterstuetzungskasse.setValues(this.versorgungsWegBAVUnterstuetzungskasse.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), this.versorgungsWegBAVUnterstuetzungskasse.getSparleistungBeginnJahrPA(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), this.versorgungsWegBasisrente.getBeitragsDynamikBeginnJahr(), this.versorgungsWegBasisrente.getBeitragsDynamikBeginnJahr());
                        }
                        else
                        {
                            this.versorgungsWegBAVUnterstuetzungskasse.setValues(this.versorgungsWegBAVUnterstuetzungskasse.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), this.versorgungsWegBasisrente.getBeitragsDynamikBeginnJahr(), true);
                        }
                    }
                    else
                    {
                        decimal sparleistung = MathUtilsJN.round(this.versorgungsWegBAVUnterstuetzungskasse.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), 2);
                        decimal differenz = Math.Abs(MathUtilsJN.round(this.versorgungsWegBAVUnterstuetzungskasse.getSparleistungAktuellesJahr(), 2) - sparleistung);
                        if(differenz > 0.005m)
                        {
                            this.versorgungsWegBAVUnterstuetzungskasse.setSparleistungAktuellesJahr(sparleistung);
                        }
                        if(this.getKunde().isVerheiratet())
                        {
                            if (Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().isHatBAVEheGattenBeratung())
                            {
                                this.versorgungsWegBAVUnterstuetzungskasse.setSparleistungAktuellesJahrPA(this.versorgungsWegBAVUnterstuetzungskasse.getSparleistungBeginnJahrPA(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt));
                            }
                            else
                            {
                                this.versorgungsWegBAVUnterstuetzungskasse.setSparleistungAktuellesJahrPA(0.0m);
                            }
                        }
                    }
                }
            }
            return this.versorgungsWegBAVUnterstuetzungskasse;
        }

        public VersorgungsWegBAVUnterstuetzungskasseSER getVersorgungsWegBAVUnterstuetzungskasse()
        {
            return this.versorgungsWegBAVUnterstuetzungskasse;
        }

        /// <summary>
        /// Same setter contract as the other paths.
        /// </summary>
        public void setVersorgungsWegBAVDirektzusage(VersorgungsWegBAVDirektzusageSER value)
        {
            this.versorgungsWegBAVDirektzusage = value;
            this.versorgungsWegBAVDirektzusage.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }

        /// <summary>
        /// Same logic as the Pensionskasse getter, applied to the Direktzusage path, with the main
        /// amount rounded and threshold-checked and the PA amount written unrounded.
        /// </summary>
        public VersorgungsWegBAVDirektzusageSER getVersorgungsWegBAVDirektzusage(decimal gesamtErsparnisZuVersicherungsbeginn, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN <BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt)
        {
            if (!this.versorgungsWegBAVDirektzusage.isIgnore() && this.versorgungsWegBAVDirektzusageDirty)
            {
                this.versorgungsWegBAVDirektzusageDirty = false;
                if (!this.versorgungsWegBAVDirektzusage.isBeitragDurchUserGeaendert())
                {
                    if (this.getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.NETTOAUFWAND)
                    {
                        if (this.getKunde().isVerheiratet())
                        {
                            this.versorgungsWegBAVDirektzusage.setValues(this.versorgungsWegBAVDirektzusage.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), this.versorgungsWegBAVDirektzusage.getSparleistungBeginnJahrPA(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), this.versorgungsWegBasisrente.getBeitragsDynamikBeginnJahr(), this.versorgungsWegBasisrente.getBeitragsDynamikBeginnJahr());
                        }
                        else
                        {
                            this.versorgungsWegBAVDirektzusage.setValues(this.versorgungsWegBAVDirektzusage.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), this.versorgungsWegBasisrente.getBeitragsDynamikBeginnJahr(), true);
                        }
                    }
                    else
                    {
                        decimal sparleistung = MathUtilsJN.round(this.versorgungsWegBAVDirektzusage.getSparleistungBeginnJahr(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), 2);
                        decimal differenz = Math.Abs(MathUtilsJN.round(this.versorgungsWegBAVDirektzusage.getSparleistungAktuellesJahr(), 2) - sparleistung);
                        if (differenz > 0.005m)
                        {
                            this.versorgungsWegBAVDirektzusage.setSparleistungAktuellesJahr(sparleistung);
                        }
                        if(this.getKunde().isVerheiratet())
                        {
                            if (Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().isHatBAVEheGattenBeratung())
                            {
                                this.versorgungsWegBAVDirektzusage.setSparleistungAktuellesJahrPA(this.versorgungsWegBAVDirektzusage.getSparleistungBeginnJahrPA(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt));
                            }
                            else
                            {
                                this.versorgungsWegBAVDirektzusage.setSparleistungAktuellesJahrPA(0.0m);
                            }
                        }
                    }
                }
            }
            return this.versorgungsWegBAVDirektzusage;
        }

        public VersorgungsWegBAVDirektzusageSER getVersorgungsWegBAVDirektzusage()
        {
            return this.versorgungsWegBAVDirektzusage;
        }

        /// <summary>
        /// Replaces the scenario's own wishes and registers the handler. The value must not be
        /// null. setEignungProdukt reads this object only when isUseSpecialAnlageWuensche is on.
        /// </summary>
        public void setAnlagewuenscheFenleBex(BasicWuenscheUndZieleFenleBex value)
        {
            this.anlagewuensche = value;
            this.anlagewuensche.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }

        public BasicWuenscheUndZieleFenleBex getAnlagewuenscheFenleBex()
        {
            return this.anlagewuensche;
        }

        /// <summary>
        /// Writing true asks the next getRentenProdukteAlle call to apply the default selections
        /// again.
        /// </summary>
        public void setSelektionSetzen(bool value)
        {
            this.selektionSetzen = value;
        }

        public bool getSelektionSetzen()
        {
            return this.selektionSetzen;
        }

        /// <summary>
        /// Reacts to customer data changes by adjusting selections and dynamic rates for the
        /// calculation mode, then marks every path for recomputation.
        /// </summary>
        public override void Kunde_DataChangedEvent()
        {
            // Returns before the base handler too, so while getRentenProdukteAlle runs, neither
            // the base nor this class reacts and the dirty flags keep their values.
            if (this.suspendDataChangeEvent)
            {
                return;
            }
            base.Kunde_DataChangedEvent();
            // In NETTOAUFWAND mode, every customer change forces Basisrente to selected and chosen
            // and Riester to unselected and not chosen. Any user choice for these two is
            // overwritten each time.
            if (this.getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.NETTOAUFWAND)
            {
                this.versorgungsWegBasisrente.setSelektiert(true);
                this.versorgungsWegRiester.setSelektiert(false);

                this.versorgungsWegBasisrente.setIstAusgewaehlt(true);
                this.versorgungsWegRiester.setIstAusgewaehlt(false);
            }
            else
            {
                // In other modes this acts only once per mode switch. The changed flag is cleared
                // first, then the dynamic rates of Basisrente and KlassischeRente, and both rates
                // of each of the five BAV paths, are set to 0, and Riester is selected and chosen.
                // Later changes in the same mode leave all of this as the user set it.
                if (this.getKunde().getBerechnungsparameter().getNettoaufwand().isNettoaufwandBerechnungChanged())
                {
                    this.getKunde().getBerechnungsparameter().getNettoaufwand().setNettoaufwandBerechnungChanged(false);
                    this.versorgungsWegBasisrente.setBeitragsDynamik(0.0m);
                    this.versorgungsWegBAV.setBeitragsDynamik(0.0m);
                    this.versorgungsWegBAV.setBeitragsDynamikPA(0.0m);
                    this.versorgungsWegBAVPensionskasse.setBeitragsDynamik(0.0m);
                    this.versorgungsWegBAVPensionskasse.setBeitragsDynamikPA(0.0m);
                    this.versorgungsWegBAVPensionsfonds.setBeitragsDynamik(0.0m);
                    this.versorgungsWegBAVPensionsfonds.setBeitragsDynamikPA(0.0m);
                    this.versorgungsWegBAVUnterstuetzungskasse.setBeitragsDynamik(0.0m);
                    this.versorgungsWegBAVUnterstuetzungskasse.setBeitragsDynamikPA(0.0m);
                    this.versorgungsWegBAVDirektzusage.setBeitragsDynamik(0.0m);
                    this.versorgungsWegBAVDirektzusage.setBeitragsDynamikPA(0.0m);
                    this.versorgungswegKlassischeRente.setBeitragsDynamik(0.0m);
                    this.versorgungsWegRiester.setSelektiert(true);
                    this.versorgungsWegRiester.setIstAusgewaehlt(true);
                }
            }

            // Runs in both modes, so any customer data change makes every path recompute on its
            // next parameterized get.
            this.versorgungsWegBasisrenteDirty = true;
            this.versorgungswegKlassischeRenteDirty = true;
            this.versorgungsWegBAVDirty = true;
            this.versorgungsWegRiesterDirty = true;
            this.versorgungsWegBAVPensionskasseDirty = true;
            this.versorgungsWegBAVPensionsfondsDirty = true;
            this.versorgungsWegBAVUnterstuetzungskasseDirty = true;
            this.versorgungsWegBAVDirektzusageDirty = true;
        }

        //Versorgungswege verarbeiten
        
        public IListJN<VersorgungswegRente> getRentenProdukteAlle(decimal gesamtErsparnisZuVersicherungsbeginn, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN <BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt)
        {
            // Blocks Kunde_DataChangedEvent for the whole build, so the selection and Umsetzung
            // writes below cannot reset state or set dirty flags again halfway through.
            this.suspendDataChangeEvent = true;
            IListJN<VersorgungswegRente> versorungswege = new ListJN<VersorgungswegRente>();

            // Resolving the BAV alternative first also marks the general BAV path as chosen when
            // none of the three is, before the defaults below are applied.
            Rententyp bavWeg = this.getAusgewaehltenBAVWeg_DVPKPF();
            // The default selection runs once. Basisrente and KlassischeRente are selected,
            // Riester only outside NETTOAUFWAND mode, and the chosen BAV alternative as well.
            // Unterstuetzungskasse and Direktzusage are not selected here.
            if (this.selektionSetzen)
            {
                this.versorgungsWegBasisrente.setSelektiert(true);
                if (this.getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.NETTOAUFWAND)
                {
                    this.versorgungsWegRiester.setSelektiert(false);
                }
                else
                {
                    this.versorgungsWegRiester.setSelektiert(true);
                }
                this.versorgungswegKlassischeRente.setSelektiert(true);
                // The switch covers only the three values getAusgewaehltenBAVWeg_DVPKPF can
                // return. For example, with Pensionsfonds chosen, bavWeg is BAV_PENSIONSFONDS and
                // only that path is selected.
                switch (bavWeg)
                {
                    case Rententyp.BETRIEBLICHE_ALTERSVORSORGE:
                        this.versorgungsWegBAV.setSelektiert(true);
                        break;
                    case Rententyp.BAV_PENSIONSFONDS:
                        this.versorgungsWegBAVPensionsfonds.setSelektiert(true);
                        break;
                    case Rententyp.BAV_PENSIONSKASSE:
                        this.versorgungsWegBAVPensionskasse.setSelektiert(true);
                        break;
                }
                this.selektionSetzen = false;
            }
            // Each path is handled in a fixed order. When it is not ignored, its suitability is
            // set and Umsetzung becomes true; otherwise Umsetzung becomes false. Then the path is
            // added to the list. Basisrente, Riester and KlassischeRente need only to be not
            // ignored; the five BAV paths must also be chosen.
            if (!this.versorgungsWegBasisrente.isIgnore())
            {
                this.setEignungProdukt(this.versorgungsWegBasisrente);
                this.versorgungsWegBasisrente.setUmsetzung(true);
            }
            else
            {
                this.versorgungsWegBasisrente.setUmsetzung(false);
            }
            // Adding goes through the parameterized getter, so a dirty path gets its amounts
            // recomputed while the list is built.
            if (!this.versorgungsWegBasisrente.isIgnore())
            {
                versorungswege.add(this.getVersorgungsWegBasisrente(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt));
            }
            if (!this.versorgungsWegBAV.isIgnore())
            {
                this.setEignungProdukt(this.versorgungsWegBAV);
                this.versorgungsWegBAV.setUmsetzung(true);
            }
            else
            {
                this.versorgungsWegBAV.setUmsetzung(false);
            }
            // A BAV path enters the list only if it is both chosen and not ignored. Several of the
            // five can be added together when several are chosen.
            if (this.versorgungsWegBAV.isAusgewaehlt() && !this.versorgungsWegBAV.isIgnore())
            {
                versorungswege.add(this.getVersorgungsWegBetrieblicheAltersVorsorge(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt));
            }
            if (!this.versorgungsWegBAVPensionskasse.isIgnore())
            {
                this.setEignungProdukt(this.versorgungsWegBAVPensionskasse);
                this.versorgungsWegBAVPensionskasse.setUmsetzung(true);
            }
            else
            {
                this.versorgungsWegBAVPensionskasse.setUmsetzung(false);
            }
            if (this.versorgungsWegBAVPensionskasse.isAusgewaehlt() && !this.versorgungsWegBAVPensionskasse.isIgnore())
            {
                versorungswege.add(this.getVersorgungsWegBAVPensionskasse(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt));
            }
            if (!this.versorgungsWegBAVPensionsfonds.isIgnore())
            {
                this.setEignungProdukt(this.versorgungsWegBAVPensionsfonds);
                this.versorgungsWegBAVPensionsfonds.setUmsetzung(true);
            }
            else
            {
                this.versorgungsWegBAVPensionsfonds.setUmsetzung(false);
            }
            if (this.versorgungsWegBAVPensionsfonds.isAusgewaehlt() && !this.versorgungsWegBAVPensionsfonds.isIgnore())
            {
                versorungswege.add(this.getVersorgungsWegBAVPensionsfonds(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt));
            }
            if (!this.versorgungsWegBAVUnterstuetzungskasse.isIgnore())
            {
                this.setEignungProdukt(this.versorgungsWegBAVUnterstuetzungskasse);
                this.versorgungsWegBAVUnterstuetzungskasse.setUmsetzung(true);
            }
            else
            {
                this.versorgungsWegBAVUnterstuetzungskasse.setUmsetzung(false);
            }
            if (this.versorgungsWegBAVUnterstuetzungskasse.isAusgewaehlt() && !this.versorgungsWegBAVUnterstuetzungskasse.isIgnore())
            {
                versorungswege.add(this.getVersorgungsWegBAVUnterstuetzungskasse(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt));
            }
            if (!this.versorgungsWegBAVDirektzusage.isIgnore())
            {
                this.setEignungProdukt(this.versorgungsWegBAVDirektzusage);
                this.versorgungsWegBAVDirektzusage.setUmsetzung(true);
            }
            else
            {
                this.versorgungsWegBAVDirektzusage.setUmsetzung(false);
            }
            if (this.versorgungsWegBAVDirektzusage.isAusgewaehlt() && !this.versorgungsWegBAVDirektzusage.isIgnore())
            {
                versorungswege.add(this.getVersorgungsWegBAVDirektzusage(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt));
            }
            // Riester is placed after all five BAV paths. This order later becomes the rank in
            // getRentenprodukteAsList.
            if (!this.versorgungsWegRiester.isIgnore())
            {
                this.setEignungProdukt(this.versorgungsWegRiester);
                this.versorgungsWegRiester.setUmsetzung(true);
            }
            else
            {
                this.versorgungsWegRiester.setUmsetzung(false);
            }
            if (!this.versorgungsWegRiester.isIgnore())
            {
                versorungswege.add(this.getVersorgungsWegRiester(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt));
            }
            if (!this.versorgungswegKlassischeRente.isIgnore())
            {
                this.setEignungProdukt(this.versorgungswegKlassischeRente);
                this.versorgungswegKlassischeRente.setUmsetzung(true);
            }
            else
            {
                this.versorgungswegKlassischeRente.setUmsetzung(false);
            }
            // KlassischeRente is always added last, when it is not ignored.
            if (!this.versorgungswegKlassischeRente.isIgnore())
            {
                versorungswege.add(this.getVersorgungswegKlassischeRente(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt));
            }
            // Cleared before returning, so customer changes after the build are handled again.
            this.suspendDataChangeEvent = false;
            return versorungswege;
        }

        /// <summary>
        /// Builds the full list, filters it again on isIgnore after all getters have run, and
        /// assigns ranks in list order.
        /// </summary>
        public IListJN<VersorgungswegRente> getRentenprodukteAsList(decimal gesamtErsparnisZuVersicherungsbeginn, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN <BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt)
        {
            IListJN<VersorgungswegRente> rentenList = new ListJN<VersorgungswegRente>();

            IListJN<VersorgungswegRente> rentenProdukteAlle = this.getRentenProdukteAlle(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt);
            foreach(VersorgungswegRente rente in rentenProdukteAlle)
            {
                if(!rente.isIgnore())
                {
                    rentenList.add(rente);
                }
            }

            // The rank is the 1-based position. For example, with Basisrente ignored and BAV,
            // Riester and KlassischeRente in the list, BAV gets 1, Riester 2 and KlassischeRente
            // 3.
            for(int i = 0; i < rentenList.size(); i++)
            {
                rentenList.get(i).setRang(i + 1);
            }
            return rentenList;
        }

        /// <summary>
        /// Looks up a single path by type and recomputes it if it is dirty. Unlike the list build,
        /// this does not check whether the path is chosen or set its suitability. Any Rententyp
        /// other than the eight handled cases returns null.
        /// </summary>
        public VersorgungswegRente getVersorgungsweg(Rententyp rententyp, decimal gesamtErsparnisZuVersicherungsbeginn, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, IListJN <BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt)
        {
            switch(rententyp)
            {
                case Rententyp.BASISRENTE:
                    return this.getVersorgungsWegBasisrente(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt);
                case Rententyp.BETRIEBLICHE_ALTERSVORSORGE:
                    return this.getVersorgungsWegBetrieblicheAltersVorsorge(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt);
                case Rententyp.BAV_PENSIONSKASSE:
                    return this.getVersorgungsWegBAVPensionskasse(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt);
                case Rententyp.BAV_PENSIONSFONDS:
                    return this.getVersorgungsWegBAVPensionsfonds(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt);
                case Rententyp.BAV_UNTERSTUETZUNGSKASSE:
                    return this.getVersorgungsWegBAVUnterstuetzungskasse(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt);
                case Rententyp.BAV_DIREKTZUSAGE:
                    return this.getVersorgungsWegBAVDirektzusage(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt);
                case Rententyp.RENTE_NACH_HGB:
                    return this.getVersorgungswegKlassischeRente(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt);
                case Rententyp.RIESTERRENTE:
                    return this.getVersorgungsWegRiester(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt);
            }
            return null;
        }

        /// <summary>
        /// Sets a product's suitability from the matching wish. The source is this scenario's own
        /// FenleBex wishes when the user setting isUseSpecialAnlageWuensche is on, and the client
        /// scenario's wishes otherwise.
        /// </summary>
        public void setEignungProdukt(VersorgungswegRente rente)
        {
            // The user setting is read again on each call. A Rententyp outside the cases below
            // leaves the product's suitability unchanged.
            switch(rente.getRententyp())
            {
                case Rententyp.BASISRENTE:
                    // A switch on a bool with true and false cases covers both values. The true
                    // branch reads the anlagewuensche field, so it needs initSzenario to have run
                    // and deinitSzenario not yet.
                    switch (UserConfigManager.getInstance().getCustomSettings().isUseSpecialAnlageWuensche())
                    {
                        case true:
                            rente.setEignung(anlagewuensche.getBasisrente());
                            break;
                        case false:
                            rente.setEignung(this.getKunde().getSzenario().getAnlagewuensche().getBasisrente());
                            break;
                    }
                    break;
                // All five BAV variants share one occupational wish, so they always get the same
                // suitability.
                case Rententyp.BETRIEBLICHE_ALTERSVORSORGE:
                case Rententyp.BAV_PENSIONSKASSE:
                case Rententyp.BAV_PENSIONSFONDS:
                case Rententyp.BAV_UNTERSTUETZUNGSKASSE:
                case Rententyp.BAV_DIREKTZUSAGE:
                    {
                        switch (UserConfigManager.getInstance().getCustomSettings().isUseSpecialAnlageWuensche())
                        {
                            case true:
                                rente.setEignung(anlagewuensche.getBetrieblichAlterversorgung());
                                break;
                            case false:
                                rente.setEignung(this.getKunde().getSzenario().getAnlagewuensche().getBetrieblichAlterversorgung());
                                break;
                        }
                        break;
                    }
                // RENTE_NACH_HGB takes its suitability from the private-provision wish.
                case Rententyp.RENTE_NACH_HGB:
                    switch (UserConfigManager.getInstance().getCustomSettings().isUseSpecialAnlageWuensche())
                    {
                        case true:
                            rente.setEignung(anlagewuensche.getPrivateVersorgung());
                            break;
                        case false:
                            rente.setEignung(this.getKunde().getSzenario().getAnlagewuensche().getPrivateVersorgung());
                            break;
                    }
                    break;
                // Riester has a wish of its own, from either source.
                case Rententyp.RIESTERRENTE:
                    switch (UserConfigManager.getInstance().getCustomSettings().isUseSpecialAnlageWuensche())
                    {
                        case true:
                            rente.setEignung(anlagewuensche.getRiesterRente());
                            break;
                        case false:
                            rente.setEignung(this.getKunde().getSzenario().getAnlagewuensche().getRiesterRente());
                            break;
                    }
                    break;
            }
        }
        
        /// <summary>
        /// Resolves which of three alternatives is chosen: general BAV, Pensionskasse or
        /// Pensionsfonds. Calling it can change state.
        /// </summary>
        public Rententyp getAusgewaehltenBAVWeg_DVPKPF()
        {
            // If none of the three is chosen, the general BAV path is marked as chosen. Callers
            // therefore always get a definite type back, and the object changes as a side effect.
            if(!this.versorgungsWegBAV.isAusgewaehlt() && !this.versorgungsWegBAVPensionskasse.isAusgewaehlt() && !this.versorgungsWegBAVPensionsfonds.isAusgewaehlt())
            {
                this.versorgungsWegBAV.setIstAusgewaehlt(true);
            }

            // Pensionskasse wins over Pensionsfonds, which wins over general BAV. For example,
            // with BAV and Pensionsfonds both chosen, the result is BAV_PENSIONSFONDS.
            // Unterstuetzungskasse and Direktzusage are not considered here.
            if(this.versorgungsWegBAVPensionskasse.isAusgewaehlt())
            {
                return Rententyp.BAV_PENSIONSKASSE;
            }
            else if(this.versorgungsWegBAVPensionsfonds.isAusgewaehlt())
            {
                return Rententyp.BAV_PENSIONSFONDS;
            }
            return Rententyp.BETRIEBLICHE_ALTERSVORSORGE;
        }

        /// <summary>
        /// Same scheme for the second pair. If neither is chosen, Unterstuetzungskasse is marked as
        /// chosen; Direktzusage wins when both are.
        /// </summary>
        public Rententyp getAusgewaehltenBAVWeg_UKDZ()
        {
            if(!this.versorgungsWegBAVUnterstuetzungskasse.isAusgewaehlt() && !this.versorgungsWegBAVDirektzusage.isAusgewaehlt())
            {
                this.versorgungsWegBAVUnterstuetzungskasse.setIstAusgewaehlt(true);
            }

            if(this.versorgungsWegBAVDirektzusage.isAusgewaehlt())
            {
                return Rententyp.BAV_DIREKTZUSAGE;
            }
            return Rententyp.BAV_UNTERSTUETZUNGSKASSE;
        }

        /// <summary>
        /// Maps the resolved type back to its object by comparing against each path's own
        /// getRententyp. If none matches, it returns null. The call also carries the
        /// default-marking side effect of getAusgewaehltenBAVWeg_DVPKPF.
        /// </summary>
        public VersorgungswegRente getAusgewaehltenVersorgungsWeg_DVPKPF()
        {
            Rententyp rententypAusgewaehlt = this.getAusgewaehltenBAVWeg_DVPKPF();
            if(rententypAusgewaehlt == this.versorgungsWegBAV.getRententyp())
            {
                return this.versorgungsWegBAV;
            }
            else if(rententypAusgewaehlt == this.versorgungsWegBAVPensionskasse.getRententyp())
            {
                return this.versorgungsWegBAVPensionskasse;
            }
            else if(rententypAusgewaehlt == this.versorgungsWegBAVPensionsfonds.getRententyp())
            {
                return this.versorgungsWegBAVPensionsfonds;
            }
            return null;
        }

        /// <summary>
        /// Checks Direktzusage first, matching the priority in getAusgewaehltenBAVWeg_UKDZ. If
        /// neither path reports the resolved type, it returns null.
        /// </summary>
        public VersorgungswegRente getAusgewaehltenVersorgungsWeg_UKDZ()
        {
            Rententyp rententypAusgewaehlt = this.getAusgewaehltenBAVWeg_UKDZ();
            if(rententypAusgewaehlt == this.versorgungsWegBAVDirektzusage.getRententyp())
            {
                return this.versorgungsWegBAVDirektzusage;
            }
            else if(rententypAusgewaehlt == this.versorgungsWegBAVUnterstuetzungskasse.getRententyp())
            {
                return this.versorgungsWegBAVUnterstuetzungskasse;
            }
            return null;
        }

        //Rentenprodukte verarbeiten
        public bool istEinRentenProduktSelektiert()
        {
            // Checks isIgnore, not the selection flags. The result is true as soon as one of the
            // eight paths is not ignored, and false only when all eight are ignored.
            if (!this.versorgungswegKlassischeRente.isIgnore() ||
                    !this.versorgungsWegBasisrente.isIgnore() ||
                    !this.versorgungsWegBAV.isIgnore() ||
                    !this.versorgungsWegBAVDirektzusage.isIgnore() ||
                    !this.versorgungsWegBAVPensionskasse.isIgnore() ||
                    !this.versorgungsWegBAVPensionsfonds.isIgnore() ||
                    !this.versorgungsWegBAVUnterstuetzungskasse.isIgnore() ||
                    !this.versorgungsWegRiester.isIgnore()
                )
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Property wrapper around the plain accessor and the setter. Reading never recomputes
        /// amounts, and writing registers the change handler on the new object.
        /// </summary>
        public VersorgungsWegBasisrenteSER VersorgungsWegBasisrente
        {
            get
            {
                return this.getVersorgungsWegBasisrente();
            }
            set
            {
                this.setVersorgungsWegBasisrente(value);
            }
        }

        /// <summary>
        /// Same wrapper pattern for KlassischeRente: the getter does not recompute, and the setter
        /// registers the handler.
        /// </summary>
        public VersorgungswegKlassischeRenteSER VersorgungswegKlassischeRente
        {
            get
            {
                return this.getVersorgungswegKlassischeRente();
            }
            set
            {
                this.setVersorgungswegKlassischeRente(value);
            }
        }

        /// <summary>
        /// Wraps the general BAV accessors. Reading through here skips the dirty check that the
        /// parameterized getter performs.
        /// </summary>
        public VersorgungsWegBetrieblicheAltersVorsorgeSER VersorgungsWegBetrieblicheAltersVorsorge
        {
            get
            {
                return this.getVersorgungsWegBetrieblicheAltersVorsorge();
            }
            set
            {
                this.setVersorgungsWegBetrieblicheAltersVorsorge(value);
            }
        }

        /// <summary>
        /// Wraps the Riester accessors, with no recomputation on read.
        /// </summary>
        public VersorgungsWegRiesterSER VersorgungsWegRiester
        {
            get
            {
                return this.getVersorgungsWegRiester();
            }
            set
            {
                this.setVersorgungsWegRiester(value);
            }
        }

        /// <summary>
        /// Wraps the Pensionskasse accessors. The setter registers the handler on the new object.
        /// </summary>
        public VersorgungsWegBAVPensionskasseSER VersorgungsWegBAVPensionskasse
        {
            get
            {
                return this.getVersorgungsWegBAVPensionskasse();
            }
            set
            {
                this.setVersorgungsWegBAVPensionskasse(value);
            }
        }

        /// <summary>
        /// Wraps the Pensionsfonds accessors, with no recomputation on read.
        /// </summary>
        public VersorgungsWegBAVPensionsfondsSER VersorgungsWegBAVPensionsfonds
        {
            get
            {
                return this.getVersorgungsWegBAVPensionsfonds();
            }
            set
            {
                this.setVersorgungsWegBAVPensionsfonds(value);
            }
        }

        /// <summary>
        /// Wraps the Unterstuetzungskasse accessors, with no recomputation on read.
        /// </summary>
        public VersorgungsWegBAVUnterstuetzungskasseSER VersorgungsWegBAVUnterstuetzungskasse
        {
            get
            {
                return this.getVersorgungsWegBAVUnterstuetzungskasse();
            }
            set
            {
                this.setVersorgungsWegBAVUnterstuetzungskasse(value);
            }
        }

        /// <summary>
        /// Wraps the Direktzusage accessors, with no recomputation on read.
        /// </summary>
        public VersorgungsWegBAVDirektzusageSER VersorgungsWegBAVDirektzusage
        {
            get
            {
                return this.getVersorgungsWegBAVDirektzusage();
            }
            set
            {
                this.setVersorgungsWegBAVDirektzusage(value);
            }
        }

        /// <summary>
        /// Wraps the scenario's own wishes. The setter registers the change handler on the assigned
        /// object.
        /// </summary>
        public BasicWuenscheUndZieleFenleBex AnlagewuenscheFenleBex
        {
            get
            {
                return this.getAnlagewuenscheFenleBex();
            }
            set
            {
                this.setAnlagewuenscheFenleBex(value);
            }
        }

        /// <summary>
        /// Writing true here makes the next getRentenProdukteAlle call apply the default selections
        /// again; that call then sets the value back to false.
        /// </summary>
        public bool SelektionSetzen
        {
            get
            {
                return this.getSelektionSetzen();
            }
            set
            {
                this.setSelektionSetzen(value);
            }
        }
    }
}
