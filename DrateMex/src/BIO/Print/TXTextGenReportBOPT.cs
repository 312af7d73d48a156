/*
 * Fills a Word report template for a biometric insurance scenario by replacing text variables and
 * hiding sections between start and end markers. The constructor indexes the caller's per-product
 * contribution and benefit data by key. The ErsetzeTextvariablen override first runs the base
 * replacement, then loads the scenario from the customer and fills the general customer fields. It
 * then hands each of the four products (SKV, GFV, BUS, RLS) to its own helper. Each helper takes
 * premium, benefit and the "implement" flag from the passed data when an entry exists, and
 * otherwise from the scenario.
 */
using System.Collections.Generic;
using EvnoTo.BIO;
using EvnoTo.BIO.Types.Enum;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Model.Szenariodaten.VALBEREL;
using EvraRia.Util;
using Common_Base_Calc.Types.Enums;
using Common_Print.TextGenerators;

namespace DrateMex.BIO.Print {
    public class TXTextGenReportBOPT : TXTextGenReportBasis {
        /// <summary>
        /// When false, the section between the Biometrie-Rechner markers is hidden in
        /// ErsetzeTextvariablen.
        /// </summary>
        private readonly bool ausBIORechner;
        /// <summary>
        /// Lookups only use the keys "SKV", "GFV", "BUS" and "RLS". Entries under any other key are
        /// stored but never read here.
        /// </summary>
        private readonly Dictionary<string, BeitragLeistungData> beitragLeistungsData = new Dictionary<string, BeitragLeistungData>();
        /// <summary>
        /// Stays null until ErsetzeTextvariablen assigns it, so the set* helpers, which all read
        /// it, must only run after that assignment.
        /// </summary>
        private BIOSzenario szenario;

        /// <summary>
        /// A null list leaves the map empty, so every product falls back to scenario values.
        /// Dictionary.Add throws ArgumentException if two entries share a Key, which makes
        /// construction fail.
        /// </summary>
        public TXTextGenReportBOPT( List<BeitragLeistungData> list, bool ausBIORechner1 ) {
            if ( list != null ) {
                foreach ( BeitragLeistungData data in list ) {
                    this.beitragLeistungsData.Add( data.Key, data );
                }
            }
            this.ausBIORechner = ausBIORechner1;
        }

        public override string getFilePathVorlage() {
            // The file name is appended directly to the configured templates path with no
            // separator, so that setting must already end with one.
            return Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "ReportvorlageBIO_BOPT.doc";
        }

        protected override void ErsetzeTextvariablen() {
            // The base replacement runs first; the scenario is loaded and cast afterwards. The
            // cast throws InvalidCastException if the customer's scenario is not a BIOSzenario.
            base.ErsetzeTextvariablen();
            this.szenario = ( BIOSzenario ) this.getKunde().getSzenario();

            // Passing isRentnerKind as the condition drops the not-Rentner-Kind block for that
            // case. The fields filled under the check below belong to that block.
            this.hideTxCTextConditional("<varVInichtRentnerKindStart>", "<varVInichtRentnerKindEnde>", this.szenario.isRentnerKind());
            this.hideTxCTextConditional("<varBiometrieRechnerStart>", "<varBiometrieRechnerEnde>", !this.ausBIORechner);

            if (!this.szenario.isRentnerKind()) {
                // Education and desk-work share are enum values turned into display text through
                // the shared enum text provider.
                this.setTxCTextIfExists("<varBildungsBerufsabschluss>", Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(this.szenario.getBUS().getEducation()).getText());
                this.setTxCTextIfExists("<varAnteilBuerotaetigkeit>", Common_Base.Enums.EnumTextPairProvider.getEnumTextPair(this.szenario.getBUS().getDeskWorkAllocation()).getText());
                this.setTxCTextIfExists("<varBerufBU>", this.szenario.getBerufBU());
            }

            this.setTxCTextConditional("<varMotorradfahrer>", this.szenario.getRLS().isMotorcyclist(), "ja", "nein");
            this.setTxCTextConditional("<varRaucher>", this.getKunde().getInteressent().isRaucher(), "ja", "nein");
            this.setTxCTextIfExists("<varBerufGFVSKV>", this.szenario.getBerufGFVSKV());
            // The net-salary block is hidden for exactly three occupation groups: temporary
            // workers, apprentices and public-service employees. Every other group keeps it.
            this.hideTxCTextConditional("<varKundeMitNettogehaltSTART>", "<varKundeMitNettogehaltENDE>", this.getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.Temporaerarbeitnehmer || this.getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.Auszubildende || this.getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.OeffentlicherDienstAngestellte);

            // A missing key yields null here and an existing coverage of 0. The null is passed on,
            // which tells the helper to use scenario values.
            BeitragLeistungData skvData = this.beitragLeistungsData.ContainsKey("SKV") ? this.beitragLeistungsData["SKV"] : null;
            decimal bestehendeSKV = 0;
            if (skvData != null) {
                bestehendeSKV = skvData.BestehendeAbsicherung;
            }

            BeitragLeistungData gfvData = this.beitragLeistungsData.ContainsKey("GFV") ? this.beitragLeistungsData["GFV"] : null;
            decimal bestehendeGFV = 0;
            if (gfvData != null) {
                bestehendeGFV = gfvData.BestehendeAbsicherung;
            }

            BeitragLeistungData busData = this.beitragLeistungsData.ContainsKey("BUS") ? this.beitragLeistungsData["BUS"] : null;
            decimal bestehendeBUS = 0;
            if (busData != null) {
                bestehendeBUS = busData.BestehendeAbsicherung;
            }

            BeitragLeistungData rlsData = this.beitragLeistungsData.ContainsKey("RLS") ? this.beitragLeistungsData["RLS"] : null;
            decimal bestehendeRLS = 0;
            if (rlsData != null) {
                bestehendeRLS = rlsData.BestehendeAbsicherung;
            }

            // The existing-coverage block is hidden only when all four amounts are zero or below.
            // For example, SKV 50 with the others missing gives 50 > 0, so the block stays
            // visible.
            this.hideTxCTextConditional("<varBestehendeAbsicherungVorhandenStart>", "<varBestehendeAbsicherungVorhandenEnde>", bestehendeBUS <= 0 && bestehendeGFV <= 0 && bestehendeSKV <= 0 && bestehendeRLS <= 0);
            this.setSKV(skvData);
            this.setGFV(gfvData);
            this.setBUS(busData);
            this.setRLS(rlsData);
        }

