/*
 * Scenario that adds a salary raise, a fixed and a percentage employer subsidy, and an opt-in for
 * the Paragraph 100 promotion to BAVGRSzenario2. getInputBAV, overriding the base hook, first
 * refreshes the two cached cumulative subsidy fields. It then passes the raise, the subsidy
 * without Paragraph 100 and the Paragraph 100 promotion into an InputBAV_VSB.
 * calculateHoechstbeitragGehaltsabrechnung derives the largest monthly conversion left from twice
 * freibetrag363 after existing contributions and subsidies. The Paragraph 100 amount is computed
 * fresh on each call from the raise, the opt-in flag and the employer's existing Paragraph 100
 * contribution.
 */
using System;
using System.Linq;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Module;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using EvraRia.Util;
using Common_Core.Model.Kundendaten;
using Tool_Core.VSB.Adapter.BAV;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Tool_Core.BAVGR2.Adapter.BAV;

namespace Tool_Core.VSB.Model.Szenariodaten
{
    public class VSBSzenario : BAVGRSzenario2
    {
        /// <summary>
        /// Monthly raise, rounded to two decimals on set; 20 is the threshold for Paragraph 100.
        /// </summary>
        private decimal gehaltserhoehung;
        private decimal fixerAGZuschuss;
        private decimal prozentualerAGZuschuss;
        private bool checkFoerderungAGParagraph100;
        /// <summary>
        /// Caches refreshed only by getInputBAV: until its first call both read 0, and afterwards
        /// they hold the values from the latest call even if the inputs changed since.
        /// </summary>
        private decimal agZuschussKumuliert;
        private decimal agZuschussKumuliertOhneGehaltserhoehung;

        /// <summary>
        /// The dateTimeJN argument is not used; the date comes from the application context. The
        /// caches are refreshed before getAgZuschussKumuliertOhneParagraph100 reads them, so the
        /// input gets values matching the current settings.
        /// </summary>
        protected override InputBAV_BAVGR getInputBAV(
            Kunde kunde,
            VIPA vipa,
            DateTimeJN dateTimeJN,
            Beitragsvorgabe? beitragsvorgabe,
            Rententyp rententyp,
            decimal produktbeitrag,
            decimal nettobeitrag,
            int vorschlag,
            decimal zusatzDVAN,
            decimal zusatzDVAG,
            decimal zusatzUKAN,
            decimal zusatzUKAG,
            decimal steuerbrutto,
            decimal svBrutto)
        {

            agZuschussKumuliertOhneGehaltserhoehung = calcAgZuschussKumuliertOhneGehaltserhoehung();
            agZuschussKumuliert = calcAgZuschussKumuliert();

            decimal agZuschussKumuliertOhneParagraph100 = this.getAgZuschussKumuliertOhneParagraph100();
            decimal foerderungAGParagraph100 = this.getFoerderungAGParagraph100();

            InputBAV_VSB result = new InputBAV_VSB(
                kunde,
                vipa,
                AppContextProvider.getApplicationContext().getBerechnungsdatum(),
                beitragsvorgabe,
                rententyp,
                produktbeitrag,
                nettobeitrag,
                vorschlag,
                zusatzDVAN,
                zusatzDVAG,
                zusatzUKAN,
                zusatzUKAG,
                steuerbrutto,
                svBrutto,
                this.gehaltserhoehung,
                agZuschussKumuliertOhneParagraph100,
                foerderungAGParagraph100);

            return result;
        }

