/*
 * Holds one scenario's data for the three products GIR, FKP and GNP and derives how suitable each
 * product is. initSzenario creates three Versorgungsweg objects, two InvestmentData objects (one
 * for FKP, one for GNP) and an InvestmentFragen object. initKunde and addEvents use those objects,
 * so they need initSzenario to have run first. addEvents routes every change in them into this
 * scenario's data-changed event. getEignungNachVorgaben rates each product against its entry
 * rules. getEignungNachProduktwuensche adds the points of the answered Produktwunsch questions,
 * turns the sums into a suitability per product, and sets the GNP FENTATIA share from the answers
 * to questions 5 and 9.
 */
#region Using directives
using EvnoTo.EBT.Model.Types;
using Common_Base_Calc.Types.Enums;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvnoTo.INVEST.Model.Types.Enums;
using Common_Base.Delegates;
using SyraNor.Quotes.QuariNia.Contacts;

using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using System;
using System.Collections.Generic;
using EvraRia.Collection.Interfaces;

#endregion

namespace EvnoTo.EBT.Model.SzenarioDaten
{
    /// <summary>
    /// Schlüsselklasse für die Berechnung mit den Produkten
    /// </summary>
    public class EBTSzenario : Szenario
    {
        #region members

        /// <summary>
        /// Error texts per product. getEignungNachVorgaben clears and refills them on each call,
        /// and an empty string means that product's rules passed.
        /// </summary>
        string vorgabenErrorGIR = string.Empty;
        string vorgabenErrorFKP = string.Empty;
        string vorgabenErrorGNP = string.Empty;

        #region private members

        private VersorgungswegCLFKP versorgungswegCLFKP;
        private VersorgungswegPRIDEREN versorgungswegPRIDEREN;
        private VersorgungswegCLGNP versorgungswegCLGNP;
        /// <summary>
        /// Stays null until setProduktwuensche, the Produktwuensche property or
        /// getProduktwuenscheList fills it. isAlleFragenBeantwortet, resetProduktwuensche,
        /// getPunkteAlleProduktwuensche and getEignungNachProduktwuensche use it without a null
        /// check, so it must be set before they run.
        /// </summary>
        private IListJN<Produktwunsch> produktwuensche = null;
        private InvestmentData investmentDataFKP;
        /// <summary>
        /// VersorgungswegCL.getAnteilFENTATIA reads the Investmentwahl and FENTATIA fund share of
        /// this GNP object through the Kunde's scenario.
        /// </summary>
        private InvestmentData investmentDataGNP;
        private InvestmentFragen investmentFragen;

        #endregion

        /// <summary>
        /// Punkte eines Produktwunsches für GIR, FKP und GNP
        /// </summary>
        /// <returns></returns>
        private static int[] getPunkteProProduktwunsch(Produktwunsch p)
        {
            // Stays null for any status other than the four handled below, such as NICHT_GESETZT,
            // and callers treat null as an unanswered question.
            int[] punkteproFrage = null;
            switch (p.getFrageStatus())
            {
                // SEHR_WICHTIG and FLEXIBILITAET share the "sehr wichtig" points table. The row is
                // picked by the question index, and slots 0, 1 and 2 hold the GIR, FKP and GNP
                // points.
                case ProduktwunschStatus.SEHR_WICHTIG:
                case ProduktwunschStatus.FLEXIBILITAET:
                    punkteproFrage = new int[3];
                    punkteproFrage[0] = Produktwunsch.getPunkteSehrWichtig()[p.getFrageIndex()].getGIR();
                    punkteproFrage[1] = Produktwunsch.getPunkteSehrWichtig()[p.getFrageIndex()].getFKP();
                    punkteproFrage[2] = Produktwunsch.getPunkteSehrWichtig()[p.getFrageIndex()].getGNP();
                    break;

                // WENIGER_WICHTIG and KAPITALGARANTIE share the "weniger wichtig" table, with the
                // same slot order of GIR, FKP, GNP.
                case ProduktwunschStatus.WENIGER_WICHTIG:
                case ProduktwunschStatus.KAPITALGARANTIE:
                    punkteproFrage = new int[3];
                    punkteproFrage[0] = Produktwunsch.getPunkteWenigerWichtig()[p.getFrageIndex()].getGIR();
                    punkteproFrage[1] = Produktwunsch.getPunkteWenigerWichtig()[p.getFrageIndex()].getFKP();
                    punkteproFrage[2] = Produktwunsch.getPunkteWenigerWichtig()[p.getFrageIndex()].getGNP();
                    break;
            }
            return punkteproFrage;
        }

