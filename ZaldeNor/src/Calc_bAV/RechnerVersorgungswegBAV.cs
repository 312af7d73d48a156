/*
 * Computes the occupational pension path on top of AbstractRechnerVersorgungsweg: the constructor
 * stores the input, and berechneBAV delegates to the inherited berechneVersorgungsweg.
 * berechneAnsparphase rebuilds one Ansparphase row per contribution year from that year's BAVInput
 * record. getGefoerderterAnteilKapitalwertRentenBeginnjahr later reads those rows, so it depends
 * on them being filled first. The other overrides turn a year's gross pension into its taxable
 * part and its health and care insurance burden, depending on Rententyp and the person's insurance
 * status.
 */
using ZaldeNor.Calc_Base_Versorgungswege.Input.Types;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut.Types;
using ZaldeNor.Calc_Base_Versorgungswege.Rechner;
using ZaldeNor.Calc_Financial;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace ZaldeNor.Calc_bAV
{

    public class RechnerVersorgungswegBAV : AbstractRechnerVersorgungsweg
    {

        /// <summary>
        /// Only stores the input; all calculation happens when berechneBAV is called.
        /// </summary>
        public RechnerVersorgungswegBAV(Calc_Base_Versorgungswege.Input.VersorgungswegeInput bAVInput)
        {

            this.setInput(bAVInput);
        }

        public Calc_Base_Versorgungswege.OutPut.VersorgungswegeOutput berechneBAV()
        {

            return this.berechneVersorgungsweg();
        }

        #region Ansparphase
        /// <summary>
        /// Clears the existing rows first, so repeated runs do not append duplicate years. It then
        /// adds one row per year from the contribution start year to the savings-phase end year,
        /// both inclusive, in ascending order.
        /// </summary>
        protected override void berechneAnsparphase()
        {
            // aktuellen Bestand löschen
            this.getMyOutputVersorgung().getAnsparphase().clear();

            // Einzahlungsdatum
            this.getMyPersonendaten().getSparleistung().setEndeJahr(this.getInput().getPersonendaten(this.getVipa()).getStartdatumAnsparphaseEndjahr().getYear());

            // hier erfolgt der Ablauf pro Periode
            // vom Beitragsbeginn bis zum letzten Einzahlungsjahr
            for (int einzahlungsjahr = this.getInput().getPersonendaten(this.getVipa()).getBeitragsbeginn().getYear(); einzahlungsjahr <= this.getInput().getPersonendaten(this.getVipa()).getStartdatumAnsparphaseEndjahr().getYear(); einzahlungsjahr++)
            {

                // A year with no record gets a default BAVInput, so every year in the loop still
                // produces a row.
                BAVInput baVInput = this.getBAVInput(this.getInput().getPersonendaten(this.getVipa()).getBAVInput(), einzahlungsjahr);

                int anzahlMonate = this.getAnzahlMonateMitSparleistungJahrI(einzahlungsjahr);

                decimal arbeitgeberfoerderung; // AG Förderung

                decimal entgeltumwandlung = baVInput.getEntgeltumwandlung();
                arbeitgeberfoerderung = baVInput.getArbeitgeberfoerderung();
                // die maximal zu fördernde Sparleistung
                decimal sparleistungMaximalFoerderbar = baVInput.getSparleistungMaximalFoerderbar();
                decimal produktbeitrag = baVInput.getProduktbeitrag();
                decimal prozentualerArbeitgeberZuschuss = baVInput.getProzentualerArbeitgeberZuschuss();
                decimal hoechstbeitrag = baVInput.getHoechstbeitrag();
                // Steuerersparnis
                decimal serAgBeitrag = baVInput.getAGBeitragSVErsparnis();
                decimal _sparleistungSteuerabzugsfaehig = baVInput.getSparleistungSteuerabzugsfaehig();
                decimal _steuerersparnis = new decimal(0);
                // The tax saving is either computed from income tax on the deductible contribution
                // and rounded with 6, or taken unchanged from the year's record.
                if (this.getInput().isBerechnungSteuerersparnisNachEinkommensteuer())
                {
                    _steuerersparnis = MathUtilsJN.round(getSteuerErsparnisJahrI(einzahlungsjahr, _sparleistungSteuerabzugsfaehig), 6);
                }
                else
                {
                    _steuerersparnis = baVInput.getSteuererspanis();
                }

                // SV-Ersparnis
                decimal _sozialversicherungsersparnis = baVInput.getSozialversicherungsersparnis();

                // Förderung = AG-Zuschuss + SV-Ersparnis
                decimal förderung = arbeitgeberfoerderung + _sozialversicherungsersparnis;

                // Gesamtförderung muss begrenzt werden auf die gesamte
                // Brutto-Sparrate
                decimal _gesamtFoerderung = getGeamtFoerderungJahrI(förderung, _steuerersparnis);
                decimal foerderQuote = getFoerderQuoteJahrI(_gesamtFoerderung, produktbeitrag);

                // Nettobeitrag = Bruttobeitrag - Förderung
                decimal _nettobeitrag = getNettobeitrag(produktbeitrag, _gesamtFoerderung);

                // Nettobeitrag vor Steuerersparnis
                decimal _nettobetragvorSteuerErsparnis = MathUtilsJN.round(getNettobeitragVorSteuerersparnis(produktbeitrag, förderung), 6);

                // Barwert des Nettobeitrag
                decimal _barwert = getBarWertNettobeitrag(einzahlungsjahr, _nettobeitrag);

                // Prozentualer Anteil vom Brutto
                decimal alterBlutSteuerAnteil = new decimal(0);
                decimal neuerBlutSteuerAnteil = new decimal(0);
                // Guards both shares against division by zero: with a contribution of 0, both stay
                // 0 and alterNettoAnteil becomes 1. E.g. contribution 100, employer subsidy plus
                // SV saving 30 and tax saving 20 give 0.3, 0.2 and 0.5.
                if (produktbeitrag > new decimal(0))
                {
                    alterBlutSteuerAnteil = (förderung) / produktbeitrag;
                    neuerBlutSteuerAnteil = _steuerersparnis / produktbeitrag;
                }

                decimal alterNettoAnteil = new decimal(1) - alterBlutSteuerAnteil - neuerBlutSteuerAnteil;

                // Gesamtförderung
                decimal gesamtFoerderungAnsparphase = this.getGesamtFoerderung(
                    produktbeitrag, _nettobeitrag);

                // Nettobeitrag-BarWert pro Jahr
                Ansparphase _ansparPeriode = new Ansparphase(einzahlungsjahr, produktbeitrag, sparleistungMaximalFoerderbar, _steuerersparnis, _gesamtFoerderung, förderung, _nettobeitrag, _nettobetragvorSteuerErsparnis, foerderQuote, _sozialversicherungsersparnis, new decimal(0), _barwert, alterBlutSteuerAnteil,
                        neuerBlutSteuerAnteil, alterNettoAnteil, gesamtFoerderungAnsparphase, new decimal(0),
                        new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0),
                        _sparleistungSteuerabzugsfaehig, anzahlMonate,
                        this.getInput().getRententyp(), new decimal(0), new decimal(0), arbeitgeberfoerderung, entgeltumwandlung,
                        prozentualerArbeitgeberZuschuss, hoechstbeitrag, serAgBeitrag);

                this.berechneErsparnis(_ansparPeriode);

                this.getMyOutputVersorgung().getAnsparphase().add(_ansparPeriode);
            }
        }
        #endregion Ansparphase
        #region Leistungsphase
        /// 
        /// <summary>
        /// Ermittelt die steuerpflichtige Rente.
        /// 
        /// Typ = 0 : steuerpflichtige Rente = Bruttorente - befreiter Rentenanteil Typ
        /// = 1 : steuerpflichtige Rente = Bruttorente - befreiter Rentenanteil -
        /// SV-Ersparnis
        /// 
        /// </summary>
        /// <returns> steuerpflichtige Rente
        /// </returns>
        protected override decimal getSteuerpflichtigeRenteJahrI(int jahr,
            decimal bruttoRenteJahrI,
            decimal gefoerderterAnteilKapitalwertRentenBeginnjahr,
            DateTimeJN unisexEndDatum, decimal sozialVersicherung)
        {
            // Rententyp selects the tax rule; any type not listed below returns 0.
            switch (this.getInput().getRententyp())
            {

                case Rententyp.BAV_WELBEFEN_Typ1__volleSteuerpilcht:
                case Rententyp.BAV_GalteVia_Typ1__volleSteuerpilcht:
                case Rententyp.BAV_Ixveren_Typ1__volleSteuerpilcht:
                    // Type 1 fully taxes the subsidised share of the gross, taxes the rest by its
                    // income share factor and then subtracts the SV burden. E.g. gross 10000,
                    // share 0.8 and factor 0.18 give 8000 + 360 − SV.
                    return this.getBruttorenteVollsteuerpflichtigJahrI(bruttoRenteJahrI, gefoerderterAnteilKapitalwertRentenBeginnjahr) + getBruttorenteErtragssteuerpflichtigJahrI(bruttoRenteJahrI, gefoerderterAnteilKapitalwertRentenBeginnjahr) - sozialVersicherung;

                // neue Typen
                case Rententyp.BAV_Jalrodor_Typ2__AnteilsbesteuerungAufKapitalauszahlungOhneGefoerderterAnteilGEN:
                case Rententyp.Einmalzahlung:
                    // These types do not split off a subsidised share. They subtract the year's
                    // value from getDeltaVersorgungsbezuege and the SV burden from the gross.
                    return bruttoRenteJahrI - ListHelper.getJahresWertBetragDatum(this.getMyPersonendaten().getDeltaVersorgungsbezuege(), jahr) - sozialVersicherung;
            }
            return new decimal(0);
        }

        /// <summary>
        /// Subsidised part of the gross, e.g. 10000 × 0.8 = 8000 before roundDefault.
        /// </summary>
        private decimal getBruttorenteVollsteuerpflichtigJahrI(decimal bruttoRenteJahrI, decimal gefoerderterAnteilKapitalwertRentenBeginnjahr)
        {
            // VSa Typ 1 - volle Besteuerung
            decimal voll = bruttoRenteJahrI * gefoerderterAnteilKapitalwertRentenBeginnjahr;
            return MathUtilsJN.roundDefault(voll);
        }

        private decimal getBruttorenteErtragssteuerpflichtigJahrI(decimal bruttoRenteJahrI, decimal gefoerderterAnteilKapitalwertRentenBeginnjahr)
        {
            // Unsubsidised gross times getFaktorErtragsanteilBesteuerung, with both steps rounded
            // by roundDefault, e.g. 2000 × 0.18 = 360.
            decimal ges = getGesamtBruttorenteErtragsteuerpflichtigJahrI(bruttoRenteJahrI, gefoerderterAnteilKapitalwertRentenBeginnjahr);
            decimal faktor = getMyPersonendaten().getFaktorErtragsanteilBesteuerung();
            decimal ertrag = ges * faktor;

            return MathUtilsJN.roundDefault(ertrag);
        }

        private decimal getGesamtBruttorenteErtragsteuerpflichtigJahrI(decimal bruttoRenteJahrI, decimal gefoerderterAnteilKapitalwertRentenBeginnjahr)
        {
            // Unsubsidised part of the gross, e.g. 10000 × (1 − 0.8) = 2000.
            decimal ges = bruttoRenteJahrI * (new decimal(1) - gefoerderterAnteilKapitalwertRentenBeginnjahr);

            return MathUtilsJN.roundDefault(ges);
        }

        /// 
        /// <summary>
        /// Der Parameterkapitalwert ist nur preferiert für den neuen Rententyp zu
        /// verwenden
        /// </summary>
        /// <param name="kapitalwertRentenBeginnjahr">
        /// </param>
        protected override decimal getGefoerderterAnteilKapitalwertRentenBeginnjahr(decimal kapitalwertRentenBeginnjahr)
        {
            // Rebuilds the contribution stream from the savings-phase rows, so this must run after
            // berechneAnsparphase. With no rows, the whole value counts as subsidised and 1 is
            // returned.
            IListJN<BetragDatum> list = new ListJN<BetragDatum>();

            if (this.getMyOutputVersorgung().getAnsparphase().size() > 0)
            {
                for (int i = 0; i < this.getMyOutputVersorgung().getAnsparphase().size(); i++)
                {

                    // Only the subsidisable part counts: each year's contribution is capped at its
                    // maximum eligible amount, e.g. 3000 with a cap of 2500 enters as 2500.
                    BetragDatum betrag = new BetragDatum(System.Math.Min(this.getMyOutputVersorgung().getAnsparphase().get(i)
                            .getSparleistung(), this.getMyOutputVersorgung().getAnsparphase().get(i).getSparleistungMaximalFoerderbar()), this.getMyOutputVersorgung().getAnsparphase().get(i).getEinzahlungsjahr());
                    list.add(betrag);
                }

                decimal verwaltungskostenSatz;
                decimal abschlusskostenSatz;

                int anzahlVerteiljahre;

                verwaltungskostenSatz = this.getInput().getVerwaltungskostenSatz();
                abschlusskostenSatz = this.getInput().getAbschlusskostenSatz();
                anzahlVerteiljahre = this.getInput().getAnzahlVerteiljahre();

                decimal zinsrate = this.getMyOutputVersorgung().getBruttorenditeAnsparphaseNormal();

                // When the capital value at pension start is known, the input cost rates are
                // replaced by zero and 5 distribution years are used.
                if (this.getInput().getPersonendaten(this.getVipa()).isKapitalwertRentenBeginnjahrIstBekannt())
                {
                    verwaltungskostenSatz = new decimal(0);
                    abschlusskostenSatz = new decimal(0);
                    anzahlVerteiljahre = 5;
                }

                bool _beitragAbzuegeZinserechnung = true;
                // For the lump-sum type 3, the flag passed last to the end-capital calculation is
                // false instead of true.
                if (this.getInput().getRententyp() == Rententyp.BAV_Typ3__Kapitalauszahlung)
                {
                    _beitragAbzuegeZinserechnung = false;
                }

                // The end date is built from the last row's year, which relies on rows being in
                // ascending year order as berechneAnsparphase adds them.
                decimal gesamt = FinancialRechner.getEndKapitalwertEinerZahlungsreiheEndJahr(
                        this.getInput().getPersonendaten(this.getVipa()).getBeitragsbeginn(), new DateTimeJN(this.getMyOutputVersorgung()
                        .getAnsparphase().get(this.getMyOutputVersorgung().getAnsparphase().size() - 1)
                        .getEinzahlungsjahr(), 1, 1), list, zinsrate, false,
                        new decimal(0), verwaltungskostenSatz, false, new decimal(0), abschlusskostenSatz,
                        anzahlVerteiljahre, this.getInput().isBerechnungNachschuessig(),
                        this.getInput().getPersonendaten(this.getVipa()).getZahlungsweise(), this.getInput().getPersonendaten(this.getVipa()).getAnzahlMonateMitSparleistungAnsparEndjahr(),
                        this.getInput().getAusgabeaufschlagSatz(), this.getMyOutputVersorgung().getAnteilEinmalzahlungBeginnjahr(), false, _beitragAbzuegeZinserechnung);

                // Avoids division by zero. Otherwise the ratio is capped at 1, e.g. 60000 / 80000
                // = 0.75, while 90000 / 80000 becomes 1.
                if (kapitalwertRentenBeginnjahr == new decimal(0))
                {
                    return new decimal(0);
                }
                return System.Math.Min(gesamt / kapitalwertRentenBeginnjahr, new decimal(1));
            }
            else
            {
                return new decimal(1);
            }
        }

        protected override decimal getSozialversicherungPflichtigeRenteJahrI(int jahr, decimal bruttoRenteJahrI)
        {
            // A privately insured person pays no contributions on the pension; otherwise the full
            // gross is liable.
            if (this.getMyPersonendaten().getStatusKrankenversicherung() == Krankenversicherung.privat)
            {
                return new decimal(0);
            }

            return bruttoRenteJahrI;
        }

        protected override decimal getSozialversicherungsbelastungJahrI(int jahr, decimal sozialversicherungPflichtigeRente)
        {
            // Monthly values from the per-year lists are multiplied by 12, so the rest of the
            // method works on yearly amounts.
            decimal _renteKVPV = ListHelper.getJahresWertBetragDatum(this.getMyPersonendaten().getSummeBAVRentenBestand(), jahr) * new decimal(12);

            // Freibetrag & FreigrenzeKR holen
            decimal _freibetragKR = ListHelper.getJahresWertBetragDatum(this.getMyPersonendaten().getFreibetragKV_BAVRente(), jahr) * new decimal(12);
            decimal _freigrenzeKR = ListHelper.getJahresWertBetragDatum(this.getMyPersonendaten().getFreigrenzePV_BAVRente(), jahr) * new decimal(12);

            // When contributions are estimated, the threshold is dropped, so any positive pension
            // is fully liable for PV.
            if (this.getMyPersonendaten().isBeitraegeKvAufBavRenteGeschaetzt())
            {
                _freigrenzeKR = new decimal(0);
            }

            // Freibetrag & FreigrenzeKr bzw. PV reduzieren
            // wenn bereits eine Rente abgeschlossen wurde
            _freibetragKR = System.Math.Max(_freibetragKR - _renteKVPV, new decimal(0));
            // Like the allowance above, the threshold is first used up by existing bAV pensions
            // and floored at 0. E.g. 1200 a year with 600 of existing pension leaves 600.
            _freigrenzeKR = System.Math.Max(_freigrenzeKR - _renteKVPV, new decimal(0));

            // Freibetrag auf die Rente anrechnen (Differenzbetrag)
            decimal _renteKV = System.Math.Max(sozialversicherungPflichtigeRente - _freibetragKR, new decimal(0));

            // feste Freigrenze auf die Rente anrechnen (Null oder volle Rente)
            decimal _rentePV = (sozialversicherungPflichtigeRente > _freigrenzeKR) ? sozialversicherungPflichtigeRente
                    : new decimal(0);

            // Estimation replaces the allowance-based KV base with the pension times the
            // estimation factor.
            if (this.getMyPersonendaten().isBeitraegeKvAufBavRenteGeschaetzt())
            {
                // Krankenversicherung wird geschätzt
                _renteKV = sozialversicherungPflichtigeRente * this.getMyPersonendaten().getFaktorBeitraegeKvAufBavRenteGeschaetzt();
            }

            // Amounts are worked per month: the yearly base is divided by 12 and rounded,
            // multiplied by the full rate and rounded, then multiplied by 12. E.g. a pension of
            // 3600 with an allowance of 1200 gives a KV base of 2400, which is 200 a month and 30
            // at a rate of 0.15, so 360 a year. PV takes the full 3600 once it exceeds the
            // threshold.
            decimal _kvBetrag = MathUtilsJN.roundDefault((MathUtilsJN.roundDefault(_renteKV / new decimal(12)) * this.getMyPersonendaten().getVollerSatzKrankenversicherung())) * new decimal(12);
            decimal _pvBetrag = MathUtilsJN.roundDefault((MathUtilsJN.roundDefault(_rentePV / new decimal(12)) * this.getMyPersonendaten().getVollerSatzPflegeversicherung())) * new decimal(12);

            // Gesamtbelastung aus KV/PV berechnen
            return _kvBetrag + _pvBetrag;
        }

        /// 
        /// <summary>
        /// bei Leistungsphase muss das BAVInput vorhanden sein.
        /// 
        /// Ist das BAVInput nicht vorhanden, dann ist die
        /// Annahme das Produkt ist erst bei Rentenbeginnjahr, also Eckrentner
        /// vorhanden.
        /// </summary>
        /// <param name="jahr"> </param>
        /// <param name="list"> </param>
        /// <returns> </returns>
        private BAVInput getBAVInput(IListJN<BAVInput> list, int jahr)
        {
            int index;

            // A null or empty list means there are no yearly records, so a default BAVInput for
            // the requested year is returned.
            if (list != null && list.size() > 0)
            {
                // The fast path assumes one record per consecutive year, starting at the first
                // record's year: first year Y and jahr Y+3 give index 3. The year check below
                // confirms the guess.
                index = jahr - list.get(0).getJahr();
            }
            else
            {
                // somit einen default-Wert zurückgeben, man hat dann einen Eckrentner
                // warum ? ein Produkt wird gekauft bei Gehaltsumwandlung; bei ggf.
                // Ansparphase bis Rentenbeginn, es gibt dann keine BAVInput-Datensätze;
                // ferner ist aber trotzdem ein Arbeitgeber vorhanden;
                // somit Annahme Eckrentner
                return new BAVInput(jahr);
            }

            // A year whose record is not at the guessed position is looked up by the linear search below.
            if (index < list.size() && index >= 0 && jahr == list.get(index).getJahr())
            {
                return list.get(index);
            }

            for (int i = 0; i < list.size(); i++)
            {
                BAVInput temp = list.get(i);
                if (temp.getJahr() == jahr)
                {
                    return temp;
                }
            }

            // A year found neither by position nor by the search also gets a default record for
            // that year.
            return new BAVInput(jahr);
        }

        #endregion
    }

}
