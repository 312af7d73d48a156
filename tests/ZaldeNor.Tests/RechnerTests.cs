/*
 * Tests the program's other calculators one at a time, each test class giving a calculator a small
 * fixed input and checking figures worked out by hand. Most tests follow the same path: create an
 * output, construct the calculator over input and output, call calculate, then read the output's
 * getters. Where the output interface is small, a local class records the setter values in public
 * fields instead. No state is shared between tests, since each builds its own input, output and
 * calculator. The social-insurance tests keep factory maps keyed by year, so one theory can run
 * the same case against every year's calculator.
 */
using System;
using System.Collections.Generic;
using System.Data;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Xunit;
using ZaldeNor.Biometrie.Input;
using ZaldeNor.Biometrie.Output;
using ZaldeNor.Biometrie.Rechner;
using ZaldeNor.Breakevenalter;
using ZaldeNor.Calc_Financial;
using ZaldeNor.Calc_Pflege;
using ZaldeNor.Calc_Pflege.Input;
using ZaldeNor.Calc_Pflege.Input.KernParameter;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Output;
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Output;
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Steuerersparnis.Output;
using ZaldeNor.Steuerersparnis.Rechner;
using ZaldeNor.Tariffinder.Input;
using ZaldeNor.Tariffinder.Output;
using ZaldeNor.Tariffinder.Rechner;
using ZaldeNor.Vorsorgeersparnis.Input;
using ZaldeNor.Vorsorgeersparnis.Output;
using ZaldeNor.Vorsorgeersparnis.Rechner;
using ZaldeNor.Zeitdaten.Input;
using ZaldeNor.Zeitdaten.Output;
using ZaldeNor.Zeitdaten.Rechner;
using ZaldeNor.ZukuenftigeErsparnisAltEinkG;

namespace ZaldeNor.Tests
{
    /// <summary>
    /// Both rows use the same dates from Zeitdaten. Only the way the saving years are set and the
    /// payment way change between them, and these decide whether years are counted from the April
    /// start or by calendar.
    /// </summary>
    public class ZeitdatenTests
    {
        /// <summary>
        /// Contributions from April 2020 to a payout in October 2050 (366 months): as contract years
        /// the last one starts in April 2050 with 6 months (2 quarterly payments); as calendar years
        /// 2020 has 9 months, 2050 has 9 and 29 years lie between.
        /// </summary>
        [Theory]
        [InlineData(SetzungAnsparjahre.GANZEANSPARJAHRE, Zahlungsweise.VIERTELJAEHRLICH, 4, 31, 30, 2020, 4, 2)]
        [InlineData(SetzungAnsparjahre.GEBROCHENEANSPARJAHRE, Zahlungsweise.MONATLICH, 1, 31, 29, 2021, 9, 9)]
        public void AnsparjahreVomBeitragsbeginnBisZurAuszahlung(SetzungAnsparjahre setzung, Zahlungsweise zahlungsweise,
            int monatStartEndjahr, int jahre, int ganzeJahre, int erstesVollesJahr, int zahlungenStartjahr, int zahlungenEndjahr)
        {
            // Row one: 30 whole contract years plus the short last one make 31, the first full
            // year is 2020, and quarterly payments give 4 in the first year. Row two: the last
            // calendar year starts in January 2050, 2020 to 2050 span 31 years, 29 of them whole,
            // and 2021 is the first full one.
            IOutputZeitdaten output = new OutputZeitdaten();
            new CalculatorZeitdaten(new Zeitdaten(setzung, zahlungsweise), output).calculate();

            // DateTimeJN values are compared through getDateTime, so the check is on the date
            // value and not on object identity.
            Assert.Equal(new DateTimeJN(2050, monatStartEndjahr, 1).getDateTime(), output.getStartdatumAnsparphaseEndjahr().getDateTime());
            Assert.Equal(jahre, output.getAnzahlJahreAnsparphase());
            Assert.Equal(ganzeJahre, output.getAnzahlGanzeJahreAnsparphase());
            Assert.Equal(erstesVollesJahr, output.getErstesVollesJahreAnsparphase());
            Assert.Equal(zahlungenStartjahr, output.getAnzahlZahlungenStartjahr());
            Assert.Equal(zahlungenEndjahr, output.getAnzahlZahlungenEndjahr());
        }

        /// <summary>
        /// Fixed IInputZeitdaten: contributions begin on 1 April 2020 and the payout on 1 October
        /// 2050; only the setting and the payment way come from the constructor.
        /// </summary>
        private sealed class Zeitdaten : IInputZeitdaten
        {
            private readonly SetzungAnsparjahre setzung;
            private readonly Zahlungsweise zahlungsweise;

            public Zeitdaten(SetzungAnsparjahre setzung, Zahlungsweise zahlungsweise)
            {
                this.setzung = setzung;
                this.zahlungsweise = zahlungsweise;
            }

            public SetzungAnsparjahre getSetzungAnsparjahre() => setzung;

            public DateTimeJN getAuszahlungsBeginndatum() => new DateTimeJN(2050, 10, 1);

            public DateTimeJN getBeitragsBeginndatum() => new DateTimeJN(2020, 4, 1);

            public Zahlungsweise getZahlungsweise() => zahlungsweise;
        }
    }

    public class VorsorgeersparnisTests
    {
        [Fact]
        public void RenteNachErtragsanteilUndNachKohortenanteil()
        {
            // 20000 pension at 65: 10% health and care, yield share 18% before and cohort share 80%
            // after the AltEinkG, taxed at 20%.
            IOutputDatenVorsorgeersparnis output = new OutputDatenVorsorgeersparnis();
            // Traced: 20000 × 0.1 = 2000 health and care. Taxable before the AltEinkG is 18 % of
            // 20000 = 3600, after it 20000 × 0.8 = 16000. Tax is 3600 × 0.2 = 720 and 16000 × 0.2
            // = 3200. Net is 20000 − 2000 − 720 = 17280 and 20000 − 2000 − 3200 = 14800.
            new CalculatorVorsorgeersparnis(new Eingabe(), output).calculate();

            Assert.Equal(2000m, output.getSozialversicherungGesetzlicheAltersrente());
            Assert.Equal(3600m, output.getSteuerpflichtigeGesetzlicheAltersrente_VorAltEinkG());
            Assert.Equal(16000m, output.getSteuerpflichtigeGesetzlicheAltersrente_NachAltEinkG());
            Assert.Equal(720m, output.getSteuerBelastungGesetzlicheAltersrente_VorAltEinkG());
            Assert.Equal(17280m, output.getNettorenteGesetzlicheAltersrente_VorAltEinkG());
            Assert.Equal(14800m, output.getNettorenteGesetzlicheAltersrente_NachAltEinkG());
        }

        private sealed class Eingabe : IInputVorsorgeersparnis
        {
            public decimal getGesetzlicheAltersrente() => 20000m;

            public decimal getSatzKrankenPflegeVersicherung() => 0.1m;

            public decimal getKohortensteuerSatz() => 0.8m;

            public decimal getSteuersatzImAlter() => 0.2m;

            public int getAlterGewuenschterRenteneintrittGRV() => 65;

            public bool isVerheiratet() => false;
        }
    }

    public class ZukuenftigeErsparnisAltEinkGTests
    {
        [Fact]
        public void ErsparnisAufDenAufwendungenUeberDemBasisjahr()
        {
            var output = new Ausgabe();
            // The calculator hands back its per-year list through setErsparnisAltEinkGAlleJahre,
            // and Ausgabe keeps that list as it is for the assertions.
            new CalculatorZukuenftigeErsparnisAltEinkG(new Eingabe(), output).calculate();

            // 4000 against 2500 at 30% saves 450; a year below the base year saves nothing.
            Assert.Equal(450m, output.Jahre.get(0).getBetragswert());
            Assert.Equal(2022, output.Jahre.get(1).getJahr());
            // 2022's 2000 lies below the base year's 2500; the expected saving is 0, not a
            // negative amount.
            Assert.Equal(0m, output.Jahre.get(1).getBetragswert());
            Assert.Equal(450m, output.Summe);
            // The average divides by both years, the zero year included: 450 / 2 = 225.
            Assert.Equal(225m, output.Durchschnitt);
        }