        #endregion members 

        #region SzenarioDaten
        public void setVersorgungswegCLFKP(VersorgungswegCLFKP value)
        {
            this.versorgungswegCLFKP = value;
        }
        public VersorgungswegCLFKP getVersorgungswegCLFKP()
        {
            return this.versorgungswegCLFKP;

        }

        public void setVersorgungswegPRIDEREN(VersorgungswegPRIDEREN value)
        {
            this.versorgungswegPRIDEREN = value;
        }
        public VersorgungswegPRIDEREN getVersorgungswegPRIDEREN()
        {
            return this.versorgungswegPRIDEREN;
        }

        public void setVersorgungswegCLGNP(VersorgungswegCLGNP value)
        {
            this.versorgungswegCLGNP = value;

        }
        public VersorgungswegCLGNP getVersorgungswegCLGNP()
        {
            return this.versorgungswegCLGNP;

        }
        public void setInvestmentDataFKP(InvestmentData value)
        {
            this.investmentDataFKP = value;
        }
        public InvestmentData getInvestmentDataFKP()
        {
            return this.investmentDataFKP;

        }
        public void setInvestmentDataGNP(InvestmentData value)
        {
            this.investmentDataGNP = value;
        }
        public InvestmentData getInvestmentDataGNP()
        {
            return this.investmentDataGNP;

        }
        public void setInvestmentFragen(InvestmentFragen value)
        {
            this.investmentFragen = value;
        }
        public InvestmentFragen getInvestmentFragen()
        {
            return this.investmentFragen;

        }
        #endregion SzenarioDaten

        #region Initialize and Deinitialize methods


        /// <summary>
        /// The base setup runs first, then all six product objects are created fresh. The two
        /// InvestmentData instances differ only in their Produktauswahl, which ties each one to FKP
        /// or GNP.
        /// </summary>
        protected override void initSzenario()
        {
            base.initSzenario();
            this.versorgungswegCLGNP = new VersorgungswegCLGNP();
            this.versorgungswegPRIDEREN = new VersorgungswegPRIDEREN();
            this.versorgungswegCLFKP = new VersorgungswegCLFKP();

            // set produkt specific investment Data
            this.investmentDataFKP = new EvnoTo.INVEST.Model.Szenariodaten.InvestmentData();
            this.investmentDataGNP = new EvnoTo.INVEST.Model.Szenariodaten.InvestmentData();
            this.investmentDataFKP.setProduktauswahl(EvnoTo.INVEST.Model.Types.Enums.Produktauswahl.FKP);
            this.investmentDataGNP.setProduktauswahl(EvnoTo.INVEST.Model.Types.Enums.Produktauswahl.GNP);

            this.investmentFragen = new EvnoTo.INVEST.Model.Szenariodaten.InvestmentFragen();
        }

        /// <summary>
        /// Hands the scenario's Kunde to all six product objects before the base class finishes its
        /// own customer setup. It needs initSzenario to have run, or these calls hit null fields.
        /// </summary>
        public override void initKunde()
        {
            this.versorgungswegCLGNP.setKunde(this.getKunde());
            this.versorgungswegPRIDEREN.setKunde(this.getKunde());
            this.versorgungswegCLFKP.setKunde(this.getKunde());
            this.investmentDataFKP.setKunde(this.getKunde());
            this.investmentDataGNP.setKunde(this.getKunde());
            this.investmentFragen.setKunde(this.getKunde());
            base.initKunde();
        }

