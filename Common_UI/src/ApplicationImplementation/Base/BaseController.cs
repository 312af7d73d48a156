/*
 * Runs the customer workflow behind a WinForms view. The view's new, load, save, save-as, close
 * and shutdown requests and the navigation's module and element requests are routed to private
 * handlers, which the register methods wire up. A module change goes through requestChangeToModul:
 * it makes sure a current customer exists, loads its scenario through szenarioLaden and then shows
 * navigation entry 0 through requestChangeToElement, which replaces the single current control.
 * The dataChanged flag is raised by the customer's DataChangedEvent and cleared after saving or
 * discarding. It gates a save prompt before any step that would throw away the current customer,
 * scenario or control, and a false answer from the prompt chain stops that step. The current
 * customer is not kept in a field but read from the application context each time, so every
 * setKunde(null) changes what later getKunde calls return.
 */
namespace Common_UI.ApplicationImplementation.Base
{
	/// <summary>
	/// Holds at most one current control at a time, and always disposes the previous one before it
	/// shows another.
	/// </summary>
	public class BaseController : Common_UI.Application.Interfaces.IController
	{
        /// <summary>
        /// Taken once from the static getInstance accessor and used to create, delete and save
        /// customers and to load and save their scenarios and scenario lists.
        /// </summary>
        private readonly Common_Core.Model.Kundendaten.Kundenverwaltung kundenverwaltung;		
        /// <summary>
        /// Also cast to System.Windows.Forms.Form for the wait cursor and for Close, so
        /// szenarioSpeichern and applicationShutdown need a view that is a Form.
        /// </summary>
        private Common_UI.Application.Interfaces.IView view;
        /// <summary>
        /// Dereferenced without a null check in requestChangeToElement and requestChangeToModul, so
        /// registerModulNavigation must run before any module or element switch.
        /// </summary>
        private Common_UI.Application.Interfaces.IModulNavigation modulNavigation;
        /// <summary>
        /// Kept only so this controller stays subscribed to its requestChangeToModul event.
        /// </summary>
        private Common_UI.Application.Interfaces.IApplicationNavigation applicationNavigation;
        /// <summary>
        /// The control currently added to the view, or null. Every path that replaces it first
        /// deregisters it from the application navigation control, then calls deInit, disposes it
        /// and sets it to null, in that order.
        /// </summary>
        private Common_UI.Application.Interfaces.IControl aktuellesControl;
        /// <summary>
        /// Source of program modules, the default module and the new-customer presets; only
        /// registerApplicationDefinition sets it, and most handlers read it without a null check.
        /// </summary>
        private Common_Base.Config.Entities.ApplicationDefinition applicationDefinition;
        /// <summary>
        /// Written only through SetDataChanged, which keeps the view's save button in step with it.
        /// </summary>
        private bool dataChanged;

        /// <summary>
        /// Carries the newly selected module, or null when requestChangeToModul unloads the
        /// customer.
        /// </summary>
        public event Common_UI.Delegates.ModulChanged ModulGeaendert;
        /// <summary>
        /// Carries the navigation entry that requestChangeToElement just displayed.
        /// </summary>
        public event Common_UI.Delegates.NavigationChanged NavigationGeaendert;
        /// <summary>
        /// Raised only from fireRefreshNavigationChanged, with the refreshed entry list.
        /// </summary>
        public event Common_UI.Delegates.RefreshNavigation RefreshNavigation;

        public BaseController()
        {
            // Only the customer management is fetched here; the customer itself is always read
            // later from the application context.
            this.kundenverwaltung = Common_Core.Model.Kundendaten.Kundenverwaltung.getInstance();
        }

        /// <summary>
        /// Casts whatever AppContextProvider returns to IAppContextData. A context that does not
        /// implement it makes the cast throw, and a null context makes every later getKunde call
        /// throw NullReferenceException.
        /// </summary>
        private Common_Core.ApplicationContext.IAppContextData getAppContext()
        {
            return (Common_Core.ApplicationContext.IAppContextData)Common_Base.Application.AppContextProvider.getApplicationContext();
        }

        /// <summary>
        /// Returns null when no customer is loaded; many callers test for that before they touch
        /// the customer.
        /// </summary>
        private Common_Core.Model.Kundendaten.Kunde getKunde()
        {
            return this.getAppContext().getKunde();
        }


        /// <summary>
        /// Each handler added here stays subscribed for the life of this controller, because
        /// registerView never unsubscribes them.
        /// </summary>
        public void registerView(Common_UI.Application.Interfaces.IView pView)
        {
            this.view = pView;
            this.view.requestNew += new Common_UI.Delegates.RequestOperation( this.neu );
            this.view.requestLoad += new Common_UI.Delegates.RequestOperation( this.laden );
            this.view.requestLoadSzenario += new Common_UI.Delegates.RequestSzenarioChange( this.ladeSzenario );
            this.view.requestSave += new Common_UI.Delegates.RequestOperation( this.speichern );
            this.view.requestSaveAs += new Common_UI.Delegates.RequestOperation( this.speichernUnter );
            // Close uses the bool-returning delegate so the view receives schliessen's answer on
            // whether closing may go on.
            this.view.requestClose += new Common_UI.Delegates.RequestOperationBool( this.schliessen );
            this.view.requestApplicationShutdown += new Common_UI.Delegates.RequestOperation( this.applicationShutdown );
            
            return;
        }