        private sealed class Eingabe : IInputZukuenftigeErsparnisAltEinkG
        {
            public decimal getGrenzsteuersatzAnsparphase() => 0.3m;

            public decimal getAbzugsfaehigenAltersvorsorgeaufwendungenBasisjahr() => 2500m;

            /// <summary>
            /// Builds a new two-year list on each call: 4000 in 2021, above the base-year 2500, and
            /// 2000 in 2022, below it.
            /// </summary>
            public IListJN<BetragDatum> getAbzugsfaehigenAltersvorsorgeaufwendungenAlleJahre()
            {
                IListJN<BetragDatum> liste = new ListJN<BetragDatum>();
                liste.add(new BetragDatum(4000m, 2021));
                liste.add(new BetragDatum(2000m, 2022));
                return liste;
            }
        }

        private sealed class Ausgabe : IOutputZukuenftigeErsparnisAltEinkG
        {
            public IListJN<BetragDatum> Jahre;
            public decimal Summe, Durchschnitt;

            public void setErsparnisAltEinkGAlleJahre(IListJN<BetragDatum> ersparnisAltEinkGAlleJahre) => Jahre = ersparnisAltEinkGAlleJahre;

            public void setSummeErsparnisAltEinkG(decimal summeErsparnisAltEinkG) => Summe = summeErsparnisAltEinkG;

            public void setDurchschnittErsparnisAltEinkG(decimal durchschnittErsparnisAltEinkG) => Durchschnitt = durchschnittErsparnisAltEinkG;
        }
    }

    public class BiometrieTests
    {
        [Fact]
        public void LueckenNachBedarfRentenUndBestehenderAbsicherung()
        {
            IOutputBiometrie output = new OutputBiometrie();
            new CalculatorBiometrie(new Eingabe(), output).calculate();

            // Need 60% of 30000; partial and full reduced-earning pensions and existing covers
            // come off stage by stage; the basic-ability cover only counts at its own stage.
            Assert.Equal(18000m, output.getBuBedarf());
            // Traced: 18000 − 3000 existing BU cover = 15000.
            Assert.Equal(15000m, output.getLueckeBU());
            // 15000 − 4000 partial pension − 1000 existing EU cover = 10000.
            Assert.Equal(10000m, output.getLueckeTeilweiseEU());
            // 18000 − 8000 full pension − 3000 − 1000 = 6000; the 500 basic-ability cover enters
            // none of the three figures.
            Assert.Equal(6000m, output.getLueckeVolleEU());
            // Survivors: 12000 given, 0.4 of income; gap 6000 for 12 years is 72000, rounded up
            // to 80000, plus loan 50000 less cover 30000.
            Assert.Equal(0.4m, output.getHibliBedarfProzent());
            // 12000 − 5000 widow's pension − 1000 half-orphan's pension = 6000; the share 0.4
            // above is 12000 / 30000.
            Assert.Equal(6000m, output.getHibliLuecke());
            Assert.Equal(80000m, output.getHibliNoetigesKapitalLuecke());
            Assert.Equal(100000m, output.getHibliEmpfohleneVersicherungssumme());
        }

        private sealed class Eingabe : IInputBiometrie
        {
            public decimal getTeilweiseErwerbsminderungsrente() => 4000m;

            public decimal getVolleErwerbsminderungsrente() => 8000m;

            public decimal getRentenhoeheWitwenrente() => 5000m;

            public decimal getRentenhoeheHalbwaisenrente() => 1000m;

            public decimal getNettoArbeitseinkommen() => 30000m;

            public decimal getBestehendeAbsicherungBU() => 3000m;

            public decimal getBestehendeAbsicherungEU() => 1000m;

            public decimal getBestehendeAbsicherungGrundfaehigkeit() => 500m;

            /// <summary>
            /// With Prozent chosen, the need is 0.6 × 30000 = 18000, and the asserted 18000 shows
            /// that getBuBedarf's 0 plays no part.
            /// </summary>
            public VorgabeAbsicherungsbedarf getBUVorgabeAbsicherungsbedarf() => VorgabeAbsicherungsbedarf.Prozent;

            public decimal getBuBedarfProzent() => 0.6m;

            public decimal getBuBedarf() => 0m;

            /// <summary>
            /// The survivors' need is set the other way round, in euros: getHibliBedarf's 12000
            /// counts, and the calculator derives the 0.4 share while getHibliBedarfProzent stays
            /// 0.
            /// </summary>
            public VorgabeAbsicherungsbedarf getHibliVorgabeAbsicherungsbedarf() => VorgabeAbsicherungsbedarf.InEuro;

            public decimal getHibliBedarfProzent() => 0m;

            public decimal getHibliBedarf() => 12000m;

            public decimal getHibliZeitraumDeckungLuecke() => 12m;

            public decimal getHibliKredit() => 50000m;

            public decimal getHibliBestehendeAbsicherung() => 30000m;
        }
    }

    public class FinancialRechnerTests
    {
        [Fact]
        public void OhneZinsWirdDasZielkapitalGleichmaessigAufDieJahreVerteilt()
        {
            // 10000 to be saved from 2020 through 2029 without interest: 1000 a year.
            var zahlung = FinancialRechner.getNoetigeZahlungsreiheFuerEndkapitalBeginnJahr(new DateTimeJN(2020, 1, 1),
                new DateTimeJN(2029, 1, 1), 10000m, 0m, 0m, true, Zahlungsweise.JAEHRLICH);

            // Traced: 2020 through 2029 are 10 yearly payments, and 10000 / 10 = 1000.
            Assert.Equal(1000m, zahlung);
        }

        [Fact]
        public void OhneZinsWirdDasKapitalUeberDieDauerVerrentet()
        {
            // 12000 paid out from 2020 to 2030 (a term of 10 years) without interest and without
            // sub-annual calculation: 1200 a year, the limit of the interest formula.
            var zahlung = FinancialRechner.getVerrentungEinesKapitalwertsBeginnJahr(new DateTimeJN(2020, 1, 1),
                new DateTimeJN(2030, 1, 1), 12000m, 0m, 0m, false, null, true, Zahlungsweise.JAEHRLICH, false,
                UnterjaehrigeVerzinsungsart.EXPONENTIELLEVERZINSUNG);

            // Traced: 12000 over the 10 years from 2020 to 2030 gives 12000 / 10 = 1200.
            Assert.Equal(1200m, zahlung);
        }
    }

    public class SteuerersparnisTests
    {
        [Fact]
        public void UngedeckteBelastungGKVMindertDieErsparnisAltEinkG()
        {
            IOutputSteuerersparnis output = new OutputSteuerersparnis();
            new CalculatorSteuerersparnis(new Eingabe(), output).calculate();

            // 2020 at a rate of 0.5: AltEinkG saving (3000 - 2000) × 0.5 = 500, KV/PV saving
            // (3500 - 2000) × 0.5 - 500 = 250, GKV burden 1000 × 0.4 = 400. The KV/PV saving covers
            // 250 of it; the remaining 150 comes off the AltEinkG saving, so both parts add up to
            // the total saving of 350.
            Assert.Equal(350m, output.getGesamtersparnisGesamt());
            Assert.Equal(0m, output.getSteuerersparnisKVPVBeitraegeNachBelastungGKV().get(0).getBetragswert());
            Assert.Equal(350m, output.getSteuerersparnisAlterseinkuenftegesetzNachBelastungGKV().get(0).getBetragswert());
        }

        /// <summary>
        /// Returns a new one-entry list for 2020 on each call, so no two getters return the same
        /// list object.
        /// </summary>
        private static IListJN<BetragDatum> Jahr2020(decimal betrag)
        {
            IListJN<BetragDatum> liste = new ListJN<BetragDatum>();
            liste.add(new BetragDatum(betrag, 2020));
            return liste;
        }

        private sealed class Eingabe : IInputSteuerersparnis
        {
            public IListJN<BetragDatum> getAltersVorsorgeaufwendungen() => Jahr2020(1000m);

            public IListJN<BetragDatum> getVorsorgeaufwendungenAltEinkG() => Jahr2020(3000m);

            public IListJN<BetragDatum> getVorsorgeaufwendungenGuenstigerpruefungAlt() => Jahr2020(2000m);

