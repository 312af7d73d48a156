/*
 * Merges the VI and PA Versorgungswege already held in the output into the output's
 * VersorgungGesamt. berechneGesamtOutput is the entry point. For ALLEINSTEHEND, or when the PA
 * side has no Ansparphase rows, it reuses the VI result unchanged. Otherwise it merges the
 * Ansparphase rows position by position and the Leistungsphase rows by matching Auszahlungsjahr,
 * then derives sums, Kapitalwerte, SummeZinsen, Wirkungsgrad and Rendite from the merged rows.
 * Each merged Ansparphase row passes through berechneErsparnis before it is appended, and the
 * later steps read their inputs back through getVersorgungGesamt(), so the order of steps in
 * berechneGesamtOutput matters.
 */
using System;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut.Types;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using EvraRia.Logging;
using EvraRia.Logging.Interfaces;

namespace ZaldeNor.Calc_Base_Versorgungswege.Rechner
{
    /// <summary>
    /// Calculator for the combined result. It declares no instance fields and reads and writes all
    /// data through getInput() and getOutput() from Rechnerbasis.
    /// </summary>
    public class RechnerGesamt : Rechnerbasis
    {
        /// <summary>
        /// Hands both objects to Rechnerbasis. The output must already carry the VI and PA
        /// Versorgungswege, because every method here reads their Ansparphase and Leistungsphase
        /// lists.
        /// </summary>
        public RechnerGesamt(VersorgungswegeInput input, VersorgungswegeOutput output) : base(input, output)
        {
        }

        /// <summary>
        /// Either replaces the Gesamt result with the VI result or builds it. The VI result is used
        /// when the VI person is ALLEINSTEHEND or the PA Ansparphase list is empty. Otherwise the
        /// steps run in a fixed order: sum the Ansparphase rows, sum the Leistungsphase rows, build
        /// AnsparphaseSummen from the merged rows, then build Kapitalwerte. berechneSummeZinsen
        /// reads both of those back, and berechneWertsteigerung reads the sums. Rendite runs last.
        /// Reordering these steps would make later steps read values that are not set yet.
        /// </summary>
        public void berechneGesamtOutput()
        {
            // Holds the object that the merge helpers fill through getVersorgungGesamt(). In the
            // two shortcut cases it is replaced by the VI object, and whichever object it holds is
            // written back as the Gesamt result at the end.
            Versorgungsweg vwGesamt = getOutput().getVersorgungGesamt();

            //Spezielle Regelung, falls die versorgte Person Alleinstehend ist/Verwitwet
            if (getInput().getPersonVI().getFamilienstand() == Familienstand.ALLEINSTEHEND)
                vwGesamt = getOutput().getVersorgungVI();
            else if (getOutput().getVersorgungPA().getAnsparphase().size() == 0)
                vwGesamt = getOutput().getVersorgungVI();
            else
            {
                //Ansparphase byYear addieren
                summiereAnsparphase();
                //Leistungsphase byYear addieren
                summiereLeistungsphase();

                //Summen berechnen
                vwGesamt.setAnsparphasesummen(new AnsparphaseSummen
                    (getOutput().getVersorgungGesamt().getAnsparphase(),
                    getInput(),
                    getOutput()));
                //Kapitalwert berechnen
                vwGesamt.setKapitalwerte(new Kapitalwerte
                    (getInput(), getOutput(), getOutput().getVersorgungGesamt(),
                    getOutput().getVersorgungVI(),
                    getOutput().getVersorgungPA()));
                //Summe der Zinsen berechnen
                berechneSummeZinsen();
                //Wertsteigerung berechnen
                berechneWertsteigerung();
                //Rendite 
                RechnerRendite.berechneRenditeGesamt(vwGesamt);
            }
            //Update Versorgungsweg
            getOutput().setVersorgungGesamt(vwGesamt);
        }

        /// <summary>
        /// Builds one Gesamt Ansparphase row per index, pairing the VI and PA rows by list position
        /// rather than by year. Example: VI has 3 rows, PA has 5 and maxCount is 5. Indices 0 to 2
        /// are summed, and indices 3 and 4 are copied from PA alone.
        /// </summary>
        private void summiereAnsparphase()
        {
            // The loop bound comes from the input's year counts, not from the list sizes. Indices
            // that neither list reaches produce no row.
            int maxCount = Math.Max(getInput().getPersonVI().getAnzahlJahreAnsparphase(),
                                    getInput().getPersonPA().getAnzahlJahreAnsparphase());
            for (int i = 0; i < maxCount; i++)
            {
                // A new row is built on each pass. If no branch below matches, it is simply
                // dropped and nothing is appended.
                Ansparphase vwGesAnsp = new Ansparphase();
                // Both sides have a row at this index, so every amount is the sum of the two rows'
                // values.
                if (i < getOutput().getVersorgungVI().getAnsparphase().size() && i < getOutput().getVersorgungPA().getAnsparphase().size())
                {
                    // The year comes from the VI row only. The PA row at the same index is added
                    // whether or not its Einzahlungsjahr agrees.
                    vwGesAnsp.setEinzahlungsjahr(getOutput().getVersorgungVI().getAnsparphase().get(i).getEinzahlungsjahr());

                    vwGesAnsp.setSparleistung(getOutput().getVersorgungVI().getAnsparphase().get(i).getSparleistung() +
                                              getOutput().getVersorgungPA().getAnsparphase().get(i).getSparleistung());

                    // In this paired case the maximal förderbar amounts are always summed,
                    // regardless of Rententyp. The single-side branches below decide by Rententyp
                    // instead.
                    vwGesAnsp.setSparleistungMaximalFoerderbar(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).getSparleistungMaximalFoerderbar() +
                        getOutput().getVersorgungPA().getAnsparphase().get(i).getSparleistungMaximalFoerderbar());

                    vwGesAnsp.setSteuerersparnis(getOutput().getVersorgungVI().getAnsparphase().get(i).getSteuerersparnis() +
                                                 getOutput().getVersorgungPA().getAnsparphase().get(i).getSteuerersparnis());

                    vwGesAnsp.setSonstigeFoerderung(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).getSonstigeFoerderung() +
                        getOutput().getVersorgungPA().getAnsparphase().get(i).getSonstigeFoerderung());

                    vwGesAnsp.setFoerderung(getOutput().getVersorgungVI().getAnsparphase().get(i).getFoerderung() +
                                            getOutput().getVersorgungPA().getAnsparphase().get(i).getFoerderung());

                    vwGesAnsp.setNettobeitrag(getOutput().getVersorgungVI().getAnsparphase().get(i).getNettobeitrag() +
                                              getOutput().getVersorgungPA().getAnsparphase().get(i).getNettobeitrag());

                    vwGesAnsp.setNettobeitragVorSteuerersparnis(
                        getOutput()
                            .getVersorgungVI()
                            .getAnsparphase().get(i)
                            .getNettobeitragVorSteuerersparnis() +
                        getOutput()
                            .getVersorgungPA()
                            .getAnsparphase().get(i)
                            .getNettobeitragVorSteuerersparnis());

                    vwGesAnsp.setSozialversicherungsersparnis(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).getSozialversicherungsersparnis() +
                        getOutput().getVersorgungPA().getAnsparphase().get(i).getSozialversicherungsersparnis());