		/// <summary>
		/// Setzt das Control im Fenster auf das Angeforderte IControl.
		/// </summary>
		/// <param name="pIndex">Der Index des Requests</param>	
		/// <param name="validationResult">Die Validierung</param>	
        private void requestChangeToElement( int pIndex, ValidationErgebnis validationResult )
        {
            // Re-entry guard. A request that arrives while a switch is running is dropped, not
            // queued.
            if ( this.view.getApplicationNavigationControl().IsInProgress )
            {
                return;
            }

            this.view.getApplicationNavigationControl().IsInProgress = true;
            // Tears down the old control before the new one is created, so the view never holds
            // two controls from this path.
            if ( this.aktuellesControl != null )
            {
                this.view.getApplicationNavigationControl().deregisterControl( this.aktuellesControl );
                this.aktuellesControl.deInit();
                ( ( System.IDisposable ) this.aktuellesControl ).Dispose();
                this.aktuellesControl = null;
            }

            // Needs a current customer with a current program; the module is found by that
            // program's identifier, not by pIndex.
            Common_Base.Config.Entities.Types.ProgrammModul programmModul =
                this.applicationDefinition.getProgrammModul( this.getKunde().getAktuellesProgramm().getProgrammIdentifier() );
            // pIndex selects an entry of the module's navigation list. Module and scenario
            // switches always pass 0, the first entry.
            Common_Base.Config.Entities.Types.NavigationEntry eintrag =
                programmModul.getNavigation().get( pIndex );
            
            // Das neue Control nach der Navigation-Datenbasis erzeugen
            this.aktuellesControl = ( Common_UI.Application.Interfaces.IControl ) Common_Base.Application.ClassReference.instantiate(eintrag);

            // The controller and the navigation entry are both set on the control before init()
            // runs.
            this.aktuellesControl.SetController( this );
            this.view.getApplicationNavigationControl().NavigationsEintrag = eintrag;
            this.view.getApplicationNavigationControl().registerControl( this.aktuellesControl );
            // The control is registered with both navigation parts, so the controller can be
            // reached from either one.
            this.modulNavigation.registerControl( this.aktuellesControl );

            this.aktuellesControl.NavigationsEintrag = eintrag;
            this.aktuellesControl.init();
            
            // The control is added to the view only after init(), so the view receives a fully
            // set-up control.
            this.view.addControl( this.aktuellesControl );
            // Re-subscribes DataChangedEvent on whichever customer is current now; this is where
            // change tracking starts for a freshly loaded customer.
            this.registerModel();
            this.fireNavigationChanged(programmModul.getNavigation().get(pIndex));
            // The guard is cleared only here, at the end of a normal run.
            this.view.getApplicationNavigationControl().IsInProgress = false;
            return;
        }

        /// <summary>
        /// Neuen Kunden erzeugen und anzeigen
        /// Wird "Neu" gedrückt wird der alte Kunde verworfen.
        /// </summary>
        private void neu( object kunde, bool isUnternehmen )
        {
            // The prompt appears only when there are unsaved changes, a current customer and
            // customer or company management turned on in the settings. Otherwise the changes are
            // dropped without asking.
            if ( this.isDataChanged() && this.getKunde() != null)
            {
                if ( Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().isHatKundenverwaltung() || Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().isHatUnternehmensverwaltung())
                {
                    // SaveInProgress stays true while the prompt and any save run, and it is reset
                    // on both the abort path and the normal path.
                    Common_Base.Application.AppContextProvider.SaveInProgress = true;
                    // False means the user aborted, so the current customer stays in place and
                    // only the view's labels are refreshed.
                    if (this.speicherKundeSzenarioUndMachWeiter() == false)
                    {
                        this.checkView();
                        Common_Base.Application.AppContextProvider.SaveInProgress = false;
                        return;
                    }
                }
            }

            Common_Base.Application.AppContextProvider.SaveInProgress = false;
            // Clears the flag before the new customer exists, so the laden call below does not
            // prompt again.
            this.SetDataChanged( false );
            Common_Core.Model.Kundendaten.Kunde neuerKunde = this.kundenverwaltung.erzeugeNeuenKunden();
            neuerKunde.init();
            // init runs before setIsUnternehmen, so the company flag set here is not overwritten
            // by init.
            neuerKunde.setIsUnternehmen(isUnternehmen);
            
            if(this.getKunde() != null)
            { 
                // der alte Kunde wird in der Programmverwaltung eintragen
                if (this.getKunde().getIsUnternehmen() == true && isUnternehmen == false)
                {
                    // Laden des DefaultModul bei wechsel in den Privatkunden
                    neuerKunde.setAktuellesProgramm(Common_Base.Config.ConfigManager.getInstance().getApplicationDefinition().getDefaultModul());
                }
                else
                { 
                    // sonst modul gleich lassen
                    neuerKunde.setAktuellesProgramm(this.getKunde().getAktuellesProgramm());
                }
                // Looks up the stored entry for the old customer's GUID. If that entry has no
                // GUID, or a different one, it is stamped with the old GUID and passed to
                // loescheKunde. An entry that already matches is left alone.
                Common_Core.Model.Kundendaten.KundenInformationen tmpKundenInformation = Common_Core.Model.Kundendaten.Kunden.getInstance(false).findeKunden(this.getKunde().getGuid());
                if (tmpKundenInformation.getKundenGuid() != null)
                {
                    if (tmpKundenInformation.getKundenGuid() != this.getKunde().getGuid())
                    {
                        tmpKundenInformation.setKundenGuid(this.getKunde().getGuid());
                        this.kundenverwaltung.loescheKunde(tmpKundenInformation);
                    }
                }
                else
                { 
                    tmpKundenInformation.setKundenGuid(this.getKunde().getGuid());
                    this.kundenverwaltung.loescheKunde(tmpKundenInformation);
                }

                // removeEvents comes before deinitSzenario, and both run only when a scenario
                // exists. Scenario and scenario info are cleared in either case.
                if (this.getKunde().getSzenario() != null)
                {
                    this.getKunde().getSzenario().removeEvents();
                    this.getKunde().getSzenario().deinitSzenario();
                }
                    // GUIDs löschen
                this.getKunde().setSzenario(null);
                this.getKunde().setSzenarioInformationen(null);
            }
            // With the context cleared, laden sees no current customer and skips its own prompt
            // and teardown. szenarioLaden then installs neuerKunde as the new current customer.
            this.getAppContext().setKunde(null);
            this.setDefaultsKunde(neuerKunde);
            // laden loads the new customer's scenario and switches to its current program through
            // requestChangeToModul.
            this.laden(neuerKunde, isUnternehmen);
            this.view.makeSaveVisible(true);
            this.checkView();
            return;
        }