        /// <summary>
        /// Drops the references after the base teardown. After this, initKunde, addEvents,
        /// removeEvents and the getters see null until initSzenario runs again.
        /// </summary>
        public override void deinitSzenario()
        {
            base.deinitSzenario();
            if (this.versorgungswegCLGNP != null)
            {
                this.versorgungswegCLGNP = null;
            }
            if (this.versorgungswegPRIDEREN != null)
            {
                this.versorgungswegPRIDEREN = null;
            }
            if (this.versorgungswegCLFKP != null)
            {
                this.versorgungswegCLFKP = null;
            }
            if (this.investmentDataFKP != null)
            {
                this.investmentDataFKP = null;
            }
            if (this.investmentDataGNP != null)
            {
                this.investmentDataGNP = null;
            }
            if (this.investmentFragen != null)
            {
                this.investmentFragen = null;
            }
        }


        #endregion Initialize and Deinitialize methods

        #region wir bindet sich hier an die daten und informiert sich bei veränderung ?

        #region Data Changed

        #region AddEvents
        /// <summary>
        /// Registers the same handler on all six product objects, so a change in any one of them
        /// raises this scenario's data-changed event.
        /// </summary>
        public override void addEvents()
        {
            base.addEvents();
            this.versorgungswegCLFKP.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
            this.versorgungswegPRIDEREN.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
            this.versorgungswegCLGNP.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
            this.investmentDataFKP.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
            this.investmentDataGNP.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
            this.investmentFragen.registerDataChangedEvent(new DataChanged(doDataChangedEvent));
        }

        #endregion
        #region RemoveEvents
        /// <summary>
        /// Mirrors addEvents for the same six objects, each time passing a new delegate for the
        /// same method and target.
        /// </summary>
        public override void removeEvents()
        {
            base.removeEvents();
            this.versorgungswegCLFKP.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
            this.versorgungswegPRIDEREN.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
            this.versorgungswegCLGNP.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
            this.investmentDataFKP.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
            this.investmentDataGNP.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
            this.investmentFragen.deregisterDataChangedEvent(new DataChanged(doDataChangedEvent));
        }
        #endregion

        #endregion

        #endregion 

        /// <summary>
        /// die Liste der Produktwünsche
        /// </summary>
        /// <param name="value"></param>
        public void setProduktwuensche(IListJN<Produktwunsch> value)
        {
            this.produktwuensche = value;
        }
        public IListJN<Produktwunsch> getProduktwuensche()
        {
            return this.produktwuensche;
        }

        /// <summary>
        /// prüft ob alle Fragen zu den Produktwünschen beantwortet wurden
        /// </summary>
        /// <returns></returns>
        public bool isAlleFragenBeantwortet()
        {
            // Returns true for an empty list and stops at the first entry whose status yields no
            // points.
            bool fragenBeantwortet = true;

            for (int i = 0; i < this.produktwuensche.size(); i++)
            {
                int[] punkteproFrage = getPunkteProProduktwunsch(this.produktwuensche.get(i));

                if (punkteproFrage == null)
                {
                    fragenBeantwortet = false;
                    break;
                }
            }
            return fragenBeantwortet;
        }
        /// <summary>
        /// holt die Liste mit den fertigen Produktwünschen
        /// </summary>
        /// <returns></returns>
        public IListJN<Produktwunsch> getProduktwuenscheList()
        {
            // Builds the default list only when none exists or it is empty: one Produktwunsch per
            // question index, from 0 to getFrageCount() - 1. A non-empty list is returned as it
            // is, whatever its length.
            if (this.produktwuensche == null || this.produktwuensche.size() == 0)
            {
                this.produktwuensche = new ListJN<Produktwunsch>();
                for (int i = 0; i < Produktwunsch.getFrageCount(); i++)
                {
                    this.produktwuensche.add(new Produktwunsch(i));
                }
            }
            return this.produktwuensche;
        }