            public decimal getGrenzsteuersatzGesamtHeute() => 0.5m;

            public bool isBeruecksichtigungBelastungErhoehungGKV() => true;

            public bool isVerheiratet() => false;

            /// <summary>
            /// 0.4 times the 1000 of compulsorily insured income from Person gives the GKV burden
            /// of 400.
            /// </summary>
            public decimal getErhoehungsfaktorGKV() => 0.4m;

            public bool isBeruecksichtigungSteuerersparnisKVPVBeitraege() => true;

            public IListJN<BetragDatum> getVorsorgeaufwendungenBEntlG() => Jahr2020(3500m);

            public bool isBeruecksichtigungSteuerersparnisAltEinkG() => true;

            public IInputPersonSteuerersparnis getPersonVI() => new Person();

            /// <summary>
            /// No partner: PA is null together with isVerheiratet false, and the test expects the
            /// calculator to run without one.
            /// </summary>
            public IInputPersonSteuerersparnis getPersonPA() => null;

            public DateTimeJN getStartDatum() => new DateTimeJN(2020, 1, 1);
        }

        private sealed class Person : IInputPersonSteuerersparnis
        {
            public Krankenversicherung getStatusKrankenversicherung() => Krankenversicherung.GESETZLICH;

            /// <summary>
            /// The pension begins in 2021, after 2020, the only year the lists cover.
            /// </summary>
            public DateTimeJN getRentenbeginnDatum() => new DateTimeJN(2021, 1, 1);

            public IListJN<BetragDatum> getEinnahmenPflichtGesetzlichKrankenversichert() => Jahr2020(1000m);

            public Betrag getGesetzlicheAltersrente() => null;
        }
    }

    public class BreakEvenAlterTests
    {
        [Fact]
        public void ErstesJahrInDemDieNettorentenDieBeitraegeErreichen()
        {
            var output = new Ausgabe();
            new CalculatorBreakEvenAlter(new Eingabe(), output).calculate();

            // Born 1975, 1000 net a year from 2042 against 2500 paid in: reached in 2044 at 69.
            Assert.False(output.NichtErreicht);
            // Traced: cumulative net pensions of 1000, 2000 and 3000 first reach the 2500 paid in
            // with the third year, 2044; born in 1975, the person is 69 then.
            Assert.Equal(69, output.Alter);
            Assert.Equal(3, output.AnzahlJahre);
            // The sums cover the three years up to break-even: 3 × 1000 net, 3 × 1200 gross and 3
            // × (100 + 100) = 600 burden, using the 1200, the two 100s and the 1000 of each year's
            // entry.
            Assert.Equal(3000m, output.RentenSumme);
            Assert.Equal(3600m, output.BruttoSumme);
            Assert.Equal(600m, output.BelastungSumme);
            // The net list holds all 4 years of the payout phase, not only those up to break-even,
            // keyed by age: 2042 − 1975 = 67 comes first.
            Assert.Equal(4, output.Nettorenten.size());
            Assert.Equal(67, output.Nettorenten.get(0).getKey());
        }

        private sealed class Eingabe : IInputBreakEvenAlter
        {
            public int getGeburtsjahr() => 1975;

            public int getRentenbeginnjahr() => 2042;

            public decimal getNettoBeitraegeAlleJahre() => 2500m;

            public IListJN<Leistungsphase> getLeistungsphase()
            {
                IListJN<Leistungsphase> liste = new ListJN<Leistungsphase>();
                for (int jahr = 2042; jahr <= 2045; jahr++)
                {
                    // The same entry for each year from 2042 to 2045; besides the year, the
                    // asserted sums use only the 1200, the two 100s and the 1000.
                    liste.add(new Leistungsphase(jahr, 1200m, 100m, 100m, 0m, 1000m, 0m, 0m, 0m, 0m, 0m, 0m));
                }
                return liste;
            }
        }

        private sealed class Ausgabe : IOutputBreakEvenAlter
        {
            public IListJN<KeyValuePairJN<int, decimal>> Nettorenten;
            public bool NichtErreicht;
            public int Alter, AnzahlJahre;
            public decimal RentenSumme, BruttoSumme, BelastungSumme;

            /// <summary>
            /// Drops the value; no assertion reads it.
            /// </summary>
            public void setNettoBeitraegeAlleJahre(decimal value)
            {
            }

            public void setNettorenteAlleJahre(IListJN<KeyValuePairJN<int, decimal>> value) => Nettorenten = value;

            public void setBreakEvenNichtErreicht(bool value) => NichtErreicht = value;

            public void setBreakEvenAlter(int value) => Alter = value;

            public void setBreakEvenAnzahlJahre(int value) => AnzahlJahre = value;

            public void setBreakEvenRentenSumme(decimal value) => RentenSumme = value;

            public void setBreakEvenBruttoRentenSumme(decimal value) => BruttoSumme = value;

            public void setBreakEvenSteuerSozialversicherungsbelastungSumme(decimal value) => BelastungSumme = value;
        }
    }

    public class GRVTests
    {
        /// <summary>
        /// A known pension of 12,000 from 2027 rising by 2 % a year, death in 2031: one entry per
        /// year up to the year before death, each raised once more than the year before.
        /// </summary>
        [Fact]
        public void BekannteRenteSteigtJahrFuerJahrAbRentenbeginn()
        {
            var output = new ZaldeNor.GRV.Output.OutputGRV();
            new ZaldeNor.GRV.Rechner.CalculatorGRV(new Eingabe(), output).calculate();

            IListJN<BetragDatum> rente = output.getGesetzlicheAltersrente();
            // Birth in 1960 and a pension at 67 start the pension in 2027; death on 1 January 2031
            // ends the list with 2030, giving 4 years.
            Assert.Equal(4, rente.size());
            for (int i = 0; i < 4; i++)
            {
                Assert.Equal(2027 + i, rente.get(i).getJahr());
            }
            Assert.Equal(12000m, rente.get(0).getBetragswert());
            Assert.Equal(12240m, rente.get(1).getBetragswert());
            // Traced: 12000 × 1.02 = 12240, then 12484.8, then 12734.496; decimal keeps all three
            // places.
            Assert.Equal(12734.496m, rente.get(3).getBetragswert());
        }

        private sealed class Eingabe : ZaldeNor.GRV.Input.IInputGRV
        {
            public DateTimeJN getBerechnungsdatum() => new DateTimeJN(2020, 1, 1);

            public bool isBerechnungGesetzlicheRente() => true;

            public Bundesland? getBundesland() => Bundesland.BaWue;

            public decimal getBruttogehalt() => 40000m;

            public int getAnzahlSchulHochschuljahreUeber17() => 3;

            public int getAlter() => 60;

            public int getRegelaltersgrenze() => 67;

            public int getRentenbeginnAlter() => 67;

            public int getAlterGewuenschterRenteneintrittGRV() => 67;

            /// <summary>
            /// The 2 % rise traced in the assertions.
            /// </summary>
            public decimal getSteigerungGesetzlicheRente() => 0.02m;

            /// <summary>
            /// This setting goes with the known pension of 12000 below, which is the first year's
            /// expected amount.
            /// </summary>
            public VorgabeGesetzlicheRente getVorgabeGesetzlicheRente() => VorgabeGesetzlicheRente.ZAHLAUF_BEKANNT;

            public int getAlterFruehestMoeglicherRenteneintrittGRV() => 63;

            public DateTimeJN getGeburtsdatum() => new DateTimeJN(1960, 1, 1);

            public DateTimeJN getTodesDatum() => new DateTimeJN(2031, 1, 1);

            public decimal getBekannteGesetzlicheAltersrente() => 12000m;

            public decimal getBekannteGesetzlicheRegelaltersrente() => 12000m;

            public decimal getBekannteGesetzlicheVolleErwerbsminderungsrente() => 0m;

            public decimal getBekannteGesetzlicheRentenhoeheHalbwaisenrente() => 0m;

            public decimal getAnzahlWaisenrentenberechtigteKinder() => 0m;

            public int getAnzahlKinder() => 0;

            public bool isGeheiratetVor01012002() => false;

            public bool isVerheiratet() => false;