        /// <summary>
        /// Kunden mit Guid als Parameter laden.
        /// Wird "Laden" gedrückt wird der alte Kunde verworfen.
        /// </summary>
        private void laden( object k, bool isUnternehmen )
        {
            // A non-Kunde argument makes this cast throw. A null argument passes the cast and
            // returns below, after the save prompt has already run.
            Common_Core.Model.Kundendaten.Kunde neuerKunde = ( Common_Core.Model.Kundendaten.Kunde ) k;

            // The same save-or-abort prompt as in neu, but without the settings check.
            if ( this.isDataChanged() && this.getKunde() != null)
            {
                Common_Base.Application.AppContextProvider.SaveInProgress = true;
                if (this.speicherKundeSzenarioUndMachWeiter() == false)
                {
                    this.checkView();
                    Common_Base.Application.AppContextProvider.SaveInProgress = false;
                    return;
                }
            }

            Common_Base.Application.AppContextProvider.SaveInProgress = false;
            // SaveInProgress has already been reset above, so an early return leaves no flag
            // raised.
            if ( neuerKunde == null )
            {
                return;
            }

            // Disposing the control also clears dataChanged, because whatever was unsaved in it is
            // now gone.
            if ( this.aktuellesControl != null )
            {
                this.view.getApplicationNavigationControl().deregisterControl( this.aktuellesControl );
                this.aktuellesControl.deInit();
                ( ( System.IDisposable ) this.aktuellesControl ).Dispose();
                this.aktuellesControl = null;
                this.SetDataChanged( false );
            }

            // Tears down the outgoing customer's scenario so its event handlers are removed before
            // another customer becomes current.
            if (this.getKunde() != null)
            {
                if (this.getKunde().getSzenario() != null)
                {
                    this.getKunde().getSzenario().removeEvents();
                    this.getKunde().getSzenario().deinitSzenario();
                }
                    // GUIDs löschen
                this.getKunde().setSzenario(null);
                this.getKunde().setSzenarioInformationen(null);
            }
            // szenarioLaden calls setKunde again with neuerKunde, so the customer is missing from
            // the context only during this short gap.
            this.getAppContext().setKunde(null);
            this.szenarioLaden( neuerKunde );
            // The module passed here is the customer's own current program. In
            // requestChangeToModul the reference comparison then finds no change, and the scenario
            // just loaded is kept, unless the company remapping picks another module.
            this.requestChangeToModul( neuerKunde.getAktuellesProgramm(), isUnternehmen);
            return;
        }


        /// <summary>
        /// Makes k the current customer with a loaded scenario. If k names a scenario and a
        /// program, that scenario is loaded. If k has no scenario info, the scenario at index 0 of
        /// its program's list is loaded, and that list gets a placeholder first if it is empty.
        /// </summary>
        private void szenarioLaden(Common_Core.Model.Kundendaten.Kunde k)
        {
            // Es gibt szenarioInfo => laden
            if (k.getSzenarioInformationen() != null && k.getAktuellesProgramm() != null)
            {
                // Wurde bereits vorher ein Kunde geladen? => SzenarioInfo merken + zum löschen vorbereiten
                if (this.getKunde() != null)
                {
                    // Saved first because k may be the very object getKunde returns (ladeSzenario
                    // passes it). The teardown below would then null k's info, and the line after
                    // it puts the info back.
                    Common_Core.Model.Kundendaten.SzenarioInformationen tmpSzenarioInfo = k.getSzenarioInformationen();

                    // Only the same customer, by GUID, is torn down here; a different previous
                    // customer is left untouched.
                    if (this.getKunde().getGuid() == k.getGuid())
                    {
                        // Löschen
                        if (this.getKunde().getSzenario() != null)
                        {
                            this.getKunde().getSzenario().removeEvents();
                            this.getKunde().getSzenario().deinitSzenario();
                        }
                        this.getKunde().setSzenario(null);
                        this.getKunde().setSzenarioInformationen(null);
                        this.getAppContext().setKunde(null);
                    }
                    k.setSzenarioInformationen(tmpSzenarioInfo);
                }
                
                // The customer becomes current only after its scenario is loaded, and
                // validateAfterLoadSavedData runs last, once the scenario is attached.
                Common_Core.Model.SzenarioDaten.Interfaces.ISzenario szenario2 = this.kundenverwaltung.ladeSzenario( k,  k.getSzenarioInformationen() );
                this.getAppContext().setKunde( k );
                this.getKunde().setSzenario( szenario2 ); 
                szenario2.validateAfterLoadSavedData();
            }

            // SzenarioInformationen aber ist immer noch null
            // Es wurde kein Szenario abgespeichert 
            // => neues Szenario anlegen
            if (k.getSzenarioInformationen() == null)
            {
                // ModulID falsch.. => nehme die Standardmodul
                if (k.getAktuellesProgramm() == null)
                {
                    k.setAktuellesProgramm(this.applicationDefinition.getDefaultModul());
                }

                // Reads the stored scenario list for k's GUID and current program. It assumes
                // findeKunden returns an entry that can hand out program data.
                Common_Core.Model.Kundendaten.KundenInformationen tmpKundenInformation = Common_Core.Model.Kundendaten.Kunden.getInstance(false).findeKunden(k.getGuid());
                Common_Core.Model.Kundendaten.KundenProgramme tmpKundenProgramme = tmpKundenInformation.getKundenProgrammDaten(k.getAktuellesProgramm().getProgrammIdentifier());

                // An empty list gets a placeholder scenario from createSzenario, so index 0 below
                // always exists. A customer with no saved scenario yet starts on an unnamed one.
                if (tmpKundenProgramme.getSListe().size() == 0)
                {
                    tmpKundenProgramme.addSzenarioInformation(createSzenario(k.getAktuellesProgramm()));
                }

                // Wurde bereits vorher ein Kunde geladen? => SzenarioInfo merken + zum löschen vorbereiten
                if (this.getKunde() != null)
                {
                    // The same same-GUID teardown as above. No info needs restoring here, because
                    // k's info is null in this branch anyway.
                    if (this.getKunde().getGuid() == k.getGuid())
                    {
                        // Löschen
                        if (this.getKunde().getSzenario() != null)
                        {
                            this.getKunde().getSzenario().removeEvents();
                            this.getKunde().getSzenario().deinitSzenario();
                        }
                        this.getKunde().setSzenario(null);
                        this.getKunde().setSzenarioInformationen(null);
                        this.getAppContext().setKunde(null);
                    }
                }


                // Always opens entry 0. A customer whose program has three saved scenarios opens
                // the first one in that list.
                Common_Core.Model.SzenarioDaten.Interfaces.ISzenario szenario = this.kundenverwaltung.ladeSzenario( k, tmpKundenProgramme.getSzenarioInformationen(0) );
                this.getAppContext().setKunde( k );
                // Set explicitly here because k arrived without scenario info.
                this.getKunde().setSzenarioInformationen(tmpKundenProgramme.getSzenarioInformationen(0));
                this.getKunde().setSzenario( szenario );
                szenario.validateAfterLoadSavedData();
            }
        }


