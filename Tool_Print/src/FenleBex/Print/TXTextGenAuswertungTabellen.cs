/*
 * Overrides two steps of the shared print text generator for the pension-path evaluation tables.
 * fillVersorgungswegeRente runs a tax-savings calculation for the current customer. For each of
 * eight pension paths, it lets the customer's FenleBex scenario build a path object from figures
 * of that result and stores the object on the generator. ErsetzeTextvariablen first lets the base
 * class replace its text variables. It then reads the stored paths back and hands each one not
 * flagged as ignored to setVersorgungswegeRente in its own one-element list. The two methods share
 * the per-path values through the inherited getters and setters.
 */
namespace Tool_Print.FenleBex.Print {
    using ZaldeNor.Steuerersparnis.Input;
    using ZaldeNor.Steuerersparnis.Output;
    using Common_Base_Calc.Util;
    using Common_Core.Model.Adapter.Steuerersparnis;
    using Common_Core.Model.Adapter.Steuerersparnis.Input;
    using Common_Core.Model.SzenarioDaten;
    using EvraRia.Collection;
    using EvraRia.Collection.Interfaces;
    using Tool_Core.FenleBex.Model.SzenarioDaten;

    /// <summary>
    /// Declares no fields of its own, so all state it reads or writes lives in the base class.
    /// </summary>
    public class TXTextGenAuswertungTabellen : Common_Print.TextGenerators.TXTextGenAuswertungTabellen {
        #region ATTRIBUTE

        #endregion ATTRIBUTE

        #region METHODEN

        /// <summary>
        /// Builds the path objects in a fixed order: Basisrente, bAV, Pensionskasse, Pensionsfonds,
        /// Unterstützungskasse, Direktzusage, klassische Rente, Riester. For each path it calls the
        /// scenario's getter once without arguments to read the insurance start, then calls the
        /// overload with arguments to get the object that is stored.
        /// </summary>
        protected override void fillVersorgungswegeRente() {
            // The customer's scenario must be a FenleBexSzenario; any other scenario type throws an
            // InvalidCastException here.
            FenleBexSzenario Szenario = (FenleBexSzenario) this.getKunde().getSzenario();
            // The input is built from the whole customer and given to the service at construction.
            // All output below comes from this one service instance, so all eight paths use the
            // same calculation.
            IInputSteuerersparnis Input = new InputSteuerersparnis(this.getKunde());
            SteuerersparnisService Verarbeitung = new SteuerersparnisService(Input);
            IOutputSteuerersparnis Output = Verarbeitung.getOutputSteuerersparnis();
            // Read once and passed to every path, together with the value from
            // getSteuerersparnisAlterseinkuenftegesetz and the average total saving from
            // getGesamtErsparnisSchnitt.
            decimal steuererspsparnisAlterseinkuenftegesetz = Output.getSteuerersparnisAlterseinkuenftegesetzSchnitt();

            // ListHelper.getJahresWertBetragDatum gets the total-savings list and this path's
            // insurance start from getVersicherungsbeginnVI, and its result is the first argument.
            // That argument is the only one that varies per path; the other three are the same for
            // every path.
            this.setVersorgungsWegBasisrente(Szenario.getVersorgungsWegBasisrente(ListHelper.getJahresWertBetragDatum(Output.getGesamtersparnis(), Szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI())
                                        , steuererspsparnisAlterseinkuenftegesetz, Output.getSteuerersparnisAlterseinkuenftegesetz(), Output.getGesamtErsparnisSchnitt()));
            // Each remaining path repeats this pattern; only the scenario getter used for the
            // insurance start and the setter that stores the result change.
            this.setVersorgungsWegBetrieblicheAltersVorsorge(Szenario.getVersorgungsWegBetrieblicheAltersVorsorge(ListHelper.getJahresWertBetragDatum(Output.getGesamtersparnis(), Szenario.getVersorgungsWegBetrieblicheAltersVorsorge().getVersicherungsbeginnVI())
                                        , steuererspsparnisAlterseinkuenftegesetz, Output.getSteuerersparnisAlterseinkuenftegesetz(), Output.getGesamtErsparnisSchnitt()));
            this.setVersorgungsWegBAVPensionskasse(Szenario.getVersorgungsWegBAVPensionskasse(ListHelper.getJahresWertBetragDatum(Output.getGesamtersparnis(), Szenario.getVersorgungsWegBAVPensionskasse().getVersicherungsbeginnVI())
                                        , steuererspsparnisAlterseinkuenftegesetz, Output.getSteuerersparnisAlterseinkuenftegesetz(), Output.getGesamtErsparnisSchnitt()));
            this.setVersorgungsWegBAVPensionsfonds(Szenario.getVersorgungsWegBAVPensionsfonds(ListHelper.getJahresWertBetragDatum(Output.getGesamtersparnis(), Szenario.getVersorgungsWegBAVPensionsfonds().getVersicherungsbeginnVI())
                                        , steuererspsparnisAlterseinkuenftegesetz, Output.getSteuerersparnisAlterseinkuenftegesetz(), Output.getGesamtErsparnisSchnitt()));
            this.setVersorgungsWegBAVUnterstuetzungskasse(Szenario.getVersorgungsWegBAVUnterstuetzungskasse(ListHelper.getJahresWertBetragDatum(Output.getGesamtersparnis(), Szenario.getVersorgungsWegBAVUnterstuetzungskasse().getVersicherungsbeginnVI())
                                        , steuererspsparnisAlterseinkuenftegesetz, Output.getSteuerersparnisAlterseinkuenftegesetz(), Output.getGesamtErsparnisSchnitt()));
            this.setVersorgungsWegBAVDirektzusage(Szenario.getVersorgungsWegBAVDirektzusage(ListHelper.getJahresWertBetragDatum(Output.getGesamtersparnis(), Szenario.getVersorgungsWegBAVDirektzusage().getVersicherungsbeginnVI())
                                        , steuererspsparnisAlterseinkuenftegesetz, Output.getSteuerersparnisAlterseinkuenftegesetz(), Output.getGesamtErsparnisSchnitt()));
            this.setVersorgungswegKlassischeRente(Szenario.getVersorgungswegKlassischeRente(ListHelper.getJahresWertBetragDatum(Output.getGesamtersparnis(), Szenario.getVersorgungswegKlassischeRente().getVersicherungsbeginnVI())
                                        , steuererspsparnisAlterseinkuenftegesetz, Output.getSteuerersparnisAlterseinkuenftegesetz(), Output.getGesamtErsparnisSchnitt()));
            // Riester is handled last. Like the others, its result goes to the inherited setter so
            // ErsetzeTextvariablen can read it back through the matching getter.
            this.setVersorgungsWegRiester(Szenario.getVersorgungsWegRiester(ListHelper.getJahresWertBetragDatum(Output.getGesamtersparnis(), Szenario.getVersorgungsWegRiester().getVersicherungsbeginnVI())
                                        , steuererspsparnisAlterseinkuenftegesetz, Output.getSteuerersparnisAlterseinkuenftegesetz(), Output.getGesamtErsparnisSchnitt()));
        }