            public DateTimeJN getGeburtsdatumPA() => null;

            public bool isKindUnter18() => false;

            public decimal getBekannteGesetzlicheRentenhoeheWitwenrente() => 0m;
        }
    }

    public class LebenserwartungTests
    {
        /// <summary>
        /// Fixed defaults 89 and 92 give a gap of 18 months each way: a man starting in 2027 dies
        /// in 2049 and a woman in 2052, and both have the unisex date of death in July 2050.
        /// </summary>
        [Theory]
        [InlineData(Geschlecht.MANN, 2049)]
        [InlineData(Geschlecht.FRAU, 2052)]
        public void UnisexTodesDatumLiegtInDerMitteZwischenMannUndFrau(Geschlecht geschlecht, int todesjahr)
        {
            var output = new ZaldeNor.Lebenserwartung.Output.OutputLebenserwartung();
            new ZaldeNor.Lebenserwartung.Rechner.CalculatorLebenserwartung(new Eingabe(geschlecht), output).calculate();

            // 1960 + 89 = 2049 and 1960 + 92 = 2052 lie 36 months apart; half of that is 18.
            Assert.Equal(18, output.getUnisexAnpassungsMonateGrundsaetzlich());
            // The test takes a compareDate result of 0 to mean the same date, here 1 January of
            // the expected year.
            Assert.Equal(0, new DateTimeJN(todesjahr, 1, 1).compareDate(output.getTodesDatum()));
            Assert.NotNull(output.getUnisexTodesDatum());
            // January 2049 plus 18 months and January 2052 minus 18 months both give July 2050.
            Assert.Equal(0, new DateTimeJN(2050, 7, 1).compareDate(output.getUnisexTodesDatum()));
        }

        private sealed class Eingabe : ZaldeNor.Lebenserwartung.Input.IInputLebenserwartung
        {
            private readonly Geschlecht geschlecht;

            public Eingabe(Geschlecht geschlecht)
            {
                this.geschlecht = geschlecht;
            }

            public DateTimeJN getGeburtsdatum() => new DateTimeJN(1960, 1, 1);

            public Geschlecht getGeschlecht() => geschlecht;

            public int getRentenbeginnAlter() => 67;

            public DateTimeJN getBerechnungsdatum() => new DateTimeJN(2020, 1, 1);

            /// <summary>
            /// The fixed-default flag is set, so the life table is left null and getLebenserwartung
            /// gives -1; the expected years follow the defaults 89 and 92.
            /// </summary>
            public bool isLebenserwartungDefaultStarr() => true;

            public Common_Base_Calc.Types.Interfaces.ISterbetafel getSterbetafel() => null;

            public int getLebenserwartung() => -1;
        }
    }

    public class PflegesituationTests
    {
        [Fact]
        public void PflegelueckeAusEigenenKostenUndGesetzlicherLeistung()
        {
            // Costs entered as 3000 a month; the statutory residential benefit 2015 for care
            // level II is 1330 euros, private cover 500 in force and 300 planned.
            var gesamt = new Gesamt();
            // The calculator gets no separate output; it writes its results into the Situation
            // objects held by Gesamt, and the test reads them back from there.
            new CalculatorPflegesituation(new Eingabe(gesamt)).calculatePflegesituation();
            IPflegesituation stufe2 = gesamt.getSituationPflegestufe(Pflegestufe.PflegestufeII);

            Assert.Equal(1330m, stufe2.getLeistungenGesetzlichePflegeversicherung());
            // 1330 statutory + 500 private cover in force = 1830.
            Assert.Equal(1830m, stufe2.getEinnahmenGesamtBestand());
            // 3000 costs − 1830 = 1170.
            Assert.Equal(1170m, stufe2.getPflegelueckeBestand());
            // With the 300 of planned private cover added: 1170 − 300 = 870.
            Assert.Equal(870m, stufe2.getPflegelueckeUmsetzung());
            // Over the 4 years from Gesamt's dauer: 1170 × 12 × 4 = 56160.
            Assert.Equal(1170m * 12 * 4, stufe2.getPflegelueckeUeberPflegedauer());
        }

        private sealed class Eingabe : IInputPflegesituation
        {
            private readonly IPflegesituationGesamt gesamt;

            public Eingabe(IPflegesituationGesamt gesamt)
            {
                this.gesamt = gesamt;
            }

            /// <summary>
            /// The year 2015 picks the statutory amounts, 1330 for care level II.
            /// </summary>
            public int getYear() => 2015;

            public Bundesland getBundesland() => Bundesland.BAYERN;

            public IPflegesituationGesamt getPflegesituationGesamt() => gesamt;

            public KernParameterPflege getKernParameterPflege() => new KernParameterPflege();
        }

        /// <summary>
        /// Holds one Situation per care level; getSituationPflegestufe and the named getters return
        /// the same three objects.
        /// </summary>
        private sealed class Gesamt : IPflegesituationGesamt
        {
            private IPflegesituation stufe1 = new Situation(), stufe2 = new Situation(), stufe3 = new Situation();
            private VorgabePflegesituation vorgabe = VorgabePflegesituation.INDIVIDUELL;
            private int dauer = 4;

            public VorgabePflegesituation getVorgabePflegesituation() => vorgabe;

            public void setVorgabePflegesituation(VorgabePflegesituation vorgabePflegesituation) => vorgabe = vorgabePflegesituation;

            public int getPflegedauerJahre() => dauer;

            public void setPflegedauerJahre(int pflegedauerJahre) => dauer = pflegedauerJahre;

            public IPflegesituation getSituationPflegestufe(Pflegestufe pflegestufe) =>
                pflegestufe == Pflegestufe.PflegestufeI ? stufe1 : pflegestufe == Pflegestufe.PflegestufeII ? stufe2 : stufe3;

            /// <summary>
            /// Drops its arguments, so a situation handed in here never replaces the stored one;
            /// only the named setters do that.
            /// </summary>
            public void setSituationPflegestufe(IPflegesituation pflegesituation, Pflegestufe pflegestufe)
            {
            }

            public IPflegesituation getSituationPflegestufeI() => stufe1;

            public void setSituationPflegestufeI(IPflegesituation situationPflegestufeI) => stufe1 = situationPflegestufeI;

            public IPflegesituation getSituationPflegestufeII() => stufe2;

            public void setSituationPflegestufeII(IPflegesituation situationPflegestufeII) => stufe2 = situationPflegestufeII;

            public IPflegesituation getSituationPflegestufeIII() => stufe3;

            public void setSituationPflegestufeIII(IPflegesituation situationPflegestufeIII) => stufe3 = situationPflegestufeIII;

            /// <summary>
            /// Returns null; this case passes without the list of all levels.
            /// </summary>
            public IListJN<IPflegesituation> getSituationPflegestufeAll() => null;

            public Bundesland? getBundeslandPflege() => null;

            public void setBundeslandPflege(Bundesland? bundeslandPflege)
            {
            }
        }

        /// <summary>
        /// Each level starts with 3000 costs, 500 private cover in force and 300 planned; every
        /// other amount starts at 0 until the calculator's setters fill it.
        /// </summary>
        private sealed class Situation : IPflegesituation
        {
            private decimal gesamtkosten = 3000m, privatBestand = 500m, privatUmsetzung = 300m;
            private decimal kosten, verpflegung, investition, gesetzlich, sonstige, einnahmenBestand, einnahmenUmsetzung;
            private decimal lueckeBestand, lueckeUmsetzung, lueckeDauer;