        /// <summary>
        /// Saves the customer first. If a scenario is attached, it then records the scenario info
        /// in both stored indexes, the customer's program entry and the scenario list, and finally
        /// writes the scenario itself.
        /// </summary>
        private void szenarioSpeichern( Common_Core.Model.Kundendaten.Kunde k )
        {
            ( ( System.Windows.Forms.Form ) this.view ).Cursor = System.Windows.Forms.Cursors.WaitCursor;
            this.kundenverwaltung.speichereKunde( k );
             
            if ( k.getSzenario() != null )
            {   
                Common_Core.Model.Kundendaten.KundenInformationen tmpKundenInformation = Common_Core.Model.Kundendaten.Kunden.getInstance(false).findeKunden(k.getGuid());
                Common_Core.Model.Kundendaten.KundenProgramme tmpKundenProgramme = tmpKundenInformation.getKundenProgrammDaten(k.getAktuellesProgramm().getProgrammIdentifier());
                tmpKundenProgramme.setAktuellesProgrammIdentifier( k.getAktuellesProgramm().getProgrammIdentifier() );

                // An empty list gets the info added; otherwise replaceSzenarioInformation updates
                // it in place.
                if (tmpKundenProgramme.getSListe().size() == 0)
                {
                    tmpKundenProgramme.addSzenarioInformation(k.getSzenarioInformationen());
                }
                else
                {
                    tmpKundenProgramme.replaceSzenarioInformation(k.getSzenarioInformationen());
                }

                // Removing before adding keeps a single entry for this program object in KPListe
                // and moves it to the end of that list.
                if (tmpKundenInformation.getKPListe().size() != 0)
                {
                    tmpKundenInformation.getKPListe().remove(tmpKundenProgramme);
                }
                tmpKundenInformation.getKPListe().add(tmpKundenProgramme);

                // Writes the customer index to storage, so the program entry updated above is
                // kept.
                Common_Core.Model.Kundendaten.Kunden.getInstance(false).saveKunden();

                // SzenarioInformationen
                Common_Core.Model.Kundendaten.SzenarienVerwaltung szenarienVerwaltung = this.kundenverwaltung.ladeSzenarienVerwaltung(k);
                // The same add-or-replace rule, applied to the customer's own scenario list, which
                // is then saved.
                if (szenarienVerwaltung.getSListe().size() == 0)
                {
                    szenarienVerwaltung.addSzenarioInformation(k.getSzenarioInformationen());
                }
                else
                {
                    szenarienVerwaltung.replaceSzenarioInformation(k.getSzenarioInformationen());
                }
                this.kundenverwaltung.speicherSzenarienVerwaltung(k, szenarienVerwaltung);

                this.kundenverwaltung.speichereSzenario( k, k.getSzenario() );

            }
            ( ( System.Windows.Forms.Form ) this.view ).Cursor = System.Windows.Forms.Cursors.Default;
            // Clears the changed flag and turns off the save button, even when no scenario was
            // attached.
            this.SetDataChanged( false );
        }


        /// <summary>
        /// Kunden-Daten speichern.
        /// </summary>
        private void speichern( object kunde, bool isUnternehmen )
        {
            // Goes through the same yes/no/abort prompt as a switch does, and the result is
            // ignored. The save itself happens only if the user answers yes.
            if (this.getKunde() != null)
            {
                this.speicherKundeSzenarioUndMachWeiter();
            }
            Common_Base.Application.AppContextProvider.SaveInProgress = false;
            return;
        }

        /// <summary>
        /// Kunde zuerst speichern anschliessend den Szenario speichern.
        /// </summary>
        private void speichernUnter(object kunde, bool isUnternehmen)
        {
            // All of the work is done in speichernUnterUndMachWeiter; this handler only clears
            // SaveInProgress afterwards, whatever the outcome.
            if (this.speichernUnterUndMachWeiter() == false)
            {
                Common_Base.Application.AppContextProvider.SaveInProgress = false;
                return;
            }
            Common_Base.Application.AppContextProvider.SaveInProgress = false;
        }