        /// <summary>
        /// setzt alle Produktwünsche auf nicht gesetzt
        /// </summary>
        public void resetProduktwuensche()
        {
            // Loops over getFrageCount(), not the list size, so the list must already hold at
            // least that many entries.
            for (int i = 0; i < Produktwunsch.getFrageCount(); i++)
            {
                this.produktwuensche.get(i).setFrageStatus(ProduktwunschStatus.NICHT_GESETZT);
            }
            // Puts the GNP FENTATIA share back to 100, the same starting value VersorgungswegCL
            // gives its anteilFENTATIA field.
            versorgungswegCLGNP.setAnteilFENTATIA(100);
        }
        /// <summary>
        /// die Punkte in einem Dictionary aufbereitet.
        /// </summary>
        /// <returns></returns>
        public Dictionary<string, int[]> getPunkteAlleProduktwuensche()
        {
            // Keys are the question texts. Dictionary.Add throws ArgumentException if two
            // questions share a text.
            Dictionary<string, int[]> punkte = new Dictionary<string, int[]>();
            for (int i = 0; i < this.produktwuensche.size(); i++)
            {
                int[] punkteProFrage = getPunkteProProduktwunsch(this.produktwuensche.get(i));
                if (punkteProFrage != null)
                {
                    punkte.Add(this.produktwuensche.get(i).getFrageText(), punkteProFrage);
                }
                else
                {
                    // One unanswered question turns the whole result into null instead of a
                    // partial map. An empty list gives an empty map.
                    punkte = null;
                    break;
                }
            }
            return punkte;
        }

        #region spezielle produktvorgaben.

        /// <summary>
        /// sollte beim GIR eine Vorgabe nicht korrekt sein.
        /// </summary>
        /// <returns></returns>
        public string getVorgabenErrorGIR()
        {
            return this.vorgabenErrorGIR;
        }
        /// <summary>
        /// sollte beim FKP eine Vorgabe nicht korrekt sein.
        /// </summary>
        /// <returns></returns>
        public string getVorgabenErrorFKP()
        {
            return this.vorgabenErrorFKP;
        }
        /// <summary>
        /// sollte beim GNP eine Vorgabe nicht korrekt sein.
        /// </summary>
        /// <returns></returns>
        public string getVorgabenErrorGNP()
        {
            return this.vorgabenErrorGNP;
        }

        /// <summary>
        /// holt die einzelne Eignung der Produkte nach den Vorgaben
        /// </summary>
        /// <returns></returns>
        public IDictionary<EBTProdukt, Eignung> getEignungNachVorgaben()
        {
            // Clearing first keeps a previous call's messages from surviving when a product now
            // passes.
            vorgabenErrorGIR = string.Empty;
            vorgabenErrorFKP = string.Empty; 
            vorgabenErrorGNP= string.Empty;

            IDictionary<EBTProdukt, Eignung> erg = new Dictionary<EBTProdukt, Eignung>();

            // All three products are checked against the same inputs: the investment amount of the
            // FKP path, the customer's exact age at the FKP insurance start, and the retirement
            // age from the customer's base data.
            decimal anlagebetrag = this.getVersorgungswegCLFKP().getAnlagebetrag();
            int alter = this.getKunde().getInteressent().getAlterExakt(this.getVersorgungswegCLFKP().getVersicherungsbeginn());
            int ralter = this.getKunde().getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(VIPA.VI);

            // GIR
            vorgabenErrorGIR = this.versorgungswegPRIDEREN.getErrorText(anlagebetrag, ralter, alter);
            // GIR fails only on a non-empty error text.
            bool nichtGIR = vorgabenErrorGIR.Length > 0;


            // FKP
            vorgabenErrorFKP = this.versorgungswegCLFKP.getErrorText(anlagebetrag, ralter, alter);
            // FKP and GNP also fail when their immediate-annuity flag is set, even with no error
            // text.
            bool nichtFKP = vorgabenErrorFKP.Length > 0 || this.versorgungswegCLFKP.isSofortBeginnendeRente();

            // GNP
            vorgabenErrorGNP = this.versorgungswegCLGNP.getErrorText(anlagebetrag, ralter, alter);
            bool nichtGNP = vorgabenErrorGNP.Length > 0 || this.versorgungswegCLGNP.isSofortBeginnendeRente();


            // A failing product is rated WEDER_NOCH and its Umsetzung is switched off. A passing
            // product is rated GEEIGNET, but its Umsetzung is not switched back on here. The map
            // always ends up with all three keys.
            if (nichtGIR)
            {
                erg.Add(EBTProdukt.GIR, Eignung.WEDER_NOCH);
                versorgungswegPRIDEREN.setUmsetzung(false);
            }
            else
            {
                erg.Add(EBTProdukt.GIR, Eignung.GEEIGNET);
            }

            if (nichtFKP)
            {
                erg.Add(EBTProdukt.FKP, Eignung.WEDER_NOCH);
                versorgungswegCLFKP.setUmsetzung(false);
            }
            else
            {
                erg.Add(EBTProdukt.FKP, Eignung.GEEIGNET);
            }
            if (nichtGNP)
            {
                erg.Add(EBTProdukt.GNP, Eignung.WEDER_NOCH);
                versorgungswegCLGNP.setUmsetzung(false);
            }
            else
            {
                erg.Add(EBTProdukt.GNP, Eignung.GEEIGNET);
            }



            return erg;
        }
        #endregion
        