            public decimal getPflegekosten() => kosten;
            public void setPflegekosten(decimal pflegekosten) => kosten = pflegekosten;
            public decimal getKostenVerpflegungUnterkunft() => verpflegung;
            public void setKostenVerpflegungUnterkunft(decimal kostenVerpflegungUnterkunft) => verpflegung = kostenVerpflegungUnterkunft;
            public decimal getInvestitionskosten() => investition;
            public void setInvestitionskosten(decimal investitionskosten) => investition = investitionskosten;
            public decimal getGesamtkostenPflege() => gesamtkosten;
            public void setGesamtkostenPflege(decimal gesamtkostenPflege) => gesamtkosten = gesamtkostenPflege;
            public decimal getLeistungenGesetzlichePflegeversicherung() => gesetzlich;
            public void setLeistungenGesetzlichePflegeversicherung(decimal leistungenGesetzlichePflegeversicherung) => gesetzlich = leistungenGesetzlichePflegeversicherung;
            public decimal getLeistungenPrivatePflegeversicherungBestand() => privatBestand;
            public void setLeistungenPrivatePflegeversicherungBestand(decimal leistungenPrivatePflegeversicherungBestand) => privatBestand = leistungenPrivatePflegeversicherungBestand;
            public decimal getLeistungenPrivatePflegeversicherungUmsetzung() => privatUmsetzung;
            public void setLeistungenPrivatePflegeversicherungUmsetzung(decimal leistungenPrivatePflegeversicherungUmsetzung) => privatUmsetzung = leistungenPrivatePflegeversicherungUmsetzung;
            public decimal getSonstigeEinnahmen() => sonstige;
            public void setSonstigeEinnahmen(decimal sonstigeEinnahmen) => sonstige = sonstigeEinnahmen;
            public decimal getEinnahmenGesamtBestand() => einnahmenBestand;
            public void setEinnahmenGesamtBestand(decimal einnahmenGesamtBestand) => einnahmenBestand = einnahmenGesamtBestand;
            public decimal getEinnahmenGesamtUmsetzung() => einnahmenUmsetzung;
            public void setEinnahmenGesamtUmsetzung(decimal einnahmenGesamtUmsetzung) => einnahmenUmsetzung = einnahmenGesamtUmsetzung;
            public decimal getPflegelueckeBestand() => lueckeBestand;
            public void setPflegelueckeBestand(decimal pflegelueckeBestand) => lueckeBestand = pflegelueckeBestand;
            public decimal getPflegelueckeUmsetzung() => lueckeUmsetzung;
            public void setPflegelueckeUmsetzung(decimal pflegelueckeUmsetzung) => lueckeUmsetzung = pflegelueckeUmsetzung;
            public decimal getPflegelueckeUeberPflegedauer() => lueckeDauer;
            public void setPflegelueckeUeberPflegedauer(decimal pflegelueckeUeberPflegedauer) => lueckeDauer = pflegelueckeUeberPflegedauer;
        }
    }

    public class TarifFinderTests
    {
        [Fact]
        public void TarifeDerGattungUndDesWegesNachGewichteterNoteGereiht()
        {
            var output = new OutputTarifFinder();
            new CalculatorTarifFinder(new Eingabe(), output).calculate();

            // Classic basic-pension tariffs sold through advisers or all channels; the fund tariff
            // and the direct-only tariff drop out. Lower weighted grades rank first.
            Assert.Equal(2, output.getTarifListe().size());
            Assert.Equal("Tarif B", output.getTarifListe().get(0).getTarifBezeichnung());
            // With the four weights of 0.25, B's grades 1, 1, 2 and 2 give 1.5, the same as its
            // NoteGesamt column; A's give 2, so B ranks first.
            Assert.Equal(1.5m, output.getTarifListe().get(0).getNoteGesamt());
            Assert.Equal(1m, output.getTarifListe().get(0).getRang());
            // The second place is Tarif A, which is linked to Firma Eins by key 1.
            Assert.Equal("Firma Eins", output.getTarifListe().get(1).getUnternehmen());
            Assert.Equal(2m, output.getTarifListe().get(1).getRang());
            Assert.Equal(4, output.getMaxAnzahlTarife());
        }

        /// <summary>
        /// The tariff data set the finder reads: companies with a flag per pension kind, and one
        /// tariff table per kind related to them by company key.
        /// </summary>
        private static DataSet Tarife()
        {
            var ds = new DataSet();
            DataTable firma = ds.Tables.Add("Firma");
            firma.Columns.Add("Firmenschluessel", typeof(int));
            firma.Columns.Add("Unternehmen", typeof(string));
            firma.Columns.Add("Homepagelink", typeof(string));
            firma.Columns.Add("BasisrenteInAuswahl", typeof(bool));
            // Both companies carry true in BasisrenteInAuswahl.
            firma.Rows.Add(1, "Firma Eins", "", true);
            firma.Rows.Add(2, "Firma Zwei", "", true);
            DataTable tarif = ds.Tables.Add("BasisrenteTarif");
            tarif.Columns.Add("Tarif", typeof(int));
            tarif.Columns.Add("Firmenschluessel", typeof(int));
            tarif.Columns.Add("TarifBezeichnung", typeof(string));
            tarif.Columns.Add("Gattung", typeof(string));
            tarif.Columns.Add("Versicherungsweg", typeof(string));
            foreach (string spalte in new[] { "NoteFlexibilitaet", "NoteSicherheit", "NoteTransparenz", "NoteRendite", "NoteGesamt" })
            {
                tarif.Columns.Add(spalte, typeof(decimal));
            }
            foreach (string spalte in new[] { "Siegeldateibezeichnung", "LinkBezeichnung", "Link" })
            {
                tarif.Columns.Add(spalte, typeof(string));
            }
            // Four tariffs: A is classic through advisers at Firma Eins. B is classic through all
            // channels at Firma Zwei. C is of the FMB kind and D is direct-only, both at Firma
            // Zwei.
            tarif.Rows.Add(1, 1, "Tarif A", "KLASSISCH", "BERATER", 2m, 2m, 2m, 2m, 2m, "", "", "");
            tarif.Rows.Add(2, 2, "Tarif B", "KLASSISCH", "ALLEWEGE", 1m, 1m, 2m, 2m, 1.5m, "", "", "");
            tarif.Rows.Add(3, 2, "Tarif C", "FMB", "BERATER", 1m, 1m, 1m, 1m, 1m, "", "", "");
            tarif.Rows.Add(4, 2, "Tarif D", "KLASSISCH", "DIREKT", 1m, 1m, 1m, 1m, 1m, "", "", "");
            // Relates each tariff row to its company row by Firmenschluessel.
            ds.Relations.Add("FirmenschluesselBasisRel", firma.Columns["Firmenschluessel"], tarif.Columns["Firmenschluessel"]);
            return ds;
        }

        private sealed class Eingabe : IInputTarifFinder
        {
            /// <summary>
            /// Built once per input object, so getTarife returns the same DataSet on every call.
            /// </summary>
            private readonly DataSet tarife = Tarife();

            /// <summary>
            /// The adviser way: the expected result keeps Tarif B, sold through all channels, next
            /// to the adviser tariff A and drops the direct-only D.
            /// </summary>
            public TF_Versicherungsweg getVersicherungsweg() => TF_Versicherungsweg.BERATER;

            public TF_Anlegertyp getAnlegertyp() => TF_Anlegertyp.VERMITTLER_HERKOEMMLICH;

            public bool isErwerbEigenheim() => false;

            public int getZeitErwerbEigenheim() => 0;

            public decimal getGewichtungFlexibilitaet() => 0.25m;

            public decimal getGewichtungSicherheit() => 0.25m;

            public decimal getGewichtungTransparenz() => 0.25m;

            public decimal getGewichtungBruttorendite() => 0.25m;

            public DataSet getTarife() => tarife;

            /// <summary>
            /// Asks for up to 5 tariffs; only 2 pass the filters.
            /// </summary>
            public int getAnzahlTarife() => 5;

            public Rententyp getRentenArt() => Rententyp.BASISRENTE;

            public bool isBerechneBOLZ() => false;
        }
    }

    public class SozialversicherungTests
    {
        /// <summary>
        /// Maps each year to a factory that builds that year's pension calculator and returns its
        /// calculate method without running it; the tests call the returned Action themselves.
        /// </summary>
        private static readonly IDictionary<int, Func<IInputRV, IOutputSV, Action>> RechnerRV =
            new Dictionary<int, Func<IInputRV, IOutputSV, Action>>
            {
                { 2014, (i, o) => new ZaldeNor.Sozialversicherung.SV2014.CalculatorRV(i, o).calculate },
                { 2015, (i, o) => new ZaldeNor.Sozialversicherung.SV2015.CalculatorRV(i, o).calculate },
                { 2016, (i, o) => new ZaldeNor.Sozialversicherung.SV2016.CalculatorRV(i, o).calculate },
                { 2017, (i, o) => new ZaldeNor.Sozialversicherung.SV2017.CalculatorRV(i, o).calculate },
                { 2018, (i, o) => new ZaldeNor.Sozialversicherung.SV2018.CalculatorRV(i, o).calculate },
                { 2019, (i, o) => new ZaldeNor.Sozialversicherung.SV2019.CalculatorRV(i, o).calculate },
                { 2020, (i, o) => new ZaldeNor.Sozialversicherung.SV2020.CalculatorRV(i, o).calculate },
            };

