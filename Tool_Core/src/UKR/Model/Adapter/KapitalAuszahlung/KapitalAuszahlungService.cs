/*
 * Estimates the tax and social insurance charge on a capital payout for one customer and year by
 * running the tax, social insurance and provision-expense services twice, once with and once
 * without the capital, and scaling the differences. Callers construct it with the input and must
 * call calculate before reading getOutputKapitalAuszahlung, which otherwise returns an output with
 * all values zero. During calculate a temporary pension entry is added to the customer's pension
 * list and removed at the end, so the customer object is changed while the method runs.
 */
using ZaldeNor.Steuer.Input;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Core.Basisklassen;
using Common_Core.Model.Adapter.Sozialversicherung;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Module;
using EvraRia.Util;
using System;
using Tool_Core.UKR.Model.Adapter.KapitalAuszahlung.Sozialversicherung;

namespace Tool_Core.UKR.Model.Adapter.KapitalAuszahlung
{
    public class KapitalAuszahlungService
    {
        private readonly IInputKapitalAuszahlung inputKapitalAuszahlung;

        private IOutputKapitalAuszahlung outputKapitalAuszahlung;

        public KapitalAuszahlungService(IInputKapitalAuszahlung inputKapitalAuszahlung)
        {
            this.outputKapitalAuszahlung = new OutputKapitalAuszahlung();
            this.inputKapitalAuszahlung = inputKapitalAuszahlung;
        }

        public IOutputKapitalAuszahlung getOutputKapitalAuszahlung()
        {
            return outputKapitalAuszahlung;
        }

