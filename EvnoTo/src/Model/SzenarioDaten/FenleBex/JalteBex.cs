/*
 * Extends the base scenario with a product line setting and a Wertentwicklung object, and keeps
 * the scenario's retirement provision routes in step with the product line. The plain product line
 * setter only stores the value. The extended setter also enables or disables three company-pension
 * routes when a customer is present. setValues pushes a changed product line through
 * ProduktlinienService into five routes and marks them dirty before delegating to that extended
 * setter. The Wertentwicklung exists between initSzenario and deinitSzenario, and addEvents,
 * removeEvents and initKunde dereference it, so they need it to be set. Data-change events fire
 * only when the product line actually changes, and the Wertentwicklung's own changes are forwarded
 * while it is registered.
 */
using System;
using EvnoTo.Model.Types.Enums;
using EvnoTo.Service;
using Common_Base;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Tool_Core.FenleBex.Model.SzenarioDaten;
using EvnoTo.Common.IF;

namespace EvnoTo.Model.SzenarioDaten.FenleBex
{
    /// <summary>
    /// CL-Version der Szenario-Klasse. Nimmt zusätzliche Enums und Attribut 
    /// auf, die nur in der CL-Version erwünscht sind.
    /// </summary>
    [Serializable]
    public class JalteBex : FenleBexSzenario, IWertentwicklung
    {
        #region Members

        /// <summary>
        /// Created in initSzenario and set to null in deinitSzenario. setWertentwicklung only swaps
        /// the reference, so the handler registered in addEvents stays on whichever object was
        /// current at that time.
        /// </summary>
        private Wertentwicklung wertentwicklung;

        /// <summary>
        /// Default-Einstellung von <see cref="getProduktlinie" />.
        /// </summary>
        private Produktlinie produktlinie = Produktlinie.PRODUKTLINIE2;

        #endregion
        
        #region Constructors and Destructors

        /// <summary>
        /// Adds no setup of its own; the Wertentwicklung and the classic pension variant are set in
        /// initSzenario.
        /// </summary>
        public JalteBex()
		{
        }

        #endregion

        #region Public methods

        /// <summary>
        /// Compares the old and new value with Equals and raises doDataChangedEvent only when they
        /// differ. For example, setting PRODUKTLINIE2 on the default raises nothing. Unlike the
        /// extended overload, it leaves the support flags of the routes untouched.
        /// </summary>
        public void setProduktlinie(Produktlinie value)
        {
            Produktlinie wertAlt = produktlinie;
            produktlinie = value;

            if (!wertAlt.Equals(produktlinie))
            {
                doDataChangedEvent();
            }
        }

        /// <summary>
        /// The four amounts are only forwarded to the route getters and are not used otherwise. The
        /// field is written before the routes are adjusted.
        /// </summary>
        public void setProduktlinie(Produktlinie value, decimal gesamtErsparnisZuVersicherungsbeginn,
            decimal steuerersparnisAlterseinkuenftegesetzSchnitt,
            IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz,
            decimal gesamtErsparnisSchnitt)
        {
            Produktlinie wertAlt = produktlinie;
            produktlinie = value;

            // Without a customer, the support flags are skipped, but the new value is still stored
            // and the change event can still fire.
            if (getKunde() != null)
            {
                // PRODUKTLINIE4 switches off the three company-pension routes. Every other product
                // line switches all three on again, so setting the same value twice still
                // reapplies the flags.
                if (produktlinie == Produktlinie.PRODUKTLINIE4)
                {
                    // Das Wahl-Modul muss weg.
                    getVersorgungsWegBAVDirektzusage(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).setSupported(false);
                    getVersorgungsWegBAVUnterstuetzungskasse(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).setSupported(false);
                    getVersorgungsWegBetrieblicheAltersVorsorge(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).setSupported(false);
                }
                else
                {
                    // Alle Wahl-Module aktiviert.
                    getVersorgungsWegBAVDirektzusage(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).setSupported(true);
                    getVersorgungsWegBAVUnterstuetzungskasse(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).setSupported(true);
                    getVersorgungsWegBetrieblicheAltersVorsorge(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).setSupported(true);
                }
            }
            // Raised after the flags are set, so listeners already see the adjusted routes.
            if (!wertAlt.Equals(produktlinie))
            {
                doDataChangedEvent();
            }
        }

        public Produktlinie getProduktlinie()
        {
            return produktlinie;
        }

        public void setWertentwicklung(Wertentwicklung value)
        {
            wertentwicklung = value;
        }
        
        public Wertentwicklung getWertentwicklung()
        {
            return wertentwicklung;
        }