        /// <summary>
        /// die einzelne Eignung der Produkte nach den Vorgaben und den Produktwünsche
        /// </summary>
        /// <returns></returns>
        public IDictionary<EBTProdukt, Eignung> getEignungNachProduktwuensche()
        {

            // Runs the rule check first, so its side effects (error texts, Umsetzung switched off)
            // happen on every call of this method too.
            IDictionary<EBTProdukt, Eignung> erg = this.getEignungNachVorgaben();

            int pGIR = 0;
            int pFKP = 0;
            int pGNP = 0;
            int i = 0; 
            int[] punkteproFrage;
                // holen der fragen und antworten als punkte
            for (; i < produktwuensche.size(); i++)
            {
                punkteproFrage = getPunkteProProduktwunsch(this.produktwuensche.get(i));

                if (punkteproFrage == null)
                {
                    break;
                }

                pGIR += punkteproFrage[0];
                pFKP += punkteproFrage[1];
                pGNP += punkteproFrage[2];
            }
            // All three results stay NONE unless isAlleFragenBeantwortet holds.
            Eignung egir = Eignung.NONE, efkp = Eignung.NONE, egnp = Eignung.NONE;

            if (isAlleFragenBeantwortet())
            {
                // die Punkte auswerten
                // GIR
                if (erg[EBTProdukt.GIR] == Eignung.GEEIGNET)
                {
                    if (pGIR >= 13)
                    {
                        egir = Eignung.GEEIGNET;
                    }
                    else if (pGIR >= 11)
                    {
                        egir = Eignung.BEDINGT_GEEIGNET;
                    }
                    else
                    {
                        egir = Eignung.WEDER_NOCH;
                    }
                }
                else
                {
                    egir = Eignung.WEDER_NOCH;
                }
                // FKP
                if (erg[EBTProdukt.FKP] == Eignung.GEEIGNET)
                {
                    if (pFKP >= 14)
                    {
                        efkp = Eignung.GEEIGNET;
                    }
                    else if (pFKP >= 11)
                    {
                        efkp = Eignung.BEDINGT_GEEIGNET;
                    }
                    else
                    {
                        efkp = Eignung.WEDER_NOCH;
                    }
                }
                else
                {
                    efkp = Eignung.WEDER_NOCH;
                }

                // GNP
                if (erg[EBTProdukt.GNP] == Eignung.GEEIGNET)
                {
                    if (pGNP >= 15)
                    {
                        egnp = Eignung.GEEIGNET;
                    }
                    else if (pGNP >= 11)
                    {
                        egnp = Eignung.BEDINGT_GEEIGNET;
                    }
                    else
                    {
                        egnp = Eignung.WEDER_NOCH;
                    }
                }
                else
                {
                    egnp = Eignung.WEDER_NOCH;
                }
            }

            // muss hier die Eignung zurückgeliefert werden.

            //sollte der FENTATIA bei invest GNP dann aber noch neu bestimmt werden.
            IDictionary<EBTProdukt, Eignung> rslt = new Dictionary<EBTProdukt, Eignung>();
            rslt.Add(EBTProdukt.GIR, egir);
            rslt.Add(EBTProdukt.FKP, efkp);
            rslt.Add(EBTProdukt.GNP, egnp);

            // Runs even when questions are unanswered, and in that case the 100 branch of the
            // FENTATIA rule usually applies.
            setPunkteDataFENTATIA();

            return rslt;
        }