        public void calculate() {
            // definiere initial die Renteneinkuenfte
            IInputSteuer inputSteuer = new InputSteuer(inputKapitalAuszahlung.getKunde());
            var steuerService = new SteuerService(inputSteuer);
            // Starting value: VI plus PA incomes from a tax run without a year, scaled by 0.7; the
            // same sum from the run with the year below is subtracted from it.
            decimal summeEinkuenfte = (steuerService.getOutput().getSummeEinkuenfteVI() +
                    steuerService.getOutput().getSummeEinkuenftePA())* 0.7m;

            inputSteuer = new InputSteuer(inputKapitalAuszahlung.getKunde(), inputKapitalAuszahlung.getYear());
            steuerService = new SteuerService(inputSteuer);

            // zusaetzliche Rente
            summeEinkuenfte = summeEinkuenfte - (steuerService.getOutput().getSummeEinkuenfteVI() +
                    steuerService.getOutput().getSummeEinkuenftePA());

            // The remaining difference, clamped at zero, becomes the start-year gross pension of a
            // temporary, fully taxable pension entry for the VI person; e.g. 35000 minus 30000
            // gives 5000, while 35000 minus 40000 gives 0.
            var versorgungswegBestand = new VersorgungswegBestand(VersorgungswegType.arbeitgeberElternzeitBeamtenAvZ);
            // The setters run with data change disabled in the application context, which is
            // enabled again right after.
            AppContextProvider.getApplicationContext().setDisableDataChange(true);
            versorgungswegBestand.setVipa(VIPA.VI);
            versorgungswegBestand.setBruttorenteStartJahr(Math.Max(summeEinkuenfte, 0));
            versorgungswegBestand.setSteuerpflichtigerAnteil(1);
            versorgungswegBestand.setKunde(inputKapitalAuszahlung.getKunde());
            var ansparEnddatum = versorgungswegBestand.getAnsparEndDatum();
            // The saving end date moves to the year before the payout year and keeps its month and
            // day.
            versorgungswegBestand.setAnsparEndDatum(new DateTimeJN(inputKapitalAuszahlung.getYear() - 1,
                    ansparEnddatum.getMonth(), ansparEnddatum.getDay()));
            AppContextProvider.getApplicationContext().setDisableDataChange(false);

            // The entry is added before the services below are created from this customer and
            // removed at the end of calculate.
            inputKapitalAuszahlung.getKunde().getVersorgungssituation().getVersorgungswegListe().add(versorgungswegBestand);

            // Berechne Sozialversicherungen
            InputSozialversicherung inputSozialversicherung = new InputSozialversicherung_KA(inputKapitalAuszahlung.getKunde(), 
                    inputKapitalAuszahlung.getYear(), MathUtilsJN.roundDefault((inputKapitalAuszahlung.getKapital() * 0.0083333333333333333333333333m)));
            // The run with capital gets roundDefault of one 120th of the capital as its capital
            // share, e.g. 12000 gives 100; the run below, for VI without that share, is the
            // baseline.
            var sozialversicherungService = new SozialversicherungService(inputSozialversicherung);

            inputSozialversicherung = new InputSozialversicherung(inputKapitalAuszahlung.getKunde(),
                    VIPA.VI, inputKapitalAuszahlung.getYear());
            var sozialversicherungServiceNoCapital = new SozialversicherungService(inputSozialversicherung);

            // Provision expenses are taken from each social insurance run, so the two tax runs
            // differ in these expenses as well as in the extra income.
            var vorsorgeaufwendungenMitKapital =
                VorsorgeaufwendungenService.getVorsorgeaufwendungen(inputKapitalAuszahlung.getKunde(),
                    inputKapitalAuszahlung.getYear(),
                    sozialversicherungService, null).getVorsorgeaufwendungen();

            var vorsorgeaufwendungenOhneKapital = VorsorgeaufwendungenService.getVorsorgeaufwendungen(
                inputKapitalAuszahlung.getKunde(), inputKapitalAuszahlung.getYear(),
                    sozialversicherungServiceNoCapital, null).getVorsorgeaufwendungen();

            var inputSteuerOhneKapital = new InputSteuer(inputKapitalAuszahlung.getKunde(), inputKapitalAuszahlung.getYear(),
                    vorsorgeaufwendungenOhneKapital);
            var steuerServiceOhneKapital = new SteuerService(inputSteuerOhneKapital);

            // The run with capital adds the capital divided by 5 and floored, e.g. 100000 gives
            // 20000, and the tax difference is then multiplied by 5.
            IInputSteuer inputSteuerMitKapital = new InputSteuer(inputKapitalAuszahlung.getKunde(), inputKapitalAuszahlung.getYear(),
                    vorsorgeaufwendungenMitKapital,
                    null, Math.Floor(inputKapitalAuszahlung.getKapital() / 5), 0);
            var steuerServiceMitKapital = new SteuerService(inputSteuerMitKapital);

            var steuer = (steuerServiceMitKapital.getOutput().getSteuerngesamt() -
                    steuerServiceOhneKapital.getOutput().getSteuerngesamt());
            steuer *= 5;

            // The difference in employee social insurance including private health insurance is
            // multiplied by 12 and then by 10, 120 in all, which matches the 120th share above;
            // e.g. a difference of 15 gives 1800.
            var sozial = (sozialversicherungService.getSVGesamtANMitPKV() - sozialversicherungServiceNoCapital.getSVGesamtANMitPKV());
            sozial *= 12;
            sozial *= 10;

            outputKapitalAuszahlung.setSteuer(steuer);
            outputKapitalAuszahlung.setSozial(sozial);
            outputKapitalAuszahlung.setSteuerSozial(steuer + sozial);
            // Net capital is the capital minus tax and social charges, never below zero; e.g.
            // 100000 with 8000 tax and 1800 social gives 90200.
            outputKapitalAuszahlung.setKapitalNetto(Math.Max(inputKapitalAuszahlung.getKapital() - (steuer
                    + sozial), 0));

            // Removing the entry restores the customer's pension list to its state before
            // calculate.
            inputKapitalAuszahlung.getKunde().getVersorgungssituation().getVersorgungswegListe().remove(versorgungswegBestand);
        }
    }
}
