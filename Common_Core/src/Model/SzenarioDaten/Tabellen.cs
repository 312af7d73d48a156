/*
 * Builds per-year tables for the customer's retirement phase. The tables cover net income, tax
 * burden, how taxable income is derived, statutory and private health and care insurance, and the
 * pension gap before and after implementing recommended products. Each table method walks the
 * years from the start of retirement, builds fresh input and service objects for every year, and
 * scales the results by a month factor before adding one row object per year. Most tables are
 * recomputed on every call. The gap-after-implementation table is cached in a field instead and
 * rebuilt through cleanUp only while the object is dirty.
 */
using System;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Steuer.Input;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base.Types.Finance;
using Common_Core.Module;
using Common_Core.UserConfig;
using Common_Core.Util;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Core.Model.SzenarioDaten;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Adapter.Sozialversicherung;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Model.Adapter.Versorgungsluecke;
using Common_Core.Model.Adapter.Versorgungsluecke.Input;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_Core.Basisklassen;
using Common_Base_Calc;
using ZaldeNor;
using EvraRia.Collection;
using ZaldeNor.Versorgungsluecke.Input;
using ZaldeNor.Versorgungsluecke.Output;

namespace Common_Core.Model.SzenarioDaten {
    /// <summary>
    /// Takes getKunde, the dirty flag and the cleanUp hook from AbstractBaseObject. The customer
    /// returned by getKunde supplies the base data, scenario and program that drive every table.
    /// </summary>
    public class Tabellen : AbstractBaseObject {

        /// <summary>
        /// Cached rows of the gap-after-implementation table. The field is readonly, so a rebuild
        /// clears and refills this same list instance, and callers holding a reference see the new
        /// rows.
        /// </summary>
        private readonly IListJN<VersorgungsLueckeNachUmsetzung> listVersorgungsLueckeNachUmsetzung;
        /// <summary>
        /// Divisor applied to the computed amounts: with 12 a value of 24000 becomes 2000, with 1
        /// it stays 24000.
        /// </summary>
        private Int32 defaultMonatsFaktor = 12;


        public Tabellen() {
            this.listVersorgungsLueckeNachUmsetzung = new ListJN<VersorgungsLueckeNachUmsetzung>();
        }

        /// <summary>
        /// Changing the factor does not mark the object dirty, so an already cached
        /// gap-after-implementation table keeps its old scaling until something else sets the dirty
        /// flag.
        /// </summary>
        public void setDefaultMonatsFaktor(Int32 value) {
            this.defaultMonatsFaktor = value;
        }

        public Int32 getDefaultMonatsFaktor() {
            return this.defaultMonatsFaktor;
        }


        public IListJN<VersorgungNettoImAlter> getTabelleVersorgungNettoImAlter() {
            return this.getTabelleVersorgungNettoImAlter(this.defaultMonatsFaktor);
        }

        /// <summary>
        /// Rows run from the year of the VI retirement start up to, but not including, the year of
        /// the VI death date. A 25-year difference yields 25 rows, and equal years yield an empty
        /// list.
        /// </summary>
        public IListJN<VersorgungNettoImAlter> getTabelleVersorgungNettoImAlter(Int32 monatsFaktor) {
            IListJN<VersorgungNettoImAlter> result = new ListJN<VersorgungNettoImAlter>();

            // The loop variable is named lebensalter but holds the year value taken from the date.
            // Each pass creates a new tax input and service, so every row is computed
            // independently of the others.
            for(Int32 lebensalter = this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear(); lebensalter < this.getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.VI).getYear(); ++lebensalter) {
                IInputSteuer inputSteuer = new InputSteuer(this.getKunde(), lebensalter);
                SteuerService steuerService = new SteuerService(inputSteuer);
                // Income, tax and net income are divided by the factor, while the social insurance
                // total below is multiplied by the inverted factor. With the default 12, that
                // total passes unchanged.
                Decimal summeAlleEinnahmen = ModulEinkommen.getSummeAlleEinnahmen(this.getKunde(), lebensalter) / monatsFaktor;
                Decimal steuern = steuerService.getOutput().getSteuerngesamt() / monatsFaktor;
                // Net income receives the undivided tax total and only the result is scaled, so
                // the tax is not divided twice.
                Decimal nettoEinkommen = ModulEinkommen.getNettoEinkommen(this.getKunde(), lebensalter, steuerService.getOutput().getSteuerngesamt()) / monatsFaktor;
                Decimal kVPV = SozialversicherungsUtil.getSozialversicherungGesamt(this.getKunde(), lebensalter) * this.getMonatsFaktorInvert(monatsFaktor);
                VersorgungNettoImAlter vNIA = new VersorgungNettoImAlter(lebensalter, summeAlleEinnahmen, kVPV, steuern, nettoEinkommen);
                result.add(vNIA);
            }