        /// <summary>
        /// Methode öffentlich machen, da der Sonderfall mit der Vorsicht im invest datafkp das updateRadioButton auslösen muss.
        /// Viewebene muss updateRadioButton aufrufen.
        /// </summary>
        public void DoDataChangedEvent()
        {
            doDataChangedEvent();
        }
        

        /// <summary>
        /// logik für den FENTATIA-Anteil, dieser wird aus den antworten der Produktwünsche generiert
        /// </summary>
        private void setPunkteDataFENTATIA()
        {
            // If no answers exist yet, this builds the default list. Indexes 4 and 8 are questions
            // 5 and 9, so the list needs at least nine entries.
            IListJN<Produktwunsch> punkteZuFragen = this.getProduktwuenscheList();

            // Frage 5
            ProduktwunschStatus punkteFrage5 = punkteZuFragen.get(4).FrageStatus;

            // Frage 9
            ProduktwunschStatus punkteFrage9 = punkteZuFragen.get(8).FrageStatus;

            // Question 5 "sehr wichtig" with question 9 "weniger wichtig" gives a FENTATIA share
            // of 0. The Versorgungsweg takes the share as a whole percent, while InvestmentData
            // takes it as a fraction, here 0.0m.
            if (punkteFrage5 == ProduktwunschStatus.SEHR_WICHTIG && punkteFrage9 == ProduktwunschStatus.WENIGER_WICHTIG)
            {
                this.versorgungswegCLGNP.setAnteilFENTATIA(0);
                this.investmentDataGNP.setFENTATIAFondsAnteilDefault(0.0m);
            }
            else
                if (punkteFrage5 == ProduktwunschStatus.SEHR_WICHTIG && punkteFrage9 == ProduktwunschStatus.SEHR_WICHTIG ||
                   punkteFrage5 == ProduktwunschStatus.WENIGER_WICHTIG && punkteFrage9 == ProduktwunschStatus.WENIGER_WICHTIG)
                {
                    this.versorgungswegCLGNP.setAnteilFENTATIA(50);
                    this.investmentDataGNP.setFENTATIAFondsAnteilDefault(0.5m);
                }
                else
                {
                    // Every other combination, including unanswered, FLEXIBILITAET and
                    // KAPITALGARANTIE answers, gives the full 100 percent, which is 1 as a
                    // fraction.
                    this.versorgungswegCLGNP.setAnteilFENTATIA(100);
                    this.investmentDataGNP.setFENTATIAFondsAnteilDefault(1);
                }

        }
        #region invest
        /// <summary>
        /// will der user die Umsetzung des invest
        /// </summary>
        bool umsetzungInvestGIR = false;
        public void setUmsetzungInvestGIR(bool value)
        {
            // A plain flag. Setting it raises no data-changed event.
            this.umsetzungInvestGIR = value;
        }
        public bool isUmsetzungInvestGIR()
        {
            return this.umsetzungInvestGIR;
        }

        /// <summary>
        /// der gewünschte anlagertyp des users
        /// </summary>
        private Anlegertyp anlegertyp = Anlegertyp.NONE;
        public void setAnlegertyp(Anlegertyp value)
        {
            // Starts as Anlegertyp.NONE until the user picks a type.
            this.anlegertyp = value;
        }
        public Anlegertyp getAnlegertyp()
        {
            return this.anlegertyp;
        }
        #endregion