		/// <summary>
		/// Das Programm erfragt das Speichern des aktuellen Kunden
		/// </summary>
		/// <returns>ob der Benutzer sich für Speichern entschieden hat oder nicht</returns>
		private bool schliessen(bool isUnternehmen)
        {
            // Defaults to true, so closing goes ahead without a prompt when the context is missing
            // or customer management is off.
            bool changeOptions = true;

            if (this.getKunde() == null)
            {
                return true;
            }

            if (Common_Base.Application.AppContextProvider.getApplicationContext() != null && Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().isHatKundenverwaltung())
            {                
                // The user is asked only when something changed; a false answer stops the close
                // and leaves everything as it is.
                if ( this.isDataChanged() )
			    {
                    changeOptions = this.speicherKundeSzenarioUndMachWeiter();
                }

                if ( changeOptions == true )
                {
                    this.SetDataChanged( false );
                }
            }

            if ( changeOptions == true )
            {
                Common_Core.Model.Kundendaten.KundenInformationen tmpKundenInformation = Common_Core.Model.Kundendaten.Kunden.getInstance(false).findeKunden(this.getKunde().getGuid());
                // A customer whose stored entry already carries its GUID only loses its scenario;
                // its scenario info stays set.
                if (tmpKundenInformation.getKundenGuid() != null && tmpKundenInformation.getKundenGuid() == this.getKunde().getGuid())
                {
                    if (this.getKunde().getSzenario() != null)
                    {
                        this.getKunde().getSzenario().removeEvents();
                        this.getKunde().getSzenario().deinitSzenario();
                    }
                    this.getKunde().setSzenario(null);
                    return true;
                }

                // Otherwise the entry is stamped with the current GUID and passed to loescheKunde,
                // and both the scenario and the scenario info are cleared.
                tmpKundenInformation.setKundenGuid(this.getKunde().getGuid());
                this.kundenverwaltung.loescheKunde(tmpKundenInformation);

                if (this.getKunde().getSzenario() != null)
                {
                    this.getKunde().getSzenario().removeEvents();
                    this.getKunde().getSzenario().deinitSzenario();
                }
                this.getKunde().setSzenario(null);
                this.getKunde().setSzenarioInformationen(null);
            }
            // The view receives false only when the user cancelled the save prompt.
            return changeOptions;
        }


        private void requestChangeToModul(object o, bool isUnternehmen)
        {
            // Unlike neu and laden, this prompt does not set SaveInProgress.
            if (this.isDataChanged() && this.getKunde() != null)
            {
                if (this.speicherKundeSzenarioUndMachWeiter() == false)
                {
                    this.checkView();
                    return;
                }
            }
            // Runs only after the prompt has agreed, so an aborted switch keeps the old control on
            // screen.
            if ( this.aktuellesControl != null )
            {
                this.view.getApplicationNavigationControl().deregisterControl( this.aktuellesControl );
                this.aktuellesControl.deInit();
                ( ( System.IDisposable ) this.aktuellesControl ).Dispose();
                this.aktuellesControl = null;
                this.SetDataChanged( false );
            }

            // A null module unloads the customer, handled in the else branch; a non-null one is
            // cast to ProgrammModul.
            if (o != null)
            {
                Common_Base.Config.Entities.Types.ProgrammModul pModul = (Common_Base.Config.Entities.Types.ProgrammModul)o;

                // Business clients are always moved to the BAVAGFR module unless VALNENO was
                // requested.
                if (isUnternehmen == true && pModul.getProgrammIdentifier() != "VALNENO")
                {
                    pModul = Common_Base.Config.ConfigManager.getInstance().getApplicationDefinition().getProgrammModul("BAVAGFR");
                }
                                
                
                // Unsubscribing here and subscribing again below keeps this controller's handler
                // on the application navigation control from stacking up over repeated module
                // switches.
                this.deregisterControl(this.view.getApplicationNavigationControl());

                // With no current customer, a new one is created, set up with presets, given the
                // chosen module and given a scenario.
                if (this.getKunde() == null)
                {
                    this.getAppContext().setKunde(this.kundenverwaltung.erzeugeNeuenKunden());
                    this.getKunde().init();
                    this.getKunde().setIsUnternehmen(isUnternehmen);
                    this.setDefaultsKunde(this.getKunde());

                    // Standardmodul
                    this.getKunde().setAktuellesProgramm(pModul);
                    this.szenarioLaden(this.getKunde());
                }
                else
                {
                    // The modules are compared by reference. The scenario is reloaded only for a
                    // different module object, and the old scenario is torn down first.
                    if (pModul != this.getKunde().getAktuellesProgramm())
                    {
                        this.getKunde().setAktuellesProgramm(pModul);

                        if (this.getKunde().getSzenario() != null)
                        {
                            this.getKunde().getSzenario().removeEvents();
                            this.getKunde().getSzenario().deinitSzenario();
                        }
                        this.getKunde().setSzenario(null);
                        this.getKunde().setSzenarioInformationen(null);

                        this.szenarioLaden(this.getKunde());
                    }
                }

                // Module navigation is shown only when the settings enable it.
                modulNavigation.setVisible(Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().isHasNavigation());
                this.view.makeSaveVisible(true);
                this.view.registerModel();
                this.registerControl(this.view.getApplicationNavigationControl());
                this.fireModulChanged(pModul);
                // Opens the module's first navigation entry; requestChangeToElement also
                // subscribes this controller to the customer's changes there.
                this.requestChangeToElement(0, new ValidationErgebnis());
                this.checkView();
                // doDataChangedEvent is called on the customer whose DataChangedEvent was just
                // subscribed in registerModel.
                if (Common_Base.Config.ConfigManager.getInstance().getApplicationDefinition().isOpenDefaultModul() == false)
                {
                    this.getKunde().doDataChangedEvent();
                }
            }
            else
            {
                // Unloads the model from the view, clears the customer, hides saving and module
                // navigation, and reports the null module to listeners.
                this.view.deRegisterModel();
                this.getAppContext().setKunde(null);
                this.view.makeSaveVisible(false);
                this.modulNavigation.setVisible(false);
                this.fireModulChanged(o);
            }
            return;
        }