        /// <summary>
        /// The same scheme for health and care, keyed by kind and year exactly as in the theories'
        /// row strings.
        /// </summary>
        private static readonly IDictionary<string, Func<IInputGKVPV, IOutputGKVPV, Action>> RechnerGKVPV =
            new Dictionary<string, Func<IInputGKVPV, IOutputGKVPV, Action>>
            {
                { "GKV2014", (i, o) => new ZaldeNor.Sozialversicherung.SV2014.CalculatorGKV(i, o).calculate },
                { "GKV2015", (i, o) => new ZaldeNor.Sozialversicherung.SV2015.CalculatorGKV(i, o).calculate },
                { "GKV2016", (i, o) => new ZaldeNor.Sozialversicherung.SV2016.CalculatorGKV(i, o).calculate },
                { "GKV2017", (i, o) => new ZaldeNor.Sozialversicherung.SV2017.CalculatorGKV(i, o).calculate },
                { "GKV2018", (i, o) => new ZaldeNor.Sozialversicherung.SV2018.CalculatorGKV(i, o).calculate },
                { "GKV2019", (i, o) => new ZaldeNor.Sozialversicherung.SV2019.CalculatorGKV(i, o).calculate },
                { "GKV2020", (i, o) => new ZaldeNor.Sozialversicherung.SV2020.CalculatorGKV(i, o).calculate },
                { "PV2014", (i, o) => new ZaldeNor.Sozialversicherung.SV2014.CalculatorPV(i, o).calculate },
                { "PV2015", (i, o) => new ZaldeNor.Sozialversicherung.SV2015.CalculatorPV(i, o).calculate },
                { "PV2016", (i, o) => new ZaldeNor.Sozialversicherung.SV2016.CalculatorPV(i, o).calculate },
                { "PV2017", (i, o) => new ZaldeNor.Sozialversicherung.SV2017.CalculatorPV(i, o).calculate },
                { "PV2018", (i, o) => new ZaldeNor.Sozialversicherung.SV2018.CalculatorPV(i, o).calculate },
                { "PV2019", (i, o) => new ZaldeNor.Sozialversicherung.SV2019.CalculatorPV(i, o).calculate },
                { "PV2020", (i, o) => new ZaldeNor.Sozialversicherung.SV2020.CalculatorPV(i, o).calculate },
            };

        /// <summary>
        /// A pensioner in training earning 1,000 (above the 325 low-earner limit) pays no employee
        /// share; the employer still pays half the pension rate (18.9 %, 18.7 %, 18.6 %).
        /// </summary>
        [Theory]
        [InlineData(2014, 94.50)]
        [InlineData(2015, 93.50)]
        [InlineData(2016, 93.50)]
        [InlineData(2017, 93.50)]
        [InlineData(2018, 93.00)]
        [InlineData(2019, 93.00)]
        [InlineData(2020, 93.00)]
        public void RentnerInAusbildungZahltKeinenANAnteilDerAGAnteilBleibt(int jahr, decimal beitragAG)
        {
            Ausgabe output = new Ausgabe();
            // The trailing () invokes the factory's Action at once.
            RechnerRV[jahr](new EingabeRV { Brutto = 1000m, Azubi = true, Rentner = true }, output)();

            Assert.Equal(0m, output.BeitragAN);
            // Traced: 1000 × 18.9 % / 2 = 94.50 for 2014, 1000 × 18.7 % / 2 = 93.50, and 1000 ×
            // 18.6 % / 2 = 93.00.
            Assert.Equal(beitragAG, output.BeitragAG);
            Assert.Equal(beitragAG, output.BeitragGesamt);
        }

        /// <summary>
        /// A mini-job of 400 with top-up: the employer pays its flat 15 %, the employee the rest of
        /// the pension rate (18.7 % or 18.6 %), and the total is both together.
        /// </summary>
        [Theory]
        [InlineData(2015, 14.80)]
        [InlineData(2016, 14.80)]
        [InlineData(2017, 14.80)]
        [InlineData(2018, 14.40)]
        [InlineData(2019, 14.40)]
        [InlineData(2020, 14.40)]
        public void MinijobMitAufstockungTraegtAGUndANImGesamtbeitrag(int jahr, decimal beitragAN)
        {
            Ausgabe output = new Ausgabe();
            RechnerRV[jahr](new EingabeRV { Brutto = 400m, Aufstockung = true }, output)();

            // 400 × 15 % = 60 for the employer in every year.
            Assert.Equal(60m, output.BeitragAG);
            // 400 × (18.7 % − 15 %) = 14.80 and 400 × (18.6 % − 15 %) = 14.40.
            Assert.Equal(beitragAN, output.BeitragAN);
            Assert.Equal(60m + beitragAN, output.BeitragGesamt);
        }

        /// <summary>
        /// In Saxony the employer's care rate is half of the rate less one point: 3.05 % gives
        /// 1.025 % for the employer and 2.025 % for the employee.
        /// </summary>
        [Fact]
        public void PflegeInSachsenTraegtDerArbeitgeberEinenProzentpunktWeniger()
        {
            Assert.Equal(0.01025m, ZaldeNor.Sozialversicherung.SV2020.SV_Tools.getBeitragssatzPflegeAG(0.0305m, Bundesland.SACHSEN));
            // The employee pays what the employer's share leaves of the rate: 0.0305 − 0.01025 =
            // 0.02025.
            Assert.Equal(0.02025m, ZaldeNor.Sozialversicherung.SV2020.SV_Tools.getBeitragssatzPflegeAN(0.0305m, Bundesland.SACHSEN));
        }

        /// <summary>
        /// A voluntary pensioner above the ceiling: pay and then VBEZ fill only what the ceiling
        /// leaves after the foreign pension (4687.50 - 1000 - 500 = 3187.50), so VBEZ of 3500 and
        /// of 4500 cost the same.
        /// </summary>
        [Theory]
        [InlineData("PV2014")]
        [InlineData("PV2015")]
        [InlineData("PV2016")]
        [InlineData("PV2017")]
        [InlineData("PV2018")]
        [InlineData("PV2019")]
        [InlineData("PV2020")]
        public void FreiwilligerRentnerUeberDerGrenzeZahltVBEZNurBisZurGrenzeAbzueglichAuslandsrente(string rechner)
        {
            var input = new EingabeGKVPV { Brutto = 500m, Rente = 3000m, RenteAusland = 1000m, VBEZ = 3500m };
            decimal beitrag = BeitragAN(rechner, input);
            // The same input object is reused with only VBEZ raised, so the two runs differ in
            // nothing else.
            input.VBEZ = 4500m;

            // Both VBEZ amounts go beyond the room left under the ceiling, so the employee share
            // has to be the same.
            Assert.Equal(beitrag, BeitragAN(rechner, input));
        }

        /// <summary>
        /// A voluntary pensioner whose whole income stays under the ceiling pays on all of it, so
        /// VBEZ, self-employed and other income cost the same with some pay as without.
        /// </summary>
        [Theory]
        [InlineData("GKV2014")]
        [InlineData("GKV2015")]
        [InlineData("GKV2016")]
        [InlineData("GKV2017")]
        [InlineData("GKV2018")]
        [InlineData("GKV2019")]
        [InlineData("GKV2020")]
        [InlineData("PV2014")]
        [InlineData("PV2015")]
        [InlineData("PV2016")]
        [InlineData("PV2017")]
        [InlineData("PV2018")]
        [InlineData("PV2019")]
        [InlineData("PV2020")]
        public void FreiwilligerRentnerUnterDerGrenzeZahltMitLohnAufAlleEinnahmen(string rechner)
        {
            var ohne = new EingabeGKVPV { Rente = 1200m };
            var mit = new EingabeGKVPV { Rente = 1200m, VBEZ = 800m, Arbeitseinkommen = 400m, Sonstige = 200m };
            // Without pay: the extra cost of the VBEZ, self-employed and other income.
            decimal aufschlagOhneLohn = BeitragAN(rechner, mit) - BeitragAN(rechner, ohne);
            // Both inputs get 600 of pay. 1200 + 800 + 400 + 200 + 600 = 3200 stays under the
            // 4687.50 ceiling, so the extra cost must not change.
            ohne.Brutto = mit.Brutto = 600m;

            Assert.Equal(aufschlagOhneLohn, BeitragAN(rechner, mit) - BeitragAN(rechner, ohne));
        }