            return result;
        }


        public IListJN<SteuerlastImAlter> getTabelleSteuerlastImAlter() {
            return this.getTabelleSteuerlastImAlter(this.defaultMonatsFaktor);
        }

        /// <summary>
        /// Uses the same year range as the net income table. All four tax figures come from one tax
        /// run per year, and each is divided by the factor.
        /// </summary>
        public IListJN<SteuerlastImAlter> getTabelleSteuerlastImAlter(Int32 monatsFaktor) {
            IListJN<SteuerlastImAlter> result = new ListJN<SteuerlastImAlter>();

            for(Int32 lebensalter = this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear(); lebensalter < this.getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.VI).getYear(); ++lebensalter) {
                IInputSteuer inputSteuer = new InputSteuer(this.getKunde(), lebensalter);
                SteuerService steuerService = new SteuerService(inputSteuer);
                Decimal zVEinkommen = steuerService.getOutput().getZVEinkommen() / monatsFaktor;
                Decimal jahressteuer = steuerService.getOutput().getJahressteuer() / monatsFaktor;
                Decimal kirchensteuer = steuerService.getOutput().getKirchensteuer() / monatsFaktor;
                Decimal soli = steuerService.getOutput().getSolidaritaetszuschlag() / monatsFaktor;
                SteuerlastImAlter sIA = new SteuerlastImAlter(lebensalter, zVEinkommen, jahressteuer, kirchensteuer, soli);
                result.add(sIA);
            }