        /// <summary>
        /// Needs a current customer with a loaded scenario. A fresh placeholder info with a new
        /// scenario GUID is added to both stored indexes before the dialog opens, and the previous
        /// info is kept for rollback.
        /// </summary>
        private bool speichernUnterUndMachWeiter()
        {
            Common_Core.Model.Kundendaten.SzenarioInformationen tmpSzenarioInformation = this.getKunde().getSzenarioInformationen();
            Common_Core.Model.Kundendaten.SzenarioInformationen szenarioInformationen = this.createSzenario(this.getKunde().getAktuellesProgramm());
            this.getKunde().setSzenarioInformationen(szenarioInformationen);
            this.getKunde().getSzenario().setSzenarioGuid(szenarioInformationen.getSzenarioGUID());

            Common_Core.Model.Kundendaten.SzenarienVerwaltung szenarienVerwaltung = this.kundenverwaltung.ladeSzenarienVerwaltung(this.getKunde());
            szenarienVerwaltung.addSzenarioInformation(this.getKunde().getSzenarioInformationen());
            this.kundenverwaltung.speicherSzenarienVerwaltung(this.getKunde(), szenarienVerwaltung);

            Common_Core.Model.Kundendaten.KundenInformationen tmpKundenInformation = Common_Core.Model.Kundendaten.Kunden.getInstance(false).findeKunden(this.getKunde().getGuid());
            Common_Core.Model.Kundendaten.KundenProgramme tmpKundenProgramme = tmpKundenInformation.getKundenProgrammDaten(this.getKunde().getAktuellesProgramm().getProgrammIdentifier());
            tmpKundenProgramme.addSzenarioInformation(this.getKunde().getSzenarioInformationen());
            
            System.Windows.Forms.DialogResult pResult = this.view.showSpeichernFenster();

            // Yes saves the customer and the scenario under the new info.
            if (pResult == System.Windows.Forms.DialogResult.Yes)
            {
                this.szenarioSpeichern(this.getKunde());
                this.checkView();
                return true;
            }

            // Cancel removes the new info from both indexes, restores the previous info and
            // reloads that scenario. With a non-null previous info, szenarioLaden loads exactly
            // that one.
            if (pResult == System.Windows.Forms.DialogResult.Cancel)
            {
                // Szenario löschen
                this.SetDataChanged(false);
                szenarienVerwaltung.deleteSzenarioInformation(this.getKunde().getSzenarioInformationen());
                this.kundenverwaltung.speicherSzenarienVerwaltung(this.getKunde(), szenarienVerwaltung);
                tmpKundenProgramme.deleteSzenarioInformation(this.getKunde().getSzenarioInformationen());

                this.getKunde().setSzenarioInformationen(tmpSzenarioInformation);
                this.szenarioLaden(this.getKunde());

                this.checkView();
                return false;
            }
            /* kein else, weil wenn pResult == DialogResult.No wurde vom Benutzer nicht gespeichert. */
            return true;
        }


        /// <summary>
        /// Returns false only when the user aborts. An unnamed scenario (null info, or the
        /// placeholder name from createSzenario) is sent to the save-as dialog; a named one is
        /// saved directly.
        /// </summary>
        private bool speicherKundeSzenarioUndMachWeiter()
        {
            System.Windows.Forms.DialogResult pResult = this.view.showSpeichernHinweis();

            if (pResult == System.Windows.Forms.DialogResult.Yes )
			{
                if (this.getKunde().getSzenarioInformationen() != null)
                {
                    if (this.getKunde().getSzenarioInformationen().getBezeichnung().Equals("-1IstEinGuterName") == true)
                    {
                        return this.showSpeichernFensterUndMachWeiter();
                    }
                }
                else
                {
                    return this.showSpeichernFensterUndMachWeiter();
                }

                System.Diagnostics.Debug.Assert(Common_Base.Application.AppContextProvider.getApplicationContext() != null);
                this.szenarioSpeichern(this.getKunde());
                return true;
			}

            // No drops the changes by clearing the flag and lets the caller go on.
            if (pResult == System.Windows.Forms.DialogResult.No)
			{
				/* Daten werden nicht gespeichert. */
				this.SetDataChanged( false );
				return true;
			}

            if (pResult == System.Windows.Forms.DialogResult.Abort)
			{
				/* wenn nan sich entschieden hat, ob Kunde neu gemancht werden soll dann nichts machen.*/
				return false;
			}
            // Any other dialog result lets the caller go on without saving.
            return true;
        }


        /// <summary>
        /// Returns false only on Cancel. Yes saves, No drops the changes, and any other result lets
        /// the caller go on unchanged.
        /// </summary>
        private bool showSpeichernFensterUndMachWeiter()
        {
            System.Windows.Forms.DialogResult pResult = this.view.showSpeichernFenster();

            if (pResult == System.Windows.Forms.DialogResult.Yes)
            {
                this.szenarioSpeichern(this.getKunde());
                this.checkView();
                return true;
            }

            if (pResult == System.Windows.Forms.DialogResult.No)
            {
                /* Daten werden nicht gespeichert. */
                this.SetDataChanged(false);
                return true;
            }

            if (pResult == System.Windows.Forms.DialogResult.Cancel)
            {
                return false;
            }
            return true;
        }