        /// <summary>
        /// In 2016 a voluntary pensioner with a pension of 2000 pays on the pension: half the
        /// health rate of 14.6 % and the whole care rate of 2.35 %.
        /// </summary>
        [Theory]
        [InlineData("GKV2016", 146.00)]
        [InlineData("PV2016", 47.00)]
        public void FreiwilligerRentner2016ZahltAufDieRente(string rechner, decimal beitrag)
        {
            // 2000 × 14.6 % / 2 = 146.00 and 2000 × 2.35 % = 47.00.
            Assert.Equal(beitrag, BeitragAN(rechner, new EingabeGKVPV { Rente = 2000m }));
        }

        /// <summary>
        /// Runs one calculation on a new output and returns only the employee share.
        /// </summary>
        private static decimal BeitragAN(string rechner, EingabeGKVPV input)
        {
            Ausgabe output = new Ausgabe();
            RechnerGKVPV[rechner](input, output)();
            return output.BeitragAN;
        }

        /// <summary>
        /// Fixed employee under compulsory insurance in BaWue; the tests set only the gross and the
        /// trainee, pensioner and top-up flags.
        /// </summary>
        private sealed class EingabeRV : IInputRV
        {
            public decimal Brutto;
            public bool Azubi;
            public bool Rentner;
            public bool Aufstockung;

            public decimal getSVBrutto() => Brutto;

            /// <summary>
            /// Writes back into Brutto, so a gross the calculator changes is what getSVBrutto
            /// returns afterwards.
            /// </summary>
            public void setSVBrutto(decimal brutto) => Brutto = brutto;

            public bool isIstAzubi() => Azubi;

            public bool isIstRentner() => Rentner;

            public bool isIstAufstockung() => Aufstockung;

            public bool isIstArbeitnehmer() => true;

            public VersicherungsstatusAVRV getVersicherungsstatus() => VersicherungsstatusAVRV.PFLICHT;

            public Pflichtversorgung? getPflichtversorgung() => null;

            public bool isIstRegelbeitrag() => false;

            public bool isIstBeitragsvorgabe() => false;

            public decimal getBeitragVorgegeben() => 0m;

            public Bundesland? getBundesland() => Bundesland.BaWue;

            /// <summary>
            /// Every year's calculator gets the same limits: 4687.50 for health, 6900 for pensions
            /// and 3185 as the reference amount.
            /// </summary>
            public decimal getBBGGKV() => 4687.50m;

            public decimal getBBGGRV() => 6900m;

            public decimal getBezugsgroesseAVRV() => 3185m;
        }

        /// <summary>
        /// Fixed voluntary member with occupation group RENTNER in BaWue; only the income amounts
        /// vary from test to test.
        /// </summary>
        private sealed class EingabeGKVPV : IInputGKVPV
        {
            public decimal Brutto, Rente, RenteAusland, VBEZ, Arbeitseinkommen, Sonstige;

            public decimal getSVBrutto() => Brutto;

            public void setSVBrutto(decimal brutto) => Brutto = brutto;

            public bool isIstAzubi() => false;

            public Bundesland? getBundesland() => Bundesland.BaWue;

            public decimal getBBGGKV() => 4687.50m;

            public decimal getBezugsgroesseAVRV() => 3185m;

            public decimal getBBGGRV() => 6900m;

            public bool isIstAnspruchKrankengeld() => false;

            public VersicherungsstatusGKVPV getVersicherungsstatus() => VersicherungsstatusGKVPV.FREIWILLIG;

            public bool isIstBeitragsvorgabe() => false;

            public decimal getBeitragVorgegeben() => 0m;

            public Berufsgruppe? getBerufsgruppe() => Berufsgruppe.RENTNER;

            public bool isIstExistenzgruender() => false;

            public bool isIstBerechnungTatsaechlicherBeitrag() => false;

            public decimal getArbeitseinkommen() => Arbeitseinkommen;

            public decimal getRente() => Rente;

            public decimal getRenteAusland() => RenteAusland;

            public decimal getLAK() => 0m;

            public decimal getVBEZ() => VBEZ;

            /// <summary>
            /// All VBEZ counts as the part without company pension, and the company-pension part is
            /// 0.
            /// </summary>
            public decimal getVBEZ_OhneBAV() => VBEZ;

            public decimal getVBEZ_NurBAV() => 0m;

            public decimal getSonstige() => Sonstige;

            public bool isPflegezuschlag() => false;

            public decimal getZusatzBeitrag() => 0m;

            public decimal getBezugsgroesseGKVPV() => 3185m;

            /// <summary>
            /// False for any amount passed in.
            /// </summary>
            public bool isEinnahmenUnterhalbBezugsgroesse(decimal rente) => false;
        }

        /// <summary>
        /// Serves both factory maps: the pension factories take an IOutputSV, so IOutputGKVPV must
        /// extend IOutputSV. Only the three contribution totals are kept.
        /// </summary>
        private sealed class Ausgabe : IOutputGKVPV
        {
            public decimal BeitragAN, BeitragAG, BeitragGesamt;

            public void setBeitragAN(decimal beitragAN) => BeitragAN = beitragAN;

            public void setBeitragAG(decimal beitragAG) => BeitragAG = beitragAG;

            public void setBeitragGesamt(decimal beitragGesamt) => BeitragGesamt = beitragGesamt;

            public void setBeitragssatzAN(decimal beitragssatzAN) { }

            public void setBeitragssatzAG(decimal beitragssatzAG) { }

            public void setBruttoAN(decimal brutto) { }

            public void setBruttoAG(decimal brutto) { }

            public void setBeitragArbeitseinkommen(decimal beitragArbeitseinkommen) { }

            public void setBeitragRente(decimal beitragRente) { }

            public void setBeitragRenteAusland(decimal beitragRenteAusland) { }

            public void setBeitragVBEZ(decimal beitragVBEZ) { }

            public void setBeitragLAK(decimal beitragLAK) { }

            public void setBeitragArbeitsentgelt(decimal beitragArbeitsentgelt) { }

            public void setBeitragSonstige(decimal beitragSonstige) { }

            public void setBeitragssatzRenteAusland(decimal beitragssatzRenteAusland) { }

            public void setZuschussRV(decimal zuschussRV) { }

            public void setBeitragssatzLAK(decimal beitragssatzLAK) { }
        }
    }

    public class SteuerTests
    {
        /// <summary>
        /// getKernparameter takes the year and getErtragsanteilSatz the starting age; the rows
        /// cover 2014 to 2021 and the ages 97 and 100.
        /// </summary>
        [Theory]
        [InlineData(2014, 97)]
        [InlineData(2020, 97)]
        [InlineData(2020, 100)]
        [InlineData(2021, 97)]
        public void ErtragsanteilAb97IstEinProzent(int jahr, int alter)
        {
            // An annuity starting at 97 or later is taxed with the table's last share of 1%.
            Assert.Equal(0.01m, Steuer.Input.Kernparameter.KernparameterST.getKernparameter(jahr).getErtragsanteilSatz(alter));
        }

        [Fact]
        public void TarifSteuer2014AmGrundfreibetragIstNull()
        {
            // A taxable income of exactly 8354 lies on the basic allowance and is tax free.
            var input = new Eingabe { ZVEBekannt = true, ZVE = 8354m };
            var output = new Ausgabe();
            // ZVEBekannt and ZVE hand the calculator the taxable income of 8354 directly, while
            // all of the persons' incomes are 0.
            new Steuer.ST2014.CalculatorSteuer(input, output, Abgeltungssteuertarif.REGELSTEUER, false, true).calculate();

            Assert.Equal(0m, output.Jahressteuer);
            Assert.Equal(0m, output.Grenzsteuersatz);
        }