        /// <summary>
        /// Runs the base replacement first, then passes the stored paths to setVersorgungswegeRente
        /// in the same fixed order as fillVersorgungswegeRente, skipping any whose isIgnore returns
        /// true. If all eight are ignored, this method never calls setVersorgungswegeRente.
        /// </summary>
        protected override void ErsetzeTextvariablen() {
            //base Implementierung macht Basis-Werte
            base.ErsetzeTextvariablen();

            #region Versorgungswege

            VersorgungsWegBasisrente wegBasisRente = this.getVersorgungsWegBasisrente();
            if (!wegBasisRente.isIgnore()) {
                // A fresh ListJN holding just this path is created for each call, so no list
                // object is shared between two calls. Each path type is added as a
                // VersorgungswegRente.
                ListJN<VersorgungswegRente> liste = new ListJN<VersorgungswegRente>();
                liste.Add(wegBasisRente);
                this.setVersorgungswegeRente(liste);
            }

            // The bAV block and every block after it follow the same check-and-pass steps, each
            // with its own new list.
            VersorgungsWegBetrieblicheAltersVorsorge wegBAV = this.getVersorgungsWegBetrieblicheAltersVorsorge();
            if (!wegBAV.isIgnore()) {
                ListJN<VersorgungswegRente> liste = new ListJN<VersorgungswegRente>();
                liste.Add(wegBAV);
                this.setVersorgungswegeRente(liste);
            }

            VersorgungsWegBAVPensionskasse wegPensionskasse = this.getVersorgungsWegBAVPensionskasse();
            if (!wegPensionskasse.isIgnore()) {
                ListJN<VersorgungswegRente> liste = new ListJN<VersorgungswegRente>();
                liste.Add(wegPensionskasse);
                this.setVersorgungswegeRente(liste);
            }

            VersorgungsWegBAVPensionsfonds wegPensionsfond = this.getVersorgungsWegBAVPensionsfonds();
            if (!wegPensionsfond.isIgnore()) {
                ListJN<VersorgungswegRente> liste = new ListJN<VersorgungswegRente>();
                liste.Add(wegPensionsfond);
                this.setVersorgungswegeRente(liste);
            }

            VersorgungsWegBAVUnterstuetzungskasse wegUnterstButtungskasse = this.getVersorgungsWegBAVUnterstuetzungskasse();
            if (!wegUnterstButtungskasse.isIgnore()) {
                ListJN<VersorgungswegRente> liste = new ListJN<VersorgungswegRente>();
                liste.Add(wegUnterstButtungskasse);
                this.setVersorgungswegeRente(liste);
            }

            VersorgungsWegBAVDirektzusage wegDirektzusage = this.getVersorgungsWegBAVDirektzusage();
            if (!wegDirektzusage.isIgnore()) {
                ListJN<VersorgungswegRente> liste = new ListJN<VersorgungswegRente>();
                liste.Add(wegDirektzusage);
                this.setVersorgungswegeRente(liste);
            }

            VersorgungswegKlassischeRente wegKlassRente = this.getVersorgungswegKlassischeRente();
            if (!wegKlassRente.isIgnore()) {
                ListJN<VersorgungswegRente> liste = new ListJN<VersorgungswegRente>();
                liste.Add(wegKlassRente);
                this.setVersorgungswegeRente(liste);
            }

            // Riester is checked last, so whenever it is not ignored it is the final call to
            // setVersorgungswegeRente in this method.
            VersorgungsWegRiester wegRiester = this.getVersorgungsWegRiester();
            if (!wegRiester.isIgnore()) {
                ListJN<VersorgungswegRente> liste = new ListJN<VersorgungswegRente>();
                liste.Add(wegRiester);
                this.setVersorgungswegeRente(liste);
            }

            #endregion Versorgungswege
        }

        #endregion METHODEN
    }
}