        /// <summary>
        /// lade Szenario, wenn ein anderes Szenario ausgewählt wurde
        /// </summary>
        private void ladeSzenario(object o) 
        {
            if (o == null)
            {
                return;
            }

            Common_Core.Model.Kundendaten.SzenarioInformationen szenarioInformation = (Common_Core.Model.Kundendaten.SzenarioInformationen)o;

            // Picking the scenario that is already loaded skips the reload and only refreshes the
            // view.
            if (szenarioInformation.getSzenarioGUID().Equals(this.getKunde().getSzenarioInformationen().getSzenarioGUID()) == false)
            {
                if (this.isDataChanged() == true && this.speicherKundeSzenarioUndMachWeiter() == false)
                {
                    return;
                }

                // ein anders Szenario als bereits vorhanden wurde ausgewählt -> laden
                if (this.aktuellesControl != null)
                {
                    this.view.getApplicationNavigationControl().deregisterControl(this.aktuellesControl);
                    this.aktuellesControl.deInit();
                    ((System.IDisposable)this.aktuellesControl).Dispose();
                    this.aktuellesControl = null;
                    this.SetDataChanged(false);
                }

                if (this.getKunde().getSzenario() != null)
                {
                    this.getKunde().getSzenario().removeEvents();
                    this.getKunde().getSzenario().deinitSzenario();
                }
                this.getKunde().setSzenario(null);
                // The chosen info is set before szenarioLaden, so szenarioLaden takes its first
                // branch and loads exactly this scenario.
                this.getKunde().setSzenarioInformationen(szenarioInformation);
                this.szenarioLaden(this.getKunde());
                // After a scenario switch the first navigation entry is always shown again.
                this.requestChangeToElement(0, new ValidationErgebnis());
            }
            this.checkView();
            if (Common_Base.Config.ConfigManager.getInstance().getApplicationDefinition().isOpenDefaultModul() == false)
            {
                this.getKunde().doDataChangedEvent();
            }
        }


        /// <summary>
        /// Applies the configured presets to a new customer. Nothing happens when no presets are
        /// configured or when their assembly name is empty.
        /// </summary>
        private void setDefaultsKunde(Common_Core.Model.Kundendaten.Kunde kunde)
        {
            if (this.applicationDefinition.getVoreinstellungenNeuKunde() == null)
            {
                return;
            }
            if (this.applicationDefinition.getVoreinstellungenNeuKunde().getAssemblyName() == string.Empty)
            {
                return;
            }

            // The preset class is built through ClassReference; a null result is skipped.
            Common_Core.Basisklassen.Interfaces.IVoreinstellungenNeuKunde voreinstellung = (Common_Core.Basisklassen.Interfaces.IVoreinstellungenNeuKunde)Common_Base.Application.ClassReference.instantiate(this.applicationDefinition.getVoreinstellungenNeuKunde());
            if (voreinstellung != null)
            {
                voreinstellung.setVoreinstellungenNeukunde(kunde);
            }
        }


        /// <summary>
        /// The name given here marks a scenario as not yet named.
        /// speicherKundeSzenarioUndMachWeiter checks for it to decide that a save needs the save-as
        /// dialog.
        /// </summary>
        private Common_Core.Model.Kundendaten.SzenarioInformationen createSzenario( Common_Base.Config.Entities.Types.ProgrammModul modul )
        {
            return new Common_Core.Model.Kundendaten.SzenarioInformationen("-1IstEinGuterName", modul.getSzenarioKlasse());
        }

        
        /// <summary>
        /// Die Methode wird ausgeführt, sobald im aktuellen Kunden etwas geändert wird.
        /// Default sind die Menu-Optionen Bearbeiten, Speichern und neues Szenario ausgeblendet, 
        /// jetzt eingeblendet und der Titel wir um ein * ergänzt.
        /// </summary>
        private void DataChangedEvent()
		{
            // Refreshes the customer name in the view before the changed flag is raised.
            this.checkView();
			this.SetDataChanged( true );
			this.view.enableSave(true);
		}


        /// <summary>
        /// Setzt die Anzeige-Elemente wie Titelleiste, Kunden-Name und Szenarien entsprechend der
        /// neuen Datenlage.
        /// </summary>
        public void checkView()
        {
            // With no current customer the view is left as it is.
            if ( this.getKunde() == null )
            {
                return;
            }
            
            this.view.setSzenarien();

            // A company gets "Firma " plus its name, so name N shows as "Firma N". A private
            // customer gets its salutation's text, a space and the name. An empty name gives an
            // empty title in both cases.
            if ( this.getKunde().getIsUnternehmen() == true )
            {
                if ( this.getKunde().getInteressent().getName() != string.Empty )
                {
                    this.view.setKundenName("Firma " + this.getKunde().getInteressent().getName());
                }
                if ( this.getKunde().getInteressent().getName() == string.Empty )
                {
                    this.view.setKundenName( string.Empty );
                }
            }
            else 
            { 
                if( this.getKunde().getInteressent().getName() != string.Empty )
                {
                    this.view.setKundenName( Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(this.getKunde().getInteressent().getAnrede() ).getText() + " " + this.getKunde().getInteressent().getName() );
                }
                else
                {
                    this.view.setKundenName( string.Empty );
                }
            }
        }


		/// <summary>
		/// Wird beim Startvorgang aufgerufen.
		/// </summary>
        public void applicationStarted( bool isUnternehmen )
		{
            // Opens the default module at startup only when the definition asks for that;
            // otherwise no module is loaded.
            if ( this.applicationDefinition.isOpenDefaultModul() == true )
            {
                this.requestChangeToModul( this.applicationDefinition.getDefaultModul(), isUnternehmen );
            }
		}



        /// <summary>
        /// Always switches to the given module, whatever isOpenDefaultModul says.
        /// </summary>
        public void applicationStarted(bool isUnternehmen, Common_Base.Config.Entities.Types.ProgrammModul programmModul)
        {
            this.requestChangeToModul(programmModul, isUnternehmen);
        }