        /// <summary>
        /// All terms are combined as monthly amounts. The yearly 40b contribution is divided by 12,
        /// rounded and capped at freibetrag363. The yearly 363 employer and employee amounts are
        /// divided by 12. The Paragraph 100 promotion is added only when the opt-in is set.
        /// </summary>
        public decimal calculateHoechstbeitragGehaltsabrechnung(VIPA vipa)
        {
            DateTimeJN berechnungsdatum = AppContextProvider.getApplicationContext().getBerechnungsdatum();
            KernparameterSVUtil kernparameterSVUtil = new KernparameterSVUtil(berechnungsdatum.getYear(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            decimal freibetrag363 = kernparameterSVUtil.getFreibetrag363();
            decimal bAVBeitrag40b = MathUtilsJN.round(ModulBAV.getBAVBeitrag40b(base.getKunde(), vipa, berechnungsdatum.getYear()) / 12m * 1.0m, 2);
            decimal minB40bMonat = Math.Min(bAVBeitrag40b, freibetrag363);
            decimal agZusschussBetrag363 = ModulBAV.getBAVBeitrag363_AG(base.getKunde(), vipa, berechnungsdatum.getYear());
            decimal agZusschussBetrag363Monat = agZusschussBetrag363 / 12;
            decimal anZusschussBetrag363 = ModulBAV.getBAVBeitrag363_AN(base.getKunde(), vipa, berechnungsdatum.getYear());
            decimal anZusschussBetrag363Monat = anZusschussBetrag363 / 12;
            decimal foerderungAGParagraph100 = 0.0m;
            if (isCheckFoerderungAGParagraph100())
            {
                // fiktive Förderung bei Bruttolohnumwandlung
                foerderungAGParagraph100 = getFoerderungAGParagraph100();
            }
            // Twice freibetrag363 plus the promotion, less what is already used and the fixed
            // subsidy, is the room left for conversion plus percentage subsidy.
            decimal maxBeitragGehaltsabrechnung = (freibetrag363 * 2.0m + foerderungAGParagraph100 - minB40bMonat - agZusschussBetrag363Monat - anZusschussBetrag363Monat - this.getFixerAGZuschuss());
            // Splits that room so that conversion x and subsidy p·x add up to it, giving x = room
            // / (p + 1); e.g. room 300 and p 0.5 give a subsidy share of 100 and a conversion of
            // 200.
            decimal maxBeitragAnteilAG = maxBeitragGehaltsabrechnung * this.getProzentualerAGZuschuss() / (this.getProzentualerAGZuschuss() + 1);
            decimal maxBeitragBarlohnumwandlung = maxBeitragGehaltsabrechnung - maxBeitragAnteilAG;
            // A negative room, when existing amounts exceed it, yields 0 instead of a negative
            // limit.
            if (maxBeitragBarlohnumwandlung < 0)
            {
                maxBeitragBarlohnumwandlung = 0.0m;
            }
            return MathUtilsJN.round(maxBeitragBarlohnumwandlung, 2);
        }

        public decimal getGehaltserhoehung()
        {
            return gehaltserhoehung;
        }

        public void setGehaltserhoehung(decimal value)
        {
            this.gehaltserhoehung = MathUtilsJN.round(value, 2);
        }

        public decimal getProzentualerAGZuschuss()
        {
            return prozentualerAGZuschuss;
        }

        public void setProzentualerAGZuschuss(decimal value)
        {
            this.prozentualerAGZuschuss = value;
        }

        public decimal getFixerAGZuschuss()
        {
            return fixerAGZuschuss;
        }

        public void setFixerAGZuschuss(decimal value)
        {
            this.fixerAGZuschuss = value;
        }

        /// <summary>
        /// Uses the cumulative subsidy cached by the last getInputBAV, but the promotion computed
        /// now.
        /// </summary>
        public decimal getAgZuschussKumuliertOhneParagraph100()
        {
            return getAgZuschussKumuliert() - getFoerderungAGParagraph100();
        }

        /// <summary>
        /// Needs both the tax-gross check and the raise of at least 20.
        /// </summary>
        public bool isFoerderungAGParagraph100Moeglich(decimal steuerBruttoNachUmwandlung)
        {
            return isSteuerBruttoUnterhalbGrenzeParagraph100(steuerBruttoNachUmwandlung) && isGehaltserhoehungAusreichendFuerParagraph100();
        }

        /// <summary>
        /// überprüft, ob die Gehaltserhöhung ausreicht für eine Förderung nach Paragraph 100 (20 €/M)
        /// </summary>
        public bool isGehaltserhoehungAusreichendFuerParagraph100()
        {
            return this.getGehaltserhoehung() >= 20.0m;
        }

        /// <summary>
        /// fiktive Förderung bei Bruttolohnumwandung
        /// </summary>
        public decimal getFoerderungAGParagraph100()
        {
            // Zero unless the raise reaches 20 and the opt-in is set;
            // calculateHoechstbeitragGehaltsabrechnung and getInputBAV both take the promotion
            // from here.
            if (isGehaltserhoehungAusreichendFuerParagraph100() && isCheckFoerderungAGParagraph100())
            {
                return getAnteilFiktivParagraph100AnGehaltserhoehung();
            }
            return 0.0m;
        }

        /// <summary>
        /// The promotion is the raise, capped at 40 per month minus the employer's existing monthly
        /// Paragraph 100 contribution. E.g. a yearly 120 gives 10 a month and a cap of 30, so a
        /// raise of 50 yields 30 and a raise of 25 yields 25. Below 20 it returns 0 regardless of
        /// the opt-in flag.
        /// </summary>
        public decimal getAnteilFiktivParagraph100AnGehaltserhoehung()
        {
            if (isGehaltserhoehungAusreichendFuerParagraph100())
            {
                var berechnungsdatum = AppContextProvider.getApplicationContext().getBerechnungsdatum();
                var betragAGNachParagraph100 = ModulBAV.getBAVBeitrag100_AG(
                    getKunde(),
                    VIPA.VERSORGUNGSMITTELPUNKT,
                    berechnungsdatum.getYear()) / 12;
                var maxFoerderung = 40.0m - betragAGNachParagraph100;
                return Math.Min(getGehaltserhoehung(), maxFoerderung);
            }
            return 0.0m;
        }

        public bool isCheckFoerderungAGParagraph100()
        {
            return checkFoerderungAGParagraph100;
        }

        public void setCheckFoerderungAGParagraph100(bool value)
        {
            this.checkFoerderungAGParagraph100 = value;
        }

        public decimal getAgZuschussKumuliert()
        {
            return agZuschussKumuliert;
        }

        public decimal getAgZuschussKumuliertOhneGehaltserhoehung()
        {
            return agZuschussKumuliertOhneGehaltserhoehung;
        }

        /// <summary>
        /// Percentage subsidy on the raise plus the fixed subsidy: e.g. raise 50, p 0.15 and fixed
        /// 10 give 17.5. calcAgZuschussKumuliert adds the raise itself, giving 67.5.
        /// </summary>
        private decimal calcAgZuschussKumuliertOhneGehaltserhoehung()
        {
            return getGehaltserhoehung() * getProzentualerAGZuschuss() + getFixerAGZuschuss();
        }

        private decimal calcAgZuschussKumuliert()
        {
            return calcAgZuschussKumuliertOhneGehaltserhoehung() + getGehaltserhoehung();
        }

        /// <summary>
        /// The setter rounds through setGehaltserhoehung as well.
        /// </summary>
        public decimal Gehaltserhoehung
        {
            get { return getGehaltserhoehung(); }
            set { setGehaltserhoehung(value); }
        }

        public decimal ProzentualerAGZuschuss
        {
            get { return getProzentualerAGZuschuss(); }
            set { setProzentualerAGZuschuss(value); }
        }

        public decimal FixerAGZuschuss
        {
            get { return getFixerAGZuschuss(); }
            set { setFixerAGZuschuss(value); }
        }

        public bool CheckFoerderungAGParagraph100
        {
            get { return isCheckFoerderungAGParagraph100(); }
            set { setCheckFoerderungAGParagraph100(value); }
        }
    }
}