                    vwGesAnsp.setArbeitgeberFoerderung(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).getArbeitgeberFoerderung() +
                        getOutput().getVersorgungPA().getAnsparphase().get(i).getArbeitgeberFoerderung());

                    vwGesAnsp.setBarwertNettobeitrag(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).getBarwertNettobeitrag() +
                        getOutput().getVersorgungPA().getAnsparphase().get(i).getBarwertNettobeitrag());

                    vwGesAnsp.setSparleistungAnteilNettobeitrag(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).getSparleistungAnteilNettobeitrag() +
                        getOutput().getVersorgungPA().getAnsparphase().get(i).getSparleistungAnteilNettobeitrag());

                    vwGesAnsp.setSparleistungAnteilSonstigeFoerderung(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).getSparleistungAnteilSonstigeFoerderung() +
                        getOutput().getVersorgungPA().getAnsparphase().get(i).getSparleistungAnteilSonstigeFoerderung());

                    vwGesAnsp.setSparleistungAnteilSteuerersparnis(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).getSparleistungAnteilSteuerersparnis() +
                        getOutput().getVersorgungPA().getAnsparphase().get(i).getSparleistungAnteilSteuerersparnis());

                    vwGesAnsp.setGesamtfoerderung(getOutput().getVersorgungVI().getAnsparphase().get(i).getGesamtfoerderung() +
                                                  getOutput().getVersorgungPA().getAnsparphase().get(i).getGesamtfoerderung());

                    vwGesAnsp.setZukuenftigeErsparnisAltEinkG(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).getZukuenftigeErsparnisAltEinkG() +
                        getOutput().getVersorgungPA().getAnsparphase().get(i).getZukuenftigeErsparnisAltEinkG());

                    vwGesAnsp.setNettobeitragAbzglZukuenftigeErsparnisAltEinkG(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).
                            getNettobeitragAbzglZukuenftigeErsparnisAltEinkG() +
                        getOutput().getVersorgungPA().getAnsparphase().get(i).
                            getNettobeitragAbzglZukuenftigeErsparnisAltEinkG());
                    // Must run after every field is filled, because it derives its percentages
                    // from the summed Nettobeitrag, Sparleistung and Gesamtfoerderung.
                    berechneErsparnis(vwGesAnsp);
                    // Rows are appended in index order after whatever the Gesamt list already
                    // holds.
                    getOutput().getVersorgungGesamt().getAnsparphase().add(vwGesAnsp);
                }
                else if (i >= getOutput().getVersorgungVI().getAnsparphase().size() && i < getOutput().getVersorgungPA().getAnsparphase().size())
                {
                    // The VI list is shorter than this index while the PA list still has a row
                    // here, so the row is a copy of the PA row.
                    vwGesAnsp.setEinzahlungsjahr(getOutput().getVersorgungPA().getAnsparphase().get(i).getEinzahlungsjahr());

                    vwGesAnsp.setSparleistung(getOutput().getVersorgungPA().getAnsparphase().get(i).getSparleistung());

                    // For KAPITAL the PA row's own maximal förderbar amount is kept. For any other
                    // Rententyp the full Sparleistung is used as the maximal förderbar amount.
                    if (getInput().getRententyp() == Rententyp.KAPITAL)
                    {
                        vwGesAnsp.setSparleistungMaximalFoerderbar(getOutput().getVersorgungPA().getAnsparphase().get(i).
                                                                       getSparleistungMaximalFoerderbar());
                    }
                    else
                    {
                        vwGesAnsp.setSparleistungMaximalFoerderbar(getOutput().getVersorgungPA().getAnsparphase().get(i).
                                                                       getSparleistung());
                    }
                    vwGesAnsp.setSteuerersparnis(getOutput().getVersorgungPA().getAnsparphase().get(i).getSteuerersparnis());

                    vwGesAnsp.setSonstigeFoerderung(
                        getOutput().getVersorgungPA().getAnsparphase().get(i).getSonstigeFoerderung());

                    vwGesAnsp.setFoerderung(getOutput().getVersorgungPA().getAnsparphase().get(i).getFoerderung());

                    vwGesAnsp.setNettobeitrag(getOutput().getVersorgungPA().getAnsparphase().get(i).getNettobeitrag());

                    vwGesAnsp.setNettobeitragVorSteuerersparnis(
                        getOutput().getVersorgungPA().getAnsparphase().get(i).getNettobeitragVorSteuerersparnis());

                    vwGesAnsp.setSozialversicherungsersparnis(
                        getOutput().getVersorgungPA().getAnsparphase().get(i).getSozialversicherungsersparnis());

                    vwGesAnsp.setArbeitgeberFoerderung(
                        getOutput().getVersorgungPA().getAnsparphase().get(i).getArbeitgeberFoerderung());

                    vwGesAnsp.setBarwertNettobeitrag(
                        getOutput().getVersorgungPA().getAnsparphase().get(i).getBarwertNettobeitrag());

                    vwGesAnsp.setSparleistungAnteilNettobeitrag(
                        getOutput().getVersorgungPA().getAnsparphase().get(i).getSparleistungAnteilNettobeitrag());

                    vwGesAnsp.setSparleistungAnteilSonstigeFoerderung(
                        getOutput().getVersorgungPA().getAnsparphase().get(i).getSparleistungAnteilSonstigeFoerderung());

                    vwGesAnsp.setSparleistungAnteilSteuerersparnis(
                        getOutput().getVersorgungPA().getAnsparphase().get(i).getSparleistungAnteilSteuerersparnis());

                    vwGesAnsp.setGesamtfoerderung(getOutput().getVersorgungPA().getAnsparphase().get(i).getGesamtfoerderung());

                    vwGesAnsp.setZukuenftigeErsparnisAltEinkG(
                        getOutput().getVersorgungPA().getAnsparphase().get(i).getZukuenftigeErsparnisAltEinkG());

                    vwGesAnsp.setNettobeitragAbzglZukuenftigeErsparnisAltEinkG(
                        getOutput().getVersorgungPA().getAnsparphase().get(i).
                            getNettobeitragAbzglZukuenftigeErsparnisAltEinkG());
                    // Uses the copied PA amounts, so the percentages match those of a PA-only row.
                    berechneErsparnis(vwGesAnsp);
                    getOutput().getVersorgungGesamt().getAnsparphase().add(vwGesAnsp);
                }
                else if (i < getOutput().getVersorgungVI().getAnsparphase().size())
                {
                    // Reached only when the PA list has no row at this index but the VI list does.
                    vwGesAnsp.setEinzahlungsjahr(getOutput().getVersorgungVI().getAnsparphase().get(i).getEinzahlungsjahr());

                    vwGesAnsp.setSparleistung(getOutput().getVersorgungVI().getAnsparphase().get(i).getSparleistung());

                    // Same Rententyp rule as in the PA-only branch: KAPITAL keeps the stored
                    // maximal amount, and other types use the Sparleistung.
                    if (getInput().getRententyp() == Rententyp.KAPITAL)
                    {
                        vwGesAnsp.setSparleistungMaximalFoerderbar(getOutput().getVersorgungVI().getAnsparphase().get(i).
                                                                       getSparleistungMaximalFoerderbar());
                    }
                    else
                    {
                        vwGesAnsp.setSparleistungMaximalFoerderbar(getOutput().getVersorgungVI().getAnsparphase().get(i).
                                                                       getSparleistung());
                    }

                    vwGesAnsp.setSteuerersparnis(getOutput().getVersorgungVI().getAnsparphase().get(i).getSteuerersparnis());

                    vwGesAnsp.setSonstigeFoerderung(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).getSonstigeFoerderung());

                    vwGesAnsp.setFoerderung(getOutput().getVersorgungVI().getAnsparphase().get(i).getFoerderung());

                    vwGesAnsp.setNettobeitrag(getOutput().getVersorgungVI().getAnsparphase().get(i).getNettobeitrag());

                    vwGesAnsp.setNettobeitragVorSteuerersparnis(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).getNettobeitragVorSteuerersparnis());

                    vwGesAnsp.setSozialversicherungsersparnis(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).getSozialversicherungsersparnis());

                    vwGesAnsp.setArbeitgeberFoerderung(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).getArbeitgeberFoerderung());

                    vwGesAnsp.setBarwertNettobeitrag(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).getBarwertNettobeitrag());

                    vwGesAnsp.setSparleistungAnteilNettobeitrag(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).getSparleistungAnteilNettobeitrag());

                    vwGesAnsp.setSparleistungAnteilSonstigeFoerderung(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).getSparleistungAnteilSonstigeFoerderung());

                    vwGesAnsp.setSparleistungAnteilSteuerersparnis(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).getSparleistungAnteilSteuerersparnis());

                    vwGesAnsp.setGesamtfoerderung(getOutput().getVersorgungVI().getAnsparphase().get(i).getGesamtfoerderung());

                    vwGesAnsp.setZukuenftigeErsparnisAltEinkG(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).getZukuenftigeErsparnisAltEinkG());

                    vwGesAnsp.setNettobeitragAbzglZukuenftigeErsparnisAltEinkG(
                        getOutput().getVersorgungVI().getAnsparphase().get(i).
                            getNettobeitragAbzglZukuenftigeErsparnisAltEinkG());
                    // Derives the Ersparnis fields from the copied VI amounts before appending.
                    berechneErsparnis(vwGesAnsp);
                    getOutput().getVersorgungGesamt().getAnsparphase().add(vwGesAnsp);
                }
            }
        }

        /// <summary>
        /// Works out how many Leistungsphase rows to produce, then chooses a merge direction from
        /// the two Rentenbeginn years. Case1 is used when VI starts no later than PA, and Case2
        /// when PA starts first.
        /// </summary>
        private void summiereLeistungsphase()
        {
            // Holds the earlier of the two Rentenbeginn years, which is the first year either side
            // pays.
            int maxYear = Math.Min(getInput().getPersonVI().getRentenbeginnDatum().getYear(),
                                   getInput().getPersonPA().getRentenbeginnDatum().getYear());
            // Holds the later of the two Renten end years.
            int maxEndYear = Math.Max(getInput().getPersonVI().getRentenEndDatum().getYear(),
                                      getInput().getPersonPA().getRentenEndDatum().getYear());

            // Example: starts 2040 and 2042, ends 2070 and 2075, gives a maxCount of 35.
            int maxCount = maxEndYear - maxYear;

            // With no VI Leistungsphase rows, only the PA span counts, for example 2075 - 2042 =
            // 33.
            if (getOutput().getVersorgungVI().getLeistungsphase().size() == 0)
            {
                maxCount = getInput().getPersonPA().getRentenEndDatum().getYear() -
                           getInput().getPersonPA().getRentenbeginnDatum().getYear();
            }
            // With no PA rows, only the VI span counts. If both lists are empty, the next check
            // returns before this value is used.
            if (getOutput().getVersorgungPA().getLeistungsphase().size() == 0)
            {
                maxCount = getInput().getPersonVI().getRentenEndDatum().getYear() -
                           getInput().getPersonVI().getRentenbeginnDatum().getYear();
            }
            // Nothing to merge, so the Gesamt Leistungsphase list is left untouched.
            if (getOutput().getVersorgungVI().getLeistungsphase().size() == 0 &&
                getOutput().getVersorgungPA().getLeistungsphase().size() == 0)
            {
                return;
            }
            // Caps the bound by the rows that actually exist. The merge loops run from 0 to
            // maxCount inclusive, so sizes 10 and 15 against a maxCount of 30 give 24, which means
            // 25 passes.
            if ((getOutput().getVersorgungVI().getLeistungsphase().size() + getOutput().getVersorgungPA().getLeistungsphase().size()) < maxCount)
            {
                maxCount = getOutput().getVersorgungVI().getLeistungsphase().size() +
                           getOutput().getVersorgungPA().getLeistungsphase().size() - 1;
            }

            // Ties go to Case1, where the VI list drives the loop and PA rows are added in when
            // their year matches.
            if (getInput().getPersonVI().getRentenbeginnDatum().getYear() <= getInput().getPersonPA().getRentenbeginnDatum().getYear())
            {
                // For every Rententyp outside this list of six, the bound is reset to the VI end
                // year minus the earliest start, replacing the caps above. Example: 2070 - 2040 =
                // 30 gives 31 passes.
                if (getInput().getRententyp() != Rententyp.KAPITAL &&
                    getInput().getRententyp() != Rententyp.RISIKO &&
                    getInput().getRententyp() != Rententyp.Betriebsaufgabe &&
                    getInput().getRententyp() != Rententyp.BAV_vA &&
                    getInput().getRententyp() != Rententyp.BAV_bA &&
                    getInput().getRententyp() != Rententyp.VBL)
                {
                    maxCount = getInput().getPersonVI().getRentenEndDatum().getYear() - maxYear;
                }
                // Case1 appends maxCount + 1 rows.
                summiereLeistungsphaseCase1(maxCount);
            }
            else
            {
                // Same reset as in the other branch. Here the earliest start is PA's year, so the
                // bound runs from PA's start to VI's end.
                if (getInput().getRententyp() != Rententyp.KAPITAL &&
                    getInput().getRententyp() != Rententyp.RISIKO &&
                    getInput().getRententyp() != Rententyp.Betriebsaufgabe &&
                    getInput().getRententyp() != Rententyp.BAV_vA &&
                    getInput().getRententyp() != Rententyp.BAV_bA &&
                    getInput().getRententyp() != Rententyp.VBL)
                {
                    maxCount = getInput().getPersonVI().getRentenEndDatum().getYear() - maxYear;
                }
                // Case2 lets PA drive the loop. It may skip leading PA rows, depending on
                // Rententyp.
                summiereLeistungsphaseCase2(maxCount);
            }
        }

        /// <summary>
        /// Merges with i walking the VI list and j walking the PA list. Every pass appends a row,
        /// so rows with only default values are added once both lists are used up. Example: VI
        /// covers 2040 to 2045 and PA covers 2042 to 2049. Passes 0 and 1 are VI only. Passes 2 to
        /// 5 sum matching years. Passes 6 to 9 copy PA rows 4 to 7.
        /// </summary>
        private void summiereLeistungsphaseCase1(int maxCount)
        {
            // Index of the next PA row not yet used. It moves only when a PA row is consumed, or
            // when VI is exhausted.
            int j = 0;
            // Inclusive bound, so maxCount + 1 rows are appended.
            for (int i = 0; i <= maxCount; i++)
            {
                // Keeps its default values if neither list supplies data on this pass.
                Leistungsphase vwGesLeist = new Leistungsphase();
                if (i < getOutput().getVersorgungVI().getLeistungsphase().size())
                {
                    // While PA rows remain, the two rows are combined only if their
                    // Auszahlungsjahr values are equal.
                    if (j < getOutput().getVersorgungPA().getLeistungsphase().size())
                    {
                        if (getOutput().getVersorgungVI().getLeistungsphase().get(i).getAuszahlungsjahr() ==
                            getOutput().getVersorgungPA().getLeistungsphase().get(j).getAuszahlungsjahr())
                        {
                            vwGesLeist.setAuszahlungsjahr(
                                getOutput().getVersorgungVI().getLeistungsphase().get(i).getAuszahlungsjahr());

                            vwGesLeist.setBruttorente(getOutput().getVersorgungVI().getLeistungsphase().get(i).getBruttorente() +
                                                      getOutput().getVersorgungPA().getLeistungsphase().get(j).getBruttorente());

                            vwGesLeist.setSteuerbelastung(
                                getOutput().getVersorgungVI().getLeistungsphase().get(i).getSteuerbelastung() +
                                getOutput().getVersorgungPA().getLeistungsphase().get(j).getSteuerbelastung());

                            vwGesLeist.setSozialversicherungsbelastung(
                                getOutput().getVersorgungVI().getLeistungsphase().get(i).getSozialversicherungsbelastung() +
                                getOutput().getVersorgungPA().getLeistungsphase().get(j).getSozialversicherungsbelastung());

                            vwGesLeist.setNettorente(getOutput().getVersorgungVI().getLeistungsphase().get(i).getNettorente() +
                                                     getOutput().getVersorgungPA().getLeistungsphase().get(j).getNettorente());

                            vwGesLeist.setDeltaVersorgungsbezuege(
                                getOutput().getVersorgungVI().getLeistungsphase().get(i).getDeltaVersorgungsbezuege() +
                                getOutput().getVersorgungPA().getLeistungsphase().get(j).getDeltaVersorgungsbezuege());

                            vwGesLeist.setBarwertNettorente(
                                getOutput().getVersorgungVI().getLeistungsphase().get(i).getBarwertNettorente() +
                                getOutput().getVersorgungPA().getLeistungsphase().get(j).getBarwertNettorente());
                            // Advances PA only after a match. A PA row whose year comes later
                            // waits until the VI side reaches that year.
                            j++;
                        }
                        else
                        {
                            // Years differ: the row is the VI row alone, and PA row j stays
                            // pending for a later VI year.
                            vwGesLeist.setAuszahlungsjahr(
                                getOutput().getVersorgungVI().getLeistungsphase().get(i).getAuszahlungsjahr());

                            vwGesLeist.setBruttorente(getOutput().getVersorgungVI().getLeistungsphase().get(i).getBruttorente());

                            vwGesLeist.setSteuerbelastung(
                                getOutput().getVersorgungVI().getLeistungsphase().get(i).getSteuerbelastung());

                            vwGesLeist.setSozialversicherungsbelastung(
                                getOutput().getVersorgungVI().getLeistungsphase().get(i).getSozialversicherungsbelastung());

                            vwGesLeist.setNettorente(getOutput().getVersorgungVI().getLeistungsphase().get(i).getNettorente());

                            vwGesLeist.setDeltaVersorgungsbezuege(getOutput().getVersorgungVI().getLeistungsphase().get(i).
                                                                      getDeltaVersorgungsbezuege());

                            vwGesLeist.setBarwertNettorente(
                                getOutput().getVersorgungVI().getLeistungsphase().get(i).getBarwertNettorente());
                        }
                    }
                    else
                    {
                        // PA rows are used up, so the remaining VI rows are copied alone.
                        vwGesLeist.setAuszahlungsjahr(
                            getOutput().getVersorgungVI().getLeistungsphase().get(i).getAuszahlungsjahr());

                        vwGesLeist.setBruttorente(getOutput().getVersorgungVI().getLeistungsphase().get(i).getBruttorente());

                        vwGesLeist.setSteuerbelastung(
                            getOutput().getVersorgungVI().getLeistungsphase().get(i).getSteuerbelastung());

                        vwGesLeist.setSozialversicherungsbelastung(
                            getOutput().getVersorgungVI().getLeistungsphase().get(i).getSozialversicherungsbelastung());

                        vwGesLeist.setNettorente(getOutput().getVersorgungVI().getLeistungsphase().get(i).getNettorente());

                        vwGesLeist.setDeltaVersorgungsbezuege(getOutput().getVersorgungVI().getLeistungsphase().get(i).
                                                                  getDeltaVersorgungsbezuege());

                        vwGesLeist.setBarwertNettorente(getOutput().getVersorgungVI().getLeistungsphase().get(i).getBarwertNettorente());
                    }
                }
                else
                {
                    // VI rows are used up, so the pending PA row is copied.
                    if (getOutput().getVersorgungPA().getLeistungsphase().size() > 0 &&
                        j < getOutput().getVersorgungPA().getLeistungsphase().size())
                    {
                        vwGesLeist.setAuszahlungsjahr(
                            getOutput().getVersorgungPA().getLeistungsphase().get(j).getAuszahlungsjahr());

                        vwGesLeist.setBruttorente(getOutput().getVersorgungPA().getLeistungsphase().get(j).getBruttorente());

                        vwGesLeist.setSteuerbelastung(
                            getOutput().getVersorgungPA().getLeistungsphase().get(j).getSteuerbelastung());

                        vwGesLeist.setSozialversicherungsbelastung(
                            getOutput().getVersorgungPA().getLeistungsphase().get(j).getSozialversicherungsbelastung());

                        vwGesLeist.setNettorente(getOutput().getVersorgungPA().getLeistungsphase().get(j).getNettorente());

                        vwGesLeist.setDeltaVersorgungsbezuege(getOutput().getVersorgungPA().getLeistungsphase().get(j).
                                                                  getDeltaVersorgungsbezuege());

                        vwGesLeist.setBarwertNettorente(
                            getOutput().getVersorgungPA().getLeistungsphase().get(j).getBarwertNettorente());
                    }
                    // Advances on every pass here, even when no PA row is left to copy.
                    j++;
                }

                // Appended unconditionally, including rows that were never filled.
                getOutput().getVersorgungGesamt().getLeistungsphase().add(vwGesLeist);
            }
        }

        /// <summary>
        /// Mirror of Case1 for when PA starts first. Here i walks the PA list and j walks the VI
        /// list, and i may start past the first PA rows.
        /// </summary>
        private void summiereLeistungsphaseCase2(int maxCount)
        {
            // Index of the next unused VI row.
            int j = 0;
            // Stays 0 for the six listed Rententyp values, so those merge from the first PA row.
            int differenz = 0;
            if (getInput().getRententyp() != Rententyp.KAPITAL &&
                getInput().getRententyp() != Rententyp.RISIKO &&
                getInput().getRententyp() != Rententyp.Betriebsaufgabe &&
                getInput().getRententyp() != Rententyp.BAV_vA &&
                getInput().getRententyp() != Rententyp.BAV_bA &&
                getInput().getRententyp() != Rententyp.VBL)
            {
                // Example: PA starts in 2038 and VI in 2040, giving 2. The loop then begins at PA
                // row 2, and the first two PA rows are left out of the Gesamt list. If PA rows run
                // year by year from 2038, row 2 is 2040 and lines up with VI row 0.
                differenz = getInput().getPersonVI().getRentenbeginnDatum().getYear() -
                            getInput().getPersonPA().getRentenbeginnDatum().getYear();
            }
            // Appends maxCount - differenz + 1 rows. With a maxCount of 32 and a differenz of 2,
            // that is 31 rows.
            for (int i = differenz; i <= maxCount; i++)
            {
                Leistungsphase vwGesLeist = new Leistungsphase();
                // A PA row exists at this index.
                if (i < getOutput().getVersorgungPA().getLeistungsphase().size())
                {
                    if (j < getOutput().getVersorgungVI().getLeistungsphase().size())
                    {
                        // Rows are combined only when the Auszahlungsjahr values match. Otherwise
                        // the VI row stays pending.
                        if (getOutput().getVersorgungPA().getLeistungsphase().get(i).getAuszahlungsjahr() ==
                            getOutput().getVersorgungVI().getLeistungsphase().get(j).getAuszahlungsjahr())
                        {
                            vwGesLeist.setAuszahlungsjahr(
                                getOutput().getVersorgungPA().getLeistungsphase().get(i).getAuszahlungsjahr());

                            vwGesLeist.setBruttorente(getOutput().getVersorgungPA().getLeistungsphase().get(i).getBruttorente() +
                                                      getOutput().getVersorgungVI().getLeistungsphase().get(j).getBruttorente());

                            vwGesLeist.setSteuerbelastung(
                                getOutput().getVersorgungPA().getLeistungsphase().get(i).getSteuerbelastung() +
                                getOutput().getVersorgungVI().getLeistungsphase().get(j).getSteuerbelastung());

                            vwGesLeist.setSozialversicherungsbelastung(
                                getOutput().getVersorgungPA().getLeistungsphase().get(i).getSozialversicherungsbelastung() +
                                getOutput().getVersorgungVI().getLeistungsphase().get(j).getSozialversicherungsbelastung());

                            vwGesLeist.setNettorente(getOutput().getVersorgungPA().getLeistungsphase().get(i).getNettorente() +
                                                     getOutput().getVersorgungVI().getLeistungsphase().get(j).getNettorente());

                            vwGesLeist.setDeltaVersorgungsbezuege(
                                getOutput().getVersorgungPA().getLeistungsphase().get(i).getDeltaVersorgungsbezuege() +
                                getOutput().getVersorgungVI().getLeistungsphase().get(j).getDeltaVersorgungsbezuege());

                            vwGesLeist.setBarwertNettorente(
                                getOutput().getVersorgungPA().getLeistungsphase().get(i).getBarwertNettorente() +
                                getOutput().getVersorgungVI().getLeistungsphase().get(j).getBarwertNettorente());
                            // VI advances only on a match.
                            j++;
                        }
                        else
                        {
                            // The years differ, so only the PA amounts are used.
                            vwGesLeist.setAuszahlungsjahr(
                                getOutput().getVersorgungPA().getLeistungsphase().get(i).getAuszahlungsjahr());

                            vwGesLeist.setBruttorente(getOutput().getVersorgungPA().getLeistungsphase().get(i).getBruttorente());

                            vwGesLeist.setSteuerbelastung(
                                getOutput().getVersorgungPA().getLeistungsphase().get(i).getSteuerbelastung());

                            vwGesLeist.setSozialversicherungsbelastung(
                                getOutput().getVersorgungPA().getLeistungsphase().get(i).getSozialversicherungsbelastung());

                            vwGesLeist.setNettorente(getOutput().getVersorgungPA().getLeistungsphase().get(i).getNettorente());

                            vwGesLeist.setDeltaVersorgungsbezuege(
                                getOutput().getVersorgungPA().getLeistungsphase().get(i).getDeltaVersorgungsbezuege());

                            vwGesLeist.setBarwertNettorente(
                                getOutput().getVersorgungPA().getLeistungsphase().get(i).getBarwertNettorente());
                        }
                    }
                    else
                    {
                        // VI rows are used up, so the PA row is copied alone.
                        vwGesLeist.setAuszahlungsjahr(
                            getOutput().getVersorgungPA().getLeistungsphase().get(i).getAuszahlungsjahr());

                        vwGesLeist.setBruttorente(getOutput().getVersorgungPA().getLeistungsphase().get(i).getBruttorente());

                        vwGesLeist.setSteuerbelastung(
                            getOutput().getVersorgungPA().getLeistungsphase().get(i).getSteuerbelastung());

                        vwGesLeist.setSozialversicherungsbelastung(
                            getOutput().getVersorgungPA().getLeistungsphase().get(i).getSozialversicherungsbelastung());

                        vwGesLeist.setNettorente(getOutput().getVersorgungPA().getLeistungsphase().get(i).getNettorente());

                        vwGesLeist.setDeltaVersorgungsbezuege(
                            getOutput().getVersorgungPA().getLeistungsphase().get(i).getDeltaVersorgungsbezuege());

                        vwGesLeist.setBarwertNettorente(
                            getOutput().getVersorgungPA().getLeistungsphase().get(i).getBarwertNettorente());
                    }
                }
                else
                {
                    // PA rows are used up. Any pending VI row is copied, and VI advances only when
                    // a row was copied.
                    if (j < getOutput().getVersorgungVI().getLeistungsphase().size())
                    {
                        vwGesLeist.setAuszahlungsjahr(
                            getOutput().getVersorgungVI().getLeistungsphase().get(j).getAuszahlungsjahr());

                        vwGesLeist.setBruttorente(getOutput().getVersorgungVI().getLeistungsphase().get(j).getBruttorente());

                        vwGesLeist.setSteuerbelastung(
                            getOutput().getVersorgungVI().getLeistungsphase().get(j).getSteuerbelastung());

                        vwGesLeist.setSozialversicherungsbelastung(
                            getOutput().getVersorgungVI().getLeistungsphase().get(j).getSozialversicherungsbelastung());

                        vwGesLeist.setNettorente(getOutput().getVersorgungVI().getLeistungsphase().get(j).getNettorente());

                        vwGesLeist.setDeltaVersorgungsbezuege(
                            getOutput().getVersorgungVI().getLeistungsphase().get(j).getDeltaVersorgungsbezuege());

                        vwGesLeist.setBarwertNettorente(
                            getOutput().getVersorgungVI().getLeistungsphase().get(j).getBarwertNettorente());
                        j++;
                    }
                }
                // Appended even when both lists are exhausted and the row holds only defaults.
                getOutput().getVersorgungGesamt().getLeistungsphase().add(vwGesLeist);
            }
        }

        /// <summary>
        /// Sets SummeZinsen to the Kapitalwert at the start year minus what was paid in and
        /// received as Förderung. Example: 100000 - 60000 - 10000 - 5000 = 25000. It needs
        /// setKapitalwerte and setAnsparphasesummen to have run first.
        /// </summary>
        private void berechneSummeZinsen()
        {
            getOutput().getVersorgungGesamt().setSummeZinsen(getOutput().getVersorgungGesamt().getKapitalwerte().getKapitalwertRentenBeginnJahr() -
                              getOutput().getVersorgungGesamt().getAnsparphasesummen().getSummeNettobeitrag() -
                              getOutput().getVersorgungGesamt().getAnsparphasesummen().getSummeSteuerersparnis() -
                              getOutput().getVersorgungGesamt().getAnsparphasesummen().getSummeSonstigeFoerderung());
        }

        /// <summary>
        /// Totals the Barwert columns of the merged rows and turns them into the Wirkungsgrad
        /// ratio. Zero and failing divisions are mapped to fixed values.
        /// </summary>
        private void berechneWertsteigerung()
        {
            // Reset before summing so that the total covers only the current rows and does not add
            // to an earlier value.
            getOutput().getVersorgungGesamt().setSummeBarwertNettobeitrag(0);
            foreach (Ansparphase ansparphase in getOutput().getVersorgungGesamt().getAnsparphase())
            {
                getOutput().getVersorgungGesamt().setSummeBarwertNettobeitrag(
                    getOutput().getVersorgungGesamt().getSummeBarwertNettobeitrag() +
                    ansparphase.getBarwertNettobeitrag());
            }

            // Same reset for the Nettorente total.
            getOutput().getVersorgungGesamt().setSummeBarwertNettorente(0);
            foreach (Leistungsphase leistungsphase in getOutput().getVersorgungGesamt().getLeistungsphase())
            {
                getOutput().getVersorgungGesamt().setSummeBarwertNettorente(
                    getOutput().getVersorgungGesamt().getSummeBarwertNettorente() + leistungsphase.getBarwertNettorente());
            }

            //rechnung ergibt division zum 0
            if (getOutput().getVersorgungGesamt().getAnsparphasesummen().getSummeNettobeitrag() == 0 &&
                getOutput().getVersorgungGesamt().getAnsparphasesummen().getSummeSparleistung() > 0)
            {
                // A positive Sparleistung paid without any Nettobeitrag would divide by zero, so
                // the ratio is fixed at 9.9999.
                getOutput().getVersorgungGesamt().setWirkungsgrad(9.9999m);
            }
            else if (getOutput().getVersorgungGesamt().getAnsparphasesummen().getSummeNettobeitrag() == 0 &&
                     getOutput().getVersorgungGesamt().getAnsparphasesummen().getSummeSparleistung() == 0)
            {
                // With nothing saved and nothing paid, the ratio is 0.
                getOutput().getVersorgungGesamt().setWirkungsgrad(0);
            }
            else
            {
                // The guard above tests SummeNettobeitrag from the Ansparphasesummen, but the
                // divisor here is the Barwert total. A zero Barwert total therefore still reaches
                // this division, where decimal division throws DivideByZeroException. Example:
                // 180000 / 90000 gives 2.
                try
                {
                    getOutput().getVersorgungGesamt().setWirkungsgrad(getOutput().getVersorgungGesamt().getSummeBarwertNettorente() /
                                               getOutput().getVersorgungGesamt().getSummeBarwertNettobeitrag());
                }
                catch (Exception e)
                {
                    // On any exception the same 9.9999 value as the zero-Nettobeitrag case is
                    // used.
                    getOutput().getVersorgungGesamt().setWirkungsgrad(9.9999m);
                    LOG.debug(
                        "Could not devide summeBarwertNettorente by summeBarwertNettobeitrag. Setting default value: 9.9999m",
                        e);
                }
            }
        }

        /// <summary>
        /// Fills a row's RealbeitragNull and percentage fields from its Nettobeitrag, Sparleistung
        /// and Gesamtfoerderung. It needs those amounts set first.
        /// </summary>
        private void berechneErsparnis(Ansparphase ansparphase)
        {
            // Unless the input requests negative values, both RealbeitragNull amounts are clamped
            // at 0.
            if (!getInput().isErmittlungNegativerWert())
            {
                // Subtracts the value that ListHelper.getJahresWertBetragDatum returns for the
                // row's Einzahlungsjahr. Example: Nettobeitrag 800 with 300 gives 500, while 800
                // with 900 gives 0.
                ansparphase.setRealbeitragNull_SteuerersparnisAlterseinkuenftegesetz(
                    Math.Max(ansparphase.getNettobeitrag() -
                    (ListHelper.getJahresWertBetragDatum(getInput().getSteuerersparnisAlterseinkuenftegesetz(), ansparphase.getEinzahlungsjahr())),
                    0));
                // Subtracts the same GesamtErsparnisAktuellesJahr amount for every row, whatever
                // its year.
                ansparphase.setRealbeitragNull_GesamtErspanis(
                    Math.Max(ansparphase.getNettobeitrag() -
                    (getInput().getGesamtErsparnisAktuellesJahr()), 0));
            }
            else
            {
                // Same differences without clamping, so they may be negative.
                ansparphase.setRealbeitragNull_SteuerersparnisAlterseinkuenftegesetz(
                    ansparphase.getNettobeitrag() -
                    (ListHelper.getJahresWertBetragDatum(getInput().getSteuerersparnisAlterseinkuenftegesetz(), ansparphase.getEinzahlungsjahr())));
                ansparphase.setRealbeitragNull_GesamtErspanis(
                    ansparphase.getNettobeitrag() -
                    (getInput().getGesamtErsparnisAktuellesJahr()));
            }
            // Share of the Sparleistung covered by Gesamtfoerderung, for example 200 / 1000 = 0.2.
            decimal produktfoerderprozent = getProzentProduktfoerderung(ansparphase.getSparleistung(), ansparphase.getGesamtfoerderung());
            ansparphase.setProzentProduktfoerderung(produktfoerderprozent);
            if (ansparphase.getSparleistung() == 0)
            {
                ansparphase.setProzentRealbeitrag_SteuerersparnisAlterseinkuenftegesetz(0);
                ansparphase.setProzentRealbeitrag_GesamtErspanis(0);
            }
            else
            {
                // Caps the Ersparnis share so that it plus the Förderung share never exceeds 1.
                // Example: 300 / 1000 = 0.3, and min(0.8, 0.3) = 0.3.
                ansparphase.setProzent_SteuerersparnisAlterseinkuenftegesetz(
                          Math.Min(1 - produktfoerderprozent, ListHelper.getJahresWertBetragDatum(getInput().getSteuerersparnisAlterseinkuenftegesetz(), ansparphase.getEinzahlungsjahr()) / ansparphase.getSparleistung()));
                // Example: 900 / 1000 = 0.9, capped to 1 - 0.2 = 0.8.
                ansparphase.setProzent_GesamtErspanis(
                          Math.Min(1 - produktfoerderprozent, getInput().getGesamtErsparnisAktuellesJahr() / ansparphase.getSparleistung()));
            }
            // What is left after Förderung and Ersparnis, floored at 0. Example: 1 - 0.2 - 0.3 =
            // 0.5, and with the 0.8 share the result is 0.
            ansparphase.setProzentRealbeitrag_SteuerersparnisAlterseinkuenftegesetz(
                        Math.Max(1 - produktfoerderprozent - ansparphase.getProzent_SteuerersparnisAlterseinkuenftegesetz(), 0));
            ansparphase.setProzentRealbeitrag_GesamtErspanis(
                      Math.Max(1 - produktfoerderprozent - ansparphase.getProzent_GesamtErspanis(), 0));
        }

        /// <summary>
        /// Returns Gesamtfoerderung as a fraction of Sparleistung.
        /// </summary>
        private decimal getProzentProduktfoerderung(decimal sparleistung, decimal gesamtfoerderung)
        {
            // A zero Sparleistung returns 0 instead of throwing on decimal division.
            if (sparleistung == 0) return 0;
            return gesamtfoerderung / sparleistung;
        }

        /// <summary>
        /// Shared by all instances. It is written to only when the Wirkungsgrad division fails.
        /// </summary>
        private static readonly ILog LOG = LogManager.getLogger(typeof (RechnerGesamt));
    }
}