        /// <summary>
        /// If data exists, its Umsetzung flag decides and the scenario's flag is ignored, even when
        /// data says false. Only without data is the scenario's isUmsetzen used, and the existing
        /// coverage is then printed as 0.
        /// </summary>
        private void setSKV(BeitragLeistungData data) {
            bool umsetzen = data != null && data.Umsetzung;
            if (data != null) {
                this.setTxCTextIfExists("<varBestehendeAbsicherungCLSKV>", FormatJN.EUROWertLong(data.BestehendeAbsicherung));
            }
            else {
                this.setTxCTextIfExists("<varBestehendeAbsicherungCLSKV>", FormatJN.EUROWertLong(0));
                // Casting the product to VALBEREL throws if the scenario's SKV object is of another
                // type. The same holds for the other VALBEREL casts below.
                umsetzen = szenario.getSKV().isUmsetzen();
            }

            // The display block is hidden when the product is not implemented. In that case none
            // of the variables filled below are set.
            this.hideTxCTextConditional("<varAnzeigeSKVStart>", "<varAnzeigeSKVEnde>", !umsetzen);

            // Only premium and benefit switch between data and scenario. Start date, increase,
            // target term and lifelong flag always come from the scenario.
            if (umsetzen) {
                if (data != null) {
                    this.setTxCTextIfExists("<varBeitragSKV>", FormatJN.EUROWertLong(data.AktuellerBeitrag));
                    this.setTxCTextIfExists("<varVersicherungsleistungSKV>", FormatJN.EUROWertLong(data.AktuelleLeistung));
                }
                else {
                    this.setTxCTextIfExists("<varBeitragSKV>", FormatJN.EUROWertLong(this.szenario.getSKV().getBeitrag()));
                    this.setTxCTextIfExists("<varVersicherungsleistungSKV>", FormatJN.EUROWertLong(this.szenario.getSKV().getLeistung()));
                }

                this.setTxCTextIfExists("<varVersicherungsbeginnSKV>", this.szenario.getSKV().getVersicherungsbeginn().toShortDateString());
                // The increase value is concatenated with a percent sign, so 3 becomes "3%".
                this.setTxCTextIfExists("<varErhoehungSKV>", this.szenario.getSKV().getErhoehung() + "%");
                this.setTxCTextIfExists("<varZiellaufzeitSKV>", this.szenario.getSKV().getZiellaufzeit().ToString());
                this.setTxCTextConditional("<varLebenslangSKV>", this.szenario.getSKV().isLebenslang(), "ja", "nein");
            }
        }