        /// <summary>
        /// Base initialisation runs first, so the classic pension route already exists when its
        /// product variant is set to KLASSISCH_RMT.
        /// </summary>
        protected override void initSzenario()
        {
            base.initSzenario();
            this.getVersorgungswegKlassischeRente().setProduktVariante(ProduktVariante.KLASSISCH_RMT);
            wertentwicklung = new Wertentwicklung();
        }

        /// <summary>
        /// After this call, addEvents, removeEvents and initKunde would dereference a null
        /// Wertentwicklung.
        /// </summary>
        public override void deinitSzenario()
        {
            base.deinitSzenario();
            if (wertentwicklung != null)
            {
                wertentwicklung = null;
            }
        }

        public override void removeEvents()
        {
            base.removeEvents();
            // Undoes the forwarding set up in addEvents, so later changes to the Wertentwicklung
            // no longer mark the scenario as changed.
            wertentwicklung.deregisterDataChangedEvent(doDataChangedEvent);
        }

        public override void addEvents()
        {
            base.addEvents();
            // Any data change in the Wertentwicklung is re-raised as a change of this scenario.
            wertentwicklung.registerDataChangedEvent(doDataChangedEvent);
        }


        public override void initKunde()
        {
            // The Wertentwicklung receives the customer before the base class initialises its own
            // customer-dependent data.
            wertentwicklung.setKunde(getKunde());
            base.initKunde();
        }

        /// <summary>
        /// The comparison runs against the still-unchanged field, because the field itself is
        /// updated only at the end by setProduktlinie.
        /// </summary>
        public void setValues(Produktlinie produktlinie1, decimal gesamtErsparnisZuVersicherungsbeginn,
            decimal steuerersparnisAlterseinkuenftegesetzSchnitt,
            IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz,
            decimal gesamtErsparnisSchnitt)
        {
            // For an unchanged product line, the service calls and dirty flags are skipped
            // entirely.
            if (!produktlinie1.Equals(produktlinie))
            {
                ProduktlinienService pService = new ProduktlinienService();

                // Each of the five routes goes through the service with the customer's marital
                // status. Here getKunde() is dereferenced without the null check that
                // setProduktlinie makes, so a changed product line requires a customer.
                pService.setProduktlinie(produktlinie1,
                                         getVersorgungsWegBasisrente(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), getKunde().isVerheiratet(), false, true);
                pService.setProduktlinie(produktlinie1,
                                         getVersorgungswegKlassischeRente(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), getKunde().isVerheiratet(), false, true);
                pService.setProduktlinie(produktlinie1,
                                         getVersorgungsWegBAVDirektzusage(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), getKunde().isVerheiratet(), false, true);
                pService.setProduktlinie(produktlinie1,
                                         getVersorgungsWegBAVUnterstuetzungskasse(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), getKunde().isVerheiratet(), false, true);
                pService.setProduktlinie(produktlinie1,
                                         getVersorgungsWegBetrieblicheAltersVorsorge(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt), getKunde().isVerheiratet(), false, true);

                // Marks all five routes dirty so that their results are recalculated for the new
                // product line.
                getVersorgungsWegBasisrente(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).setDirty(true);
                getVersorgungswegKlassischeRente(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).setDirty(true);
                getVersorgungsWegBAVDirektzusage(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).setDirty(true);
                getVersorgungsWegBAVUnterstuetzungskasse(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).setDirty(true);
                getVersorgungsWegBetrieblicheAltersVorsorge(gesamtErsparnisZuVersicherungsbeginn, steuerersparnisAlterseinkuenftegesetzSchnitt, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt).setDirty(true);
            }
            // Always called, even when nothing changed, so the support flags are reapplied while
            // no change event fires.
            setProduktlinie(produktlinie1, gesamtErsparnisZuVersicherungsbeginn,
            steuerersparnisAlterseinkuenftegesetzSchnitt,
            steuerersparnisAlterseinkuenftegesetz,
            gesamtErsparnisSchnitt);
        }
        #endregion

        #region Attributes

        /// <summary>
        /// Auswahlgröße für Optimierung-/Zusatzabsicherung/Preisbausteine.<br>
        /// Default-Wert ist PRODUKTLINIE2.
        /// </summary>
        public Produktlinie Produktlinie
        {
            // Goes through getProduktlinie so that property and method access return the same
            // field.
            get
            {
                return getProduktlinie();
            }

            // Uses the single-argument overload, so setting the property does not touch the
            // support flags of the routes.
            set
            {
                setProduktlinie(value);
            }
        }

        public Wertentwicklung Wertentwicklung
        {
            get
            {
                return getWertentwicklung();
            }

            // Only replaces the reference; event registration does not follow the new object.
            set
            {
                setWertentwicklung(value);
            }
        }
        #endregion
    }
}