            return result;
        }


        public IListJN<ErmittlungZuVersteuerndesEinkommen> getTabelleErmittlungZuVersteuerndesEinkommen() {
            return this.getTabelleErmittlungZuVersteuerndesEinkommen(this.defaultMonatsFaktor);
        }

        public IListJN<ErmittlungZuVersteuerndesEinkommen> getTabelleErmittlungZuVersteuerndesEinkommen(Int32 monatsFaktor) {
            IListJN<ErmittlungZuVersteuerndesEinkommen> result = new ListJN<ErmittlungZuVersteuerndesEinkommen>();

            for(Int32 lebensalter = this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear(); lebensalter < this.getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.VI).getYear(); ++lebensalter) {
                // The provision expenses are computed first and handed to the tax input, so the
                // allowances and taxable income in the tax output take them into account. The
                // other tax tables build their tax input without this value.
                OutputVorsorgeaufwendungen outputVorsorgeaufwendungen = VorsorgeaufwendungenService.getVorsorgeaufwendungen(this.getKunde(), lebensalter);
                IInputSteuer inputSteuer = new InputSteuer(this.getKunde(), lebensalter, outputVorsorgeaufwendungen.getVorsorgeaufwendungen());
                SteuerService steuerService = new SteuerService(inputSteuer);
                // The VI and PA income sums are added before division: 18000 plus 6000 with factor
                // 12 gives 2000.
                Decimal summeEinkuenfteVIPA = (steuerService.getOutput().getSummeEinkuenfteVI() + steuerService.getOutput().getSummeEinkuenftePA()) / monatsFaktor;
                Decimal altersentlastungsbetrag = steuerService.getOutput().getAltersentlastung() / monatsFaktor;
                Decimal vorsorgeaufwendungen = outputVorsorgeaufwendungen.getVorsorgeaufwendungen() / monatsFaktor;
                Decimal sonderausgaben = steuerService.getOutput().getSonderausgaben() / monatsFaktor;
                Decimal zVEinkommen = steuerService.getOutput().getZVEinkommen() / monatsFaktor;
                ErmittlungZuVersteuerndesEinkommen eZvE = new ErmittlungZuVersteuerndesEinkommen(lebensalter, summeEinkuenfteVIPA, altersentlastungsbetrag, vorsorgeaufwendungen, sonderausgaben, zVEinkommen);
                result.add(eZvE);
            }

            return result;
        }


        public IListJN<KrankenPflegeVersicherungGesetzlich> getTabelleKrankenPflegeVersicherungGesetzlich(VIPA vipa) {
            return this.getTabelleKrankenPflegeVersicherungGesetzlich(vipa, this.defaultMonatsFaktor);
        }

        /// <summary>
        /// Rows follow the retirement start and death years of the given vipa rather than always
        /// VI. Every money column here uses the inverted factor: with 12 the values are taken as
        /// returned, with any other factor they are multiplied by 12.
        /// </summary>
        public IListJN<KrankenPflegeVersicherungGesetzlich> getTabelleKrankenPflegeVersicherungGesetzlich(VIPA vipa, Int32 monatsFaktor) {
            IListJN<KrankenPflegeVersicherungGesetzlich> result = new ListJN<KrankenPflegeVersicherungGesetzlich>();
            
            for(Int32 lebensalter = this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear(); lebensalter < this.getKunde().getGrunddatenOutputs().getTodesDatum(vipa).getYear(); ++lebensalter) {
                IInputSozialversicherung inputSozialversicherung = new InputSozialversicherung(this.getKunde(), vipa, lebensalter);
                SozialversicherungService sozialversicherungService = new SozialversicherungService(inputSozialversicherung);
                // The pension, LAK, VBEZ and other-income values are read straight from the social
                // insurance input, not from the service output. The service is only used for the
                // contribution.
                Decimal pPRente = inputSozialversicherung.getInputGKV().getRente() * this.getMonatsFaktorInvert(monatsFaktor);
                Decimal lAK = inputSozialversicherung.getInputGKV().getLAK() * this.getMonatsFaktorInvert(monatsFaktor);
                Decimal vBEZ = inputSozialversicherung.getInputGKV().getVBEZ() * this.getMonatsFaktorInvert(monatsFaktor);
                // The core parameter helper is rebuilt for each year with the three growth rates
                // read from the new-customer presets in the user configuration, so the BBGGKV
                // value belongs to that year.
                KernparameterSVUtil kernparameterSvUtil = new KernparameterSVUtil(lebensalter, UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
                Decimal bBGGKV = kernparameterSvUtil.getBBGGKV() * this.getMonatsFaktorInvert(monatsFaktor);
                Decimal beitragKPGKV = sozialversicherungService.getBeitragKrankenPflegeVersicherung() * this.getMonatsFaktorInvert(monatsFaktor);
                Decimal sonstigeRente = inputSozialversicherung.getInputGKV().getSonstige() * this.getMonatsFaktorInvert(monatsFaktor);
                KrankenPflegeVersicherungGesetzlich kPG = new KrankenPflegeVersicherungGesetzlich(lebensalter, pPRente, vBEZ, bBGGKV, beitragKPGKV, lAK, sonstigeRente);
                result.add(kPG);
            }
            
            return result;
        }

        public IListJN<KrankenPflegeVersicherungPrivat> getTabelleKrankenPflegeVersicherungPrivat(VIPA vipa) {
            return this.getTabelleKrankenPflegeVersicherungPrivat(vipa, this.defaultMonatsFaktor);
        }

        /// <summary>
        /// Uses the same year range and inverted-factor scaling as the statutory table.
        /// </summary>
        public IListJN<KrankenPflegeVersicherungPrivat> getTabelleKrankenPflegeVersicherungPrivat(VIPA vipa, Int32 monatsFaktor) {
            IListJN<KrankenPflegeVersicherungPrivat> result = new ListJN<KrankenPflegeVersicherungPrivat>();

            for(Int32 lebensalter = this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear(); lebensalter < this.getKunde().getGrunddatenOutputs().getTodesDatum(vipa).getYear(); ++lebensalter) {
                IInputSozialversicherung inputSozialversicherung = new InputSozialversicherung(this.getKunde(), vipa, lebensalter);
                SozialversicherungService sozialversicherungService = new SozialversicherungService(inputSozialversicherung);
                // The share column adds the input's KV and PV contributions before scaling: 300
                // plus 60 gives 360, or 4320 with factor 1.
                Decimal beitragsAnteilHV = (inputSozialversicherung.getInputPKV().getBeitragKV() + inputSozialversicherung.getInputPKV().getBeitragPV()) * this.getMonatsFaktorInvert(monatsFaktor);
                Decimal zuschussRTV = sozialversicherungService.getZuschussPrivateKrankenPflegeRentenversicherungstraeger() * this.getMonatsFaktorInvert(monatsFaktor);
                Decimal beitragPrivateKV = sozialversicherungService.getBeitragKrankenPflegeVersicherung() * this.getMonatsFaktorInvert(monatsFaktor);
                KrankenPflegeVersicherungPrivat kPP = new KrankenPflegeVersicherungPrivat(lebensalter, beitragsAnteilHV, zuschussRTV, beitragPrivateKV);
                result.add(kPP);
            }
            
            return result;
        }

        /// <summary>
        /// Runs the gap service once without the recommended products and once with them, then
        /// derives corrected coverage and surplus per year from the two outputs. Only
        /// AVCommonSzenario scenarios are handled. For any other scenario the method returns
        /// without clearing, so the list keeps its earlier rows.
        /// </summary>
        private void fillTabelleVersorgungsLueckeNachUmsetzung() {
            // Versorgungslücke im Alter unter Berücksichtigung bisheriger Dynamik für Rentenprodukte anhand von vorläufigem Vorschlag
            if(this.getKunde().getSzenario() is Common_Core.Model.SzenarioDaten.AVCommonSzenario) {
                // The recommended pension products supply the implemented net pensions per year
                // that feed the after run.
                AVCommonSzenario avSzenario = (Common_Core.Model.SzenarioDaten.AVCommonSzenario)this.getKunde().getSzenario();
                IListJN<BetragDatum> rentePflichtBestand = avSzenario.getEmpfehlungRentenProdukte().getIstNettoRenteUmgesetzteRentenProdukte(); // Empfehlung Rentenprodukte ist BetragDatum
                // These start empty. Outside the BRINONO branch they stay empty, and their columns
                // below become 0.
                IListJN<BetragDatum> kapitalPflicht = new ListJN<BetragDatum>();
                IListJN<BetragDatum> kapitalUeberschuss = new ListJN<BetragDatum>();

                // input BEFORE umsetzung
                IInputVersorgungsluecke inputVersorgungsluecke = new InputVersorgungsluecke(this.getKunde(), Rententyp.AltersRente,  this.getKunde().getSzenario().getVersorgungsluecke().getDynamisierung(), this.getKunde().getSzenario().getVersorgungsluecke().getProduktVariante());
                // The before run uses only the existing provision, giving the baseline coverage
                // and surplus.
                VersorgungslueckeService versorgungslueckeService = new VersorgungslueckeService(inputVersorgungsluecke);
                IOutputVersorgungsluecke outputVLBeforeUmsetzung = versorgungslueckeService.getOutputVersorgungsluecke();

                // input AFTER umsetzung
                inputVersorgungsluecke = new InputVersorgungsluecke(this.getKunde(), Rententyp.AltersRente,  this.getKunde().getSzenario().getVersorgungsluecke().getDynamisierung(), this.getKunde().getSzenario().getVersorgungsluecke().getProduktVariante(), rentePflichtBestand, null);
                // Passes null for capital products, so this after run covers pension products
                // only.
                versorgungslueckeService = new VersorgungslueckeService(inputVersorgungsluecke);
                IOutputVersorgungsluecke outputVLAfterUmsetzung = versorgungslueckeService.getOutputVersorgungsluecke();

                // Korrigierte Altersüberversorgung in Abh. von Kapitalpflicht.
                IListJN<BetragDatum> ueberschussRentprodUms = VersorgungslueckeUtil.getAltersUeberversorgungRentenprodukte(outputVLBeforeUmsetzung.getAltersUeberversorgungBestehendeVersorgung(), outputVLAfterUmsetzung.getAltersUeberversorgungBestehendeVersorgung()).getValue();

                // Only for the BRINONO program: the after run is repeated including capital products.
                // Its output replaces the pension-only after result, so the gap column then
                // includes both product kinds.
                if(this.getKunde().getAktuellesProgramm().getProgrammIdentifier().Equals("BRINONO")) {
                    // The raw capital values go into the input first and are only overwritten
                    // further down, after the surplus has been derived.
                    kapitalPflicht = avSzenario.getEmpfehlungKapitalProdukte().getIstNettoRenteUmgesetzteKapitalProdukte(); // Empfehlung Kapitalprodukte ist BetragDatum
                    inputVersorgungsluecke = new InputVersorgungsluecke(this.getKunde(), Rententyp.AltersRente,  this.getKunde().getSzenario().getVersorgungsluecke().getDynamisierung(), this.getKunde().getSzenario().getVersorgungsluecke().getProduktVariante(), rentePflichtBestand, kapitalPflicht);
                    versorgungslueckeService = new VersorgungslueckeService(inputVersorgungsluecke);
                    outputVLAfterUmsetzung = versorgungslueckeService.getOutputVersorgungsluecke();
                    // The surplus split uses ueberschussRentprodUms, which was derived from the
                    // pension-only after run before outputVLAfterUmsetzung was replaced.
                    // Reordering these steps would change that column.
                    kapitalUeberschuss = VersorgungslueckeUtil.getAltersUeberversorgungKapitalprodukte(ueberschussRentprodUms, outputVLBeforeUmsetzung.getAltersUeberversorgungBestehendeVersorgung(), outputVLAfterUmsetzung.getAltersUeberversorgungBestehendeVersorgung()).getValue();
                    // Needs kapitalUeberschuss from the previous step: the coverage of the capital
                    // products is corrected by their surplus.
                    kapitalPflicht = VersorgungslueckeUtil.getAltersDeckungKapitalprodukte(kapitalPflicht, kapitalUeberschuss).getValue();
                }

                // Altersdeckung in Abh. von Umsetzung Rentenprodukte
                IListJN<BetragDatum> renteAltersDeckungKorrigiert = VersorgungslueckeUtil.getAltersDeckungRentenprodukte(rentePflichtBestand, ueberschussRentprodUms).getValue();

                // Values from actual situation
                IListJN<BetragDatum> altersDeckungVorUmsetzung = outputVLBeforeUmsetzung.getAltersDeckungBestehendeVersorgung();
                // These three lists and rentenbedarf are indexed below without a size check, so
                // each must hold at least one entry per year of the loop.
                IListJN<BetragDatum> ueberschussVorUmsetzung = outputVLBeforeUmsetzung.getAltersUeberversorgungBestehendeVersorgung();
                IListJN<BetragDatum> versorgungsluecke = outputVLAfterUmsetzung.getAltersversorgungsLuecke();
                IListJN<BetragDatum> rentenbedarf = avSzenario.getRentenbedarf().getRentenbedarfLeistungsPhase();

                // Clearing happens only here, so the old rows remain whenever the scenario check
                // above fails.
                this.listVersorgungsLueckeNachUmsetzung.clear();
                // Unlike the other tables, this loop counts offsets from 0 and runs up to the VI
                // pension end year inclusive. A 20-year difference gives 21 rows, offsets 0
                // through 20.
                for(Int32 lebensalter = 0; lebensalter <= (this.getKunde().getGrunddatenOutputs().getRentenEndeDatum(VIPA.VI).getYear() - this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear()); ++lebensalter) {
                    // Turns the offset back into the year value stored in the row.
                    Int32 Lebensalter = this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear() + lebensalter;
                    // Always divides by the default factor, because this table has no overload
                    // that takes another factor.
                    Decimal Rentenbedarf = rentenbedarf.get(lebensalter).getBetragswert() / this.defaultMonatsFaktor;
                    Decimal AltersdeckungVorUmsetzung = altersDeckungVorUmsetzung.get(lebensalter).getBetragswert() / this.defaultMonatsFaktor;
                    Decimal UeberschussVorUmsetzung = ueberschussVorUmsetzung.get(lebensalter).getBetragswert() / this.defaultMonatsFaktor;
                    // The four optional columns start at 0 and are filled only when their list has
                    // an entry for this offset.
                    Decimal AltersdeckungNachUmsetzungRP = new Decimal(0);
                    try {
                        // The optional lists may be shorter or empty, for example capital values
                        // outside BRINONO. The size check turns a missing year into 0. Any other
                        // exception is only logged at debug level, and the value stays 0.
                        if(renteAltersDeckungKorrigiert.size() > 0 && lebensalter < renteAltersDeckungKorrigiert.size())
                            AltersdeckungNachUmsetzungRP = renteAltersDeckungKorrigiert.get(lebensalter).getBetragswert() / this.defaultMonatsFaktor;
                    }
                    catch(Exception e) {
                        AppContextProvider.getApplicationContext().getLogger().debug("fillTabelleVersorgungsLueckeNachUmsetzung -> Exception: ", e);
                    }
                    Decimal ueberschussNachUmsetzungRP = new Decimal(0);
                    try {
                        if(ueberschussRentprodUms.size() > 0 && lebensalter < ueberschussRentprodUms.size())
                            ueberschussNachUmsetzungRP = ueberschussRentprodUms.get(lebensalter).getBetragswert() / this.defaultMonatsFaktor;
                    }
                    catch(Exception e) {
                        AppContextProvider.getApplicationContext().getLogger().debug("fillTabelleVersorgungsLueckeNachUmsetzung -> Exception: ", e);
                    }
                    Decimal altersdeckungNachUmsetzungKP = new Decimal(0);
                    try {
                        if(kapitalPflicht.size() > 0 && lebensalter < kapitalPflicht.size())
                            altersdeckungNachUmsetzungKP = kapitalPflicht.get(lebensalter).getBetragswert() / this.defaultMonatsFaktor;
                    }
                    catch(Exception e) {
                        AppContextProvider.getApplicationContext().getLogger().debug("fillTabelleVersorgungsLueckeNachUmsetzung -> Exception: ", e);
                    }
                    Decimal ueberschussNachUmsetzungKP = new Decimal(0);
                    try {
                        if(kapitalUeberschuss.size() > 0 && lebensalter < kapitalUeberschuss.size())
                            ueberschussNachUmsetzungKP = kapitalUeberschuss.get(lebensalter).getBetragswert() / this.defaultMonatsFaktor;
                    }
                    catch(Exception e) {
                        AppContextProvider.getApplicationContext().getLogger().debug("fillTabelleVersorgungsLueckeNachUmsetzung -> Exception: ", e);
                    }
                    // The gap column comes from the last after run, so for BRINONO it includes the
                    // capital products.
                    Decimal vL = versorgungsluecke.get(lebensalter).getBetragswert() / this.defaultMonatsFaktor;
                    // Rows are added in offset order, so index i in the list belongs to the start
                    // year plus i.
                    VersorgungsLueckeNachUmsetzung vLNU = new VersorgungsLueckeNachUmsetzung(Lebensalter, Rentenbedarf, AltersdeckungVorUmsetzung, 
                                                                                              UeberschussVorUmsetzung, AltersdeckungNachUmsetzungRP, ueberschussNachUmsetzungRP,
                                                                                              altersdeckungNachUmsetzungKP, ueberschussNachUmsetzungKP, vL);
                    this.listVersorgungsLueckeNachUmsetzung.add(vLNU);

                }
            }
        }

        /// <summary>
        /// Rebuilds through cleanUp when dirty; otherwise returns the cached list as it is.
        /// </summary>
        public IListJN<VersorgungsLueckeNachUmsetzung> getTabelleVersorgungsLueckeNachUmsetzung() {
            if(this.isDirty()) {
                this.cleanUp();
            }
            return this.listVersorgungsLueckeNachUmsetzung;
        }

        public IListJN<VersorgungsLueckeImAlter> getTabelleVersorgungsLueckeImAlter() {
            return this.getTabelleVersorgungsLueckeImAlter(this.defaultMonatsFaktor);
        }

        /// <summary>
        /// Runs the gap service once, without recommended products, and reads its lists per year
        /// through a separate counter starting at 0.
        /// </summary>
        public IListJN<VersorgungsLueckeImAlter> getTabelleVersorgungsLueckeImAlter(Int32 monatsFaktor) {
            IListJN<VersorgungsLueckeImAlter> result = new ListJN<VersorgungsLueckeImAlter>();
            // Index into the needs and gap lists. It rises with each year, so list entry 0 belongs
            // to the retirement start year.
            Int32 counter = 0;
            IListJN<BetragDatum> rentenbedarf = this.getKunde().getSzenario().getRentenbedarf().getRentenbedarfLeistungsPhase();
            IInputVersorgungsluecke inputVersorgungsluecke = new InputVersorgungsluecke(this.getKunde(), Rententyp.AltersRente, this.getKunde().getSzenario().getVersorgungsluecke().getDynamisierung(), this.getKunde().getSzenario().getVersorgungsluecke().getProduktVariante());
            VersorgungslueckeService versorgungslueckeService = new VersorgungslueckeService(inputVersorgungsluecke);
            IOutputVersorgungsluecke outputVLGesamt = versorgungslueckeService.getOutputVersorgungsluecke();

            for(Int32 lebensalter = this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear(); lebensalter < this.getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.VI).getYear(); ++lebensalter) {
                // The lists are read without size checks, so each must have at least as many
                // entries as there are years between retirement start and death. Unlike the after
                // table, this range ends before the death year rather than at the pension end
                // year.
                Decimal rentenbedarfValue = rentenbedarf.get(counter).getBetragswert() / monatsFaktor;
                Decimal altersversorgungValue = outputVLGesamt.getAltersDeckungBestehendeVersorgung().get(counter).getBetragswert() / monatsFaktor;
                Decimal ueberversorgungValue = outputVLGesamt.getAltersUeberversorgungBestehendeVersorgung().get(counter).getBetragswert() / monatsFaktor;
                Decimal versorgungsluueckeValue = outputVLGesamt.getAltersversorgungsLuecke().get(counter).getBetragswert() / monatsFaktor;
                VersorgungsLueckeImAlter VLIA = new VersorgungsLueckeImAlter(lebensalter, rentenbedarfValue, altersversorgungValue, ueberversorgungValue, versorgungsluueckeValue);
                result.add(VLIA);
                ++counter;
            }

            return result;
        }

        /// <summary>
        /// Returns early when the object is already clean, so repeated calls do no work. The flag
        /// is cleared only after filling finishes, so an exception during the fill leaves the
        /// object dirty.
        /// </summary>
        protected override void cleanUp() {
            if(!this.isDirty()) {
                return;
            }
            
            this.fillTabelleVersorgungsLueckeNachUmsetzung();
            this.setDirty(false);
        }

        /// <summary>
        /// Turns the divisor into a multiplier for columns that are scaled up instead of down. A
        /// divisor of 12 gives 1 and any other value gives 12, so with factor 1 a value of 150
        /// becomes 1800.
        /// </summary>
        private Int32 getMonatsFaktorInvert(Int32 monatsFaktor) {
            return monatsFaktor == 12 ? 1 : 12;
        }

    }

}