        private void setGFV(BeitragLeistungData data) {
            // The tariff label is written whether or not the product is implemented, so it is set
            // even when the GFV block is hidden.
            if (this.szenario.getGFV().isPremium()) {
                this.setTxCTextIfExists("<varTarifGFV>", "Premium Grundfähigkeitsschutz");
            }
            else {
                this.setTxCTextIfExists("<varTarifGFV>", "Grundfähigkeitsversicherung");
            }

            bool umsetzen = data != null && data.Umsetzung;
            if (data != null) {
                this.setTxCTextIfExists("<varBestehendeAbsicherungCLGFV>", FormatJN.EUROWertLong(data.BestehendeAbsicherung));
            }
            else {
                this.setTxCTextIfExists("<varBestehendeAbsicherungCLGFV>", FormatJN.EUROWertLong(0));
                umsetzen = this.szenario.getGFV().isUmsetzen();
            }

            this.hideTxCTextConditional("<varAnzeigeGFVStart>", "<varAnzeigeGFVEnde>", !umsetzen);

            if (umsetzen) {
                if (data != null) {
                    this.setTxCTextIfExists("<varBeitragGFV>", FormatJN.EUROWertLong(data.AktuellerBeitrag));
                    this.setTxCTextIfExists("<varRenteGFV>", FormatJN.EUROWertLong(data.AktuelleLeistung));
                }
                else {
                    this.setTxCTextIfExists("<varBeitragGFV>", FormatJN.EUROWertLong(this.szenario.getGFV().getBeitrag()));
                    this.setTxCTextIfExists("<varRenteGFV>", FormatJN.EUROWertLong(this.szenario.getGFV().getLeistung()));
                }

                this.setTxCTextIfExists("<varVersicherungsbeginnGFV>", this.szenario.getGFV().getVersicherungsbeginn().toShortDateString());
                // Lifelong cover is shown as ja/nein only for the premium tariff. The basic tariff
                // gets the fixed text "nicht möglich".
                if (this.szenario.getGFV().isPremium())
                {
                    this.setTxCTextConditional("<varLebenslangGFV>", this.szenario.getGFV().isLebenslang(), "ja", "nein");
                }
                else
                {
                    this.setTxCTextIfExists("<varLebenslangGFV>", "nicht möglich");
                }

                string txt = "0";
                // Maps the waiting-period code as 0→"0", 1→"6" and 2→"12". Any other code keeps
                // the preset "0".
                switch (this.szenario.getGFV().getKarenzzeit()) {
                    case 0:
                        txt = "0";
                        break;
                    case 1:
                        txt = "6";
                        break;
                    case 2:
                        txt = "12";
                        break;
                }

                this.setTxCTextIfExists("<varKarenzzeitGFV>", txt);
                // The post-claim increase is "1%" only when its code equals 1, and "0%" for any
                // other value. The pre-claim increase is a flag that maps to "3%" or "0%".
                this.setTxCTextConditional("<varErhoehungNachLeistungGFV>", this.szenario.getGFV().getErhoehungNachLeistung() == 1, "1%", "0%");
                this.setTxCTextConditional("<varErhoehungVorLeistungGFV>", this.szenario.getGFV().getErhoehungVorLeistung(), "3%", "0%");

                txt = "0";
                // Maps the cessation-age enum to its number, e.g. CessationAge_62 gives "62".
                // Values not listed keep "0".
                switch (this.szenario.getGFV().getEndAlter()) {
                    case EnumCessationAge.CessationAge_55:
                        txt = "55";
                        break;
                    case EnumCessationAge.CessationAge_60:
                        txt = "60";
                        break;
                    case EnumCessationAge.CessationAge_62:
                        txt = "62";
                        break;
                    case EnumCessationAge.CessationAge_65:
                        txt = "65";
                        break;
                    case EnumCessationAge.CessationAge_67:
                        txt = "67";
                        break;
                }

                this.setTxCTextIfExists("<varEndalterGFV>", txt);
            }
        }