		/// <summary>
		/// Wird beim Beenden des Prgramms aufgerufen.
		/// </summary>
		/// <param name="kunde">Der aktuelle Kunde</param>
        private void applicationShutdown(object kunde, bool isUnternehmen)
        {
            ((System.Windows.Forms.Form)this.view).Close();
        }


        /// <summary>
        /// Methode wird ausgeführt, wenn der Hilfe Button im View angeklickt wird
        /// </summary>
        internal void requestHelp()
        {
            // Without a current control there is nothing to show help for.
            if (this.aktuellesControl == null)
            {
                return;
            }
            if ( this.getKunde() != null )
            {
                // Help is chosen by the current program's identifier and the full type name of the
                // current control.
                Common_UI.Util.Hilfe.showHelp( this.getKunde().getAktuellesProgramm().getProgrammIdentifier(), this.aktuellesControl.GetType().ToString() );
            }

            /* Kein Kunde, Controll wird direkt von aussen gestartet */
            else
            {
                // Without a customer, no program identifier is passed, only the control's type
                // name.
                Common_UI.Util.Hilfe.showHelp( null, this.aktuellesControl.GetType().ToString() );
            }
        }

        /// <summary>
        /// The only writer of dataChanged; it also turns the view's save button on or off to match.
        /// </summary>
        public void SetDataChanged(bool value)
        {
            this.dataChanged = value;
            this.view.enableSave(value);
        }


        public void SetKundenName(string data)
        {
            this.view.setKundenName( data );
        }


        public void registerModulNavigation(Common_UI.Application.Interfaces.IModulNavigation pNavi)
        {
            this.modulNavigation = pNavi;
            // Element requests from module navigation go straight into requestChangeToElement.
            this.modulNavigation.requestChangeToElement += new Common_UI.Delegates.RequestNavigationChange( this.requestChangeToElement );
        }

        
        public void registerApplicationNavigation(Common_UI.Application.Interfaces.IApplicationNavigation pApplicationNavigation)
        {
            // A null navigation is ignored, so module requests then never reach this controller.
            if ( pApplicationNavigation == null)
            {
                return;
            }
            this.applicationNavigation = pApplicationNavigation;
            this.applicationNavigation.requestChangeToModul += new Common_UI.Delegates.RequestModulChange( this.requestChangeToModul );
        }

        /// <summary>
        /// Must run before any module switch, since most handlers read the definition without a
        /// null check.
        /// </summary>
        public void registerApplicationDefinition(Common_Base.Config.Entities.ApplicationDefinition definition)
        {
            this.applicationDefinition = definition;
        }


        /// <summary>
        /// registriert ein Control an der Navigation
        /// </summary>
        /// <param name="pControl">das Control</param>		
        public void registerControl(Common_UI.Application.Interfaces.IControl pControl)
        {
            // Each call adds one more subscription; deregisterControl removes one again, because
            // delegates with the same target and method compare equal.
            pControl.requestChangeToElement += new Common_UI.Delegates.RequestNavigationChange( this.requestChangeToElement );
        }


        public void deregisterControl(Common_UI.Application.Interfaces.IControl control)
        {
            control.requestChangeToElement -= new Common_UI.Delegates.RequestNavigationChange( this.requestChangeToElement );
        }


		/// <summary>
		/// registriert das Model für Änderungen am Gesamt-Kunden.
		/// </summary>
        public void registerModel()
        {
            // Nothing is subscribed while no customer is current.
            if (this.getKunde() == null)
            {
                return;
            }

            /*Registrierung für Änderungsmeldungen am Kunden*/
            if ( this.getKunde() != null )
            {
                // Removing before adding keeps a single subscription, even though this runs on
                // every element switch.
                this.getKunde().DataChangedEvent -= new Common_Base.Delegates.DataChanged( this.DataChangedEvent );
            }
            this.registerDataUpdateEvent();
        }


		/// <summary>
		/// registriert das Model für Änderungsmeldungen am Gesamt-Kunden
		/// und andere Funktionen die nur dann registriert werden brauchen, wenn 
		/// ein Kunde aktiv ist.
		/// </summary>
        private void registerDataUpdateEvent()
        {
            /*Registrierung für Änderungsmeldungen am Kunden*/
            this.getKunde().DataChangedEvent += new Common_Base.Delegates.DataChanged( this.DataChangedEvent );
        }

        /// <summary>
        /// Null while no module is loaded or while a switch is tearing the control down.
        /// </summary>
        public Common_UI.Application.Interfaces.IControl getAktuellesControl()
        {
            return this.aktuellesControl;
        }

		private bool isDataChanged()
		{
			return this.dataChanged;
		}

        private void fireModulChanged(object o)
        {
            // Raised only when there are subscribers, so an event with none does not throw.
            if ( this.ModulGeaendert != null )
            {
                this.ModulGeaendert( o );
            }
        }

        /// <summary>
        /// löst das Feuern des Delegates NavigationChanged aus
        /// </summary>
        /// <param name="eintrag">der Navigations-Eintrag</param>
        private void fireNavigationChanged(Common_Base.Config.Entities.Types.NavigationEntry eintrag)
        {
            if (this.NavigationGeaendert != null)
            {
                this.NavigationGeaendert(eintrag);
            }
        }

        /// <summary>
        /// Reads entry 0 of the list, so the list must not be empty. NavigationGeaendert is raised
        /// only when RefreshNavigation has subscribers.
        /// </summary>
        public void fireRefreshNavigationChanged(EvraRia.Collection.Interfaces.IListJN<Common_Base.Config.Entities.Types.NavigationEntry> navigation)
        {
            if (this.RefreshNavigation != null)
            {
                this.RefreshNavigation(navigation);
                this.fireNavigationChanged(navigation.get(0));
            }
        }
	}
}