        [Fact]
        public void Kapitaleinkuenfte2017DesPartnersZaehlenBeimPartner()
        {
            // Married, regular tariff: 5801 and 1801 capital income less 801 allowance each gives
            // 5000 for VI and 1000 for PA; less twice the 36 special-expense flat amount.
            var input = new Eingabe { Verheiratet = true };
            input.VI.Kapital = 5801m;
            input.PA.Kapital = 1801m;
            var output = new Ausgabe();
            new Steuer.ST2017.CalculatorSteuer(input, output, Abgeltungssteuertarif.REGELSTEUER, false, true).calculate();

            // 5801 − 801 = 5000 and 1801 − 801 = 1000.
            Assert.Equal(5000m, output.getSummeEinkuenfteVI());
            Assert.Equal(1000m, output.getSummeEinkuenftePA());
            // Traced: 5000 + 1000 = 6000, less 2 × 36 = 72, gives 5928.
            Assert.Equal(5928m, output.getZVEinkommen());
        }

        [Fact]
        public void Abgeltungsteuer2018WirdDurchAuslaendischeSteuerNichtNegativ()
        {
            // 1001 capital income leaves 200 after the 801 allowance; 100 foreign tax credited
            // four times exceeds it, so no flat tax and no surcharge remain.
            var input = new Eingabe();
            input.VI.Kapital = 1001m;
            input.VI.SteuerAusland = 100m;
            var output = new AusgabeAbgeltung();
            new Steuer.ST2018.CalculatorAbgeltungsteuer(input, output).calculate();

            // 1001 − 801 = 200.
            Assert.Equal(200m, output.getEinkommenAST());
            Assert.Equal(0m, output.Abgeltungsteuer);
            // With no flat tax left, the surcharge on it is 0 as well.
            Assert.Equal(0m, output.Soli);
        }

        /// <summary>
        /// Fixed person aged 40; the tests set only capital income and foreign tax, and every other
        /// income is 0.
        /// </summary>
        private sealed class Person : IInputSteuerPerson
        {
            public decimal Kapital, SteuerAusland;

            public decimal getRiesterbeitrag() => 0m;

            public decimal getRiesterzulage() => 0m;

            public int getAlter() => 40;

            public decimal getEinkuenfteSelbstaendig() => 0m;

            public decimal getEinkuenfteNichtSelbstaendig() => 0m;

            public decimal getEinkuenfteKapital() => Kapital;

            public decimal getEinkuenfteVermietung() => 0m;

            public decimal getEinkuenfteSonstige() => 0m;

            public decimal getKapitalSteuerAusland() => SteuerAusland;

            public bool isKirchensteuerpflichtig() => false;

            public decimal getEinkunefteAltersentlastungOhneKapital() => 0m;

            public int getAltersentlastungsJahr() => 2040;

            public Bundesland? getBundesland() => null;

            public decimal getVersorgungsbezuege() => 0m;

            /// <summary>
            /// Returns 0 whatever company pension is passed.
            /// </summary>
            public decimal getSummeVersorgungsbezuege(decimal bavRente) => 0m;

            public decimal getAusserordentlicheEinkuenfte() => 0m;
        }

        /// <summary>
        /// The married flag and the known taxable income are set per test; getJahr gives 2017 even
        /// for the 2014 and 2018 calculators.
        /// </summary>
        private sealed class Eingabe : IInputSteuer
        {
            public bool Verheiratet, ZVEBekannt;
            public decimal ZVE;
            public readonly Person VI = new Person();
            public readonly Person PA = new Person();

            public bool isVerheiratet() => Verheiratet;

            public decimal getKindergeld() => 0m;

            public decimal getVorsorgeaufwendungen() => 0m;

            public decimal getKirchensteuer() => 0m;

            public decimal getKinderfreibetrag() => 0m;

            public int getJahr() => 2017;

            public IInputSteuerPerson getPersonVI() => VI;

            public IInputSteuerPerson getPersonPA() => PA;

            /// <summary>
            /// PA for VIPA.PA, and VI for any other value.
            /// </summary>
            public IInputSteuerPerson getPerson(VIPA vipa) => vipa == VIPA.PA ? PA : VI;

            public decimal getAbgeltungsteuer() => 0m;

            public bool isZVEBekannt() => ZVEBekannt;

            public decimal getZVEBekanntWert() => ZVE;

            public void setAbgeltungsteuer(decimal p) { }

            public void setKinderfreibetrag(decimal p) { }

            public IListJN<IKind> getKindergeldberechigteKinder() => new ListJN<IKind>();

            public void setZVEBekannt(bool p) => ZVEBekannt = p;

            public void setZVEBekanntWert(decimal p) => ZVE = p;

            public void setKirchensteuer(decimal kirchensteuer) { }

            public void setKindergeld(decimal p) { }

            /// <summary>
            /// Both persons' capital income together, 5801 + 1801 = 7602 in the married case.
            /// </summary>
            public decimal getEinkuenfteKapital() => VI.Kapital + PA.Kapital;

            public bool isKirchensteuerIstSonderausgabe() => false;

            public decimal getErhoehungGrundfreibetrag() => 0m;
        }

        /// <summary>
        /// Records what the tax calculator sets and hands it back through the matching getters.
        /// Church tax, surcharge and the other rates are a constant 0, and getSteuerngesamt returns
        /// the income tax alone.
        /// </summary>
        private sealed class Ausgabe : IOutputSteuer
        {
            public decimal Jahressteuer, SummeVI, SummePA, ZVE, Grenzsteuersatz, Altersentlastung, Sonderausgaben, Kindergeld;

            public void setJahressteuer(decimal jahressteuer) => Jahressteuer = jahressteuer;

            public void setSummeEinkuenfteVI(decimal value) => SummeVI = value;

            public void setSummeEinkuenftePA(decimal value) => SummePA = value;

            public void setZVEinkommen(decimal zuVEinkommen) => ZVE = zuVEinkommen;

            public void setGrenzsteuersatzEinkommensteuer(decimal p) => Grenzsteuersatz = p;

            public decimal getZVEinkommen() => ZVE;

            public decimal getJahressteuer() => Jahressteuer;

            public decimal getKirchensteuer() => 0m;

            public decimal getSolidaritaetszuschlag() => 0m;

            public decimal getGrenzsteuersatz() => Grenzsteuersatz;

            public decimal getAbgeltungsteuersatz() => 0m;

            public decimal getDurschschnittSteuersatz() => 0m;

            public decimal getSteuerngesamt() => Jahressteuer;

            public decimal getGrenzsteuersatzEinkommensteuer() => Grenzsteuersatz;

            public decimal getGrenzsteuersatzKirchensteuer() => 0m;

            public decimal getGrenzsteuersatzSoli() => 0m;

            public void setAltersentlastung(decimal altersentlastung1) => Altersentlastung = altersentlastung1;

            public decimal getAltersentlastung() => Altersentlastung;

            public void setSonderausgaben(decimal sonderausgaben) => Sonderausgaben = sonderausgaben;

            public decimal getSonderausgaben() => Sonderausgaben;

            public decimal getSummeEinkuenfteVI() => SummeVI;

            public decimal getSummeEinkuenftePA() => SummePA;

            public decimal getKindergeld() => Kindergeld;

            public void setKindergeld(decimal p) => Kindergeld = p;
        }

        /// <summary>
        /// Keeps the four flat-tax results; getEinkommenAST is the only one read back through the
        /// interface.
        /// </summary>
        private sealed class AusgabeAbgeltung : IOutputAbgeltungSteuer
        {
            public decimal Abgeltungsteuer, Kist, Soli, Einkommen;

            public void setAbgeltungsteuer(decimal value) => Abgeltungsteuer = value;

            public void setAbgeltungsteuerKIST(decimal value) => Kist = value;

            public void setAbgeltungsteuerSOLI(decimal value) => Soli = value;

            public void setEinkommenAST(decimal value) => Einkommen = value;

            public decimal getEinkommenAST() => Einkommen;
        }
    }
}