        /// <summary>
        /// Follows the same data-or-scenario pattern as setSKV. The pension amount here is
        /// formatted with EUROWertLongRound instead of EUROWertLong.
        /// </summary>
        private void setBUS(BeitragLeistungData data) {
            bool umsetzen = data != null && data.Umsetzung;
            
            if (data != null) {
                this.setTxCTextIfExists("<varBestehendeAbsicherungCLBUS>", FormatJN.EUROWertLong(data.BestehendeAbsicherung));
            }
            else {
                this.setTxCTextIfExists("<varBestehendeAbsicherungCLBUS>", FormatJN.EUROWertLong(0));
                umsetzen = szenario.getBUS().isUmsetzen();
            }

            this.hideTxCTextConditional("<varAnzeigeBUSStart>", "<varAnzeigeBUSEnde>", !umsetzen);

            if (umsetzen) {
                if (data != null) {
                    this.setTxCTextIfExists("<varBeitragBUS>", FormatJN.EUROWertLong(data.AktuellerBeitrag));
                    this.setTxCTextIfExists("<varRenteBUS>", FormatJN.EUROWertLongRound(data.AktuelleLeistung));
                }
                else {
                    this.setTxCTextIfExists("<varBeitragBUS>", FormatJN.EUROWertLong(this.szenario.getBUS().getBeitrag()));
                    this.setTxCTextIfExists("<varRenteBUS>", FormatJN.EUROWertLongRound(this.szenario.getBUS().getLeistung()));    
                }
                
                this.setTxCTextIfExists("<varVersicherungsbeginnBUS>", this.szenario.getBUS().getVersicherungsbeginn().toShortDateString());

                string txt = "0";
                // Deferred period None/ThreeMonths/SixMonths gives "0"/"3"/"6". Other values keep
                // "0".
                switch (this.szenario.getBUS().getDeferredPeriod()) {
                    case SyraNor.Quotes.QuariNia.Enums.DeferredPeriod.None:
                        txt = "0";
                        break;
                    case SyraNor.Quotes.QuariNia.Enums.DeferredPeriod.ThreeMonths:
                        txt = "3";
                        break;
                    case SyraNor.Quotes.QuariNia.Enums.DeferredPeriod.SixMonths:
                        txt = "6";
                        break;
                }

                this.setTxCTextIfExists("<varKarenzzeitBUS>", txt);

                // The reset to "0" has no percent sign. So a value other than None or Three prints
                // "0", while None prints "0%".
                txt = "0";
                switch (this.szenario.getBUS().getPostClaimEscalation()) {
                    case SyraNor.Quotes.QuariNia.Products.BUS.PostClaimEscalation.None:
                        txt = "0%";
                        break;
                    case SyraNor.Quotes.QuariNia.Products.BUS.PostClaimEscalation.Three:
                        txt = "3%";
                        break;
                }

                this.setTxCTextIfExists("<varErhoehungNachLeistungBUS>", txt);

                txt = "0";
                switch (this.szenario.getBUS().getPreClaimIndexation()) {
                    case SyraNor.Quotes.QuariNia.Products.BUS.PreClaimIndexation.None:
                        txt = "0%";
                        break;
                    case SyraNor.Quotes.QuariNia.Products.BUS.PreClaimIndexation.Three:
                        txt = "3%";
                        break;
                }

                this.setTxCTextIfExists("<varErhoehungVorLeistungBUS>", txt);
                // The insured-age and end-age values are printed with plain ToString, without
                // extra formatting.
                this.setTxCTextIfExists("<varLebensjahrVersicherungsdauerBUS>", this.szenario.getBUS().getVersicherungsalter().ToString());
                this.setTxCTextIfExists("<varLebensjahrLeistungsdauerBUS>", this.szenario.getBUS().getEndalter().ToString());
            }
        }

        /// <summary>
        /// Follows the same data-or-scenario pattern as the other helpers. The sum insured is
        /// formatted with the rounding variant.
        /// </summary>
        private void setRLS(BeitragLeistungData data) {
            bool umsetzen = data != null && data.Umsetzung;
            if (data != null) {
                this.setTxCTextIfExists("<varBestehendeAbsicherungCLRLS>", FormatJN.EUROWertLong(data.BestehendeAbsicherung));
            }
            else {
                this.setTxCTextIfExists("<varBestehendeAbsicherungCLRLS>", FormatJN.EUROWertLong(0));
                umsetzen = this.szenario.getRLS().isUmsetzen();
            }

            this.hideTxCTextConditional("<varAnzeigeRLSStart>", "<varAnzeigeRLSEnde>", !umsetzen);

            if (umsetzen) {
                // "RISIKOLEBEN optimal" is chosen only for calculator type RisklebenRenterNoBMI.
                // Any other calculator type gets "RISIKOLEBEN komfort".
                this.setTxCTextConditional("<varTarifRLS>", szenario.getRLS().getCalculatorType() == SyraNor.Quotes.QuariNia.Enums.Calculator_Types.RisklebenRenterNoBMI, "RISIKOLEBEN optimal", "RISIKOLEBEN komfort");
                if (data != null) {
                    this.setTxCTextIfExists("<varBeitragRLS>", FormatJN.EUROWertLong(data.AktuellerBeitrag));
                    this.setTxCTextIfExists("<varVersicherungsummeRLS>", FormatJN.EUROWertLongRound(data.AktuelleLeistung));
                }
                else {
                    this.setTxCTextIfExists("<varBeitragRLS>", FormatJN.EUROWertLong(this.szenario.getRLS().getBeitrag()));
                    this.setTxCTextIfExists("<varVersicherungsummeRLS>", FormatJN.EUROWertLongRound(this.szenario.getRLS().getLeistung()));
                }
                
                this.setTxCTextIfExists("<varVersicherungsbeginnRLS>", this.szenario.getRLS().getVersicherungsbeginn().toShortDateString());
                this.setTxCTextIfExists("<varErhoehungRLS>", this.szenario.getRLS().getErhoehung() + "%");
                // The scenario's target term fills the insurance-duration variable.
                this.setTxCTextIfExists("<varVersicherungsdauerRLS>", this.szenario.getRLS().getZiellaufzeit().ToString());
            }
        }
    }
}