        #region getFondInformation
        /// <summary>
        /// holt die textinformation zu der Art von Fondsportfolio abhängig vom GIR
        /// </summary>
        /// <returns></returns>
        public String getTextFondsportfolio()
        {
            // Needs initSzenario first, because the PRIDEREN path is read directly. Any FondtypGIR
            // other than CHANCE and BALANCE gets the default text.
            switch (this.getVersorgungswegPRIDEREN().getFondtypGir())
            {
                case FondtypGIR.CHANCE:
                    return "Fokus auf langfristigem Wachstum bei einem ausgewogenen Portfolio aus weltweiten Aktien, festverzinslichen Wertpapieren und Anlagen am Geldmarkt durch Wertsteigerung der Kapitalanlagen und Wiederanlage der Kapitalerträge.\n" +
                        "Aktien- und Rentengewichtung ist gleich.";
                case FondtypGIR.BALANCE:
                    return "Fokus auf langfristigem Wertzuwachs sowohl durch Wertsteigerungen der Kapitalanlagen als auch durch Wiederanlage.\n" +
                        "Die Rentengewichtung ist höher als die Aktiengewichtung.";
                default:
                    return "Fokus auf langfristigem Wertzuwachs sowohl durch Wertsteigerungen der Kapitalanlagen als auch durch Wiederanlage.\n" +
                        "Langfristige Wachstumsziele können durch einen geringen Anteil an Aktien erzielt werden.";

            }
        }
        #endregion

        #region Properties

        /// <summary>
        /// For check config
        /// </summary>
        public VersorgungswegCLFKP VersorgungswegCLFKP
        {
            get { return this.getVersorgungswegCLFKP(); }
            set { this.setVersorgungswegCLFKP(value); }
        }
        /// <summary>
        /// For check config
        /// </summary>
        public VersorgungswegPRIDEREN VersorgungswegPRIDEREN
        {
            get { return this.getVersorgungswegPRIDEREN(); }
            set { this.setVersorgungswegPRIDEREN(value); }
        }
        /// <summary>
        /// For check config
        /// </summary>
        public VersorgungswegCLGNP VersorgungswegCLGNP
        {
            get { return this.getVersorgungswegCLGNP(); }
            set { this.setVersorgungswegCLGNP(value); }
        }

        /// <summary>
        /// For check config
        /// </summary>
        public ListJN<Produktwunsch> Produktwuensche
        {
            // The getter casts to ListJN, so a different IListJN implementation passed to
            // setProduktwuensche makes it throw InvalidCastException, while null passes through as
            // null. The setter writes the field directly.
            get { return (ListJN<Produktwunsch>)this.getProduktwuensche(); }
            set { this.produktwuensche = value; }
        }

        /// <summary>
        /// For check config
        /// </summary>
        public InvestmentData InvestmentDataFKP
        {
            get { return this.getInvestmentDataFKP(); }
            set { this.setInvestmentDataFKP(value); }
        }

        /// <summary>
        /// For check config
        /// </summary>
        public InvestmentData InvestmentDataGNP
        {
            get { return this.getInvestmentDataGNP(); }
            set { this.setInvestmentDataGNP(value); }
        }

        /// <summary>
        /// For check config
        /// </summary>
        public InvestmentFragen InvestmentFragen
        {
            get { return this.getInvestmentFragen(); }
            set { this.setInvestmentFragen(value); }
        }

        /// <summary>
        /// For check config
        /// </summary>
        public bool UmsetzungInvestGIR
        {
            get { return this.isUmsetzungInvestGIR(); }
            set { this.setUmsetzungInvestGIR(value); }
        }

        /// <summary>
        /// For check config 
        /// </summary>
        public Anlegertyp Anlegertyp
        {
            get { return this.getAnlegertyp(); }
            set { this.setAnlegertyp(value); }
        }

        #endregion
    }

}
