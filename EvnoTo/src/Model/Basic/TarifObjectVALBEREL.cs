/*
 * Holds one set of tariff parameters, each starting from a field default, and exposes every value
 * twice: through Java-style get/set or is/set methods and through C# properties. Most properties
 * read and write the field directly, while Rentengarantiezeit and Wertentwicklung forward to their
 * methods. Only a few members do more than store a value. They floor the BU amount at 100, cap the
 * guarantee period by the pension start age, check the insurance start against a window around the
 * application context's calculation date, and clear one premium dynamic value outside PRODUKT1.
 */
using System;
using EvnoTo.Service.Input;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Core.Model.Basic;
using EvraRia.Util;
using EvnoTo.Common;
using EvnoTo.Model.SzenarioDaten;
using SyraNor.Quotes.QuariNia.Enums;
using SyraNor.Quotes.QuariNia.Benefits;
using static SyraNor.Quotes.QuariNia.Contacts.Contact_Enums;

namespace EvnoTo.Model.Basic {
    /// <summary>
    /// Diese Klasse enthaelt alle Daten fuer die Tarifierung des Kunden.
    /// </summary>
    public class TarifObjectVALBEREL : TarifObject, ITarifObjectVALBEREL, IParametersBU {

        /// <summary>
        /// VALBEREL Tarif Parameter
        /// </summary>
        private bool beitragsBefreiungBU;
        /// <summary>
        /// setHatBU(true) also switches beitragsBefreiungBU on, but the HatBU property writes only
        /// this flag, so the two paths leave different state behind.
        /// </summary>
        private bool hatBU;

        /// <summary>
        /// The default of 5 matches the fallback in setzteRentengarantiezeit for negative input.
        /// getValideRentengarantiezeit can lower this field in place, so its value may change on a
        /// read.
        /// </summary>
        private int rentengarantiezeit = 5;
        private string berufKey = "Abbrucharbeiter/in";

        private EducationLevels educationLevel = EducationLevels.O_LEVELS;
        private DeskworkAllocation deskworkAllocation = DeskworkAllocation.FOUR;
        private int maxRetirenmentAge = 67;
        private bool smoker = true;
        private Berufsgruppe berufsgruppe = Berufsgruppe.NORMAL_GEWERBLICH_KAUFMAENNISCH;
        private bool verheiratet;
        private DeferredPeriod deferredPeriod;
        private PostClaimEscalation postClaimEscalation = PostClaimEscalation.RPI;
        private PreClaimIndexation preClaimIndexation;
        private WOPIndexation wopIndexation;
        /// <summary>
        /// 100 is both the starting value and the floor that AmountBU and setAmountBU enforce, so
        /// neither the default nor a value written through those setters ends up below 100.
        /// </summary>
        private double amountBU = 100d;

        private int claimEndAge = 67;
        private Wertentwicklung wertentwicklung = null;
        private Partsurrender partsurrender;

        /// <summary>
        /// The Wertentwicklung is created here, so getWertentwicklung returns an object on a new
        /// instance unless a caller later sets null. Part surrender starts as VP.
        /// </summary>
        public TarifObjectVALBEREL() {
            wertentwicklung = new Wertentwicklung();
            partsurrender = Partsurrender.VP;
        }

        public void setWertentwicklung(Wertentwicklung value) {
            wertentwicklung = value;
        }

        public Wertentwicklung getWertentwicklung() {
            return wertentwicklung;
        }
        public void setPartsurrender(Partsurrender value) {
            this.partsurrender = value;
        }

        public Partsurrender getPartsurrender() {
            return partsurrender;
        }

        public Wertentwicklung Wertentwicklung {
            get {
                return getWertentwicklung();
            }
            set {
                setWertentwicklung(value);
            }
        }
        public Partsurrender Partsurrender {
            get {
                return this.partsurrender;
            }
            set {
                this.partsurrender = value;
            }
        }

        /// <summary>
        /// VALBEREL Tarif Parameter Properties
        /// </summary>
        public bool BeitragsBefreiungBU { get { return beitragsBefreiungBU; } set { beitragsBefreiungBU = value; } }

        public int Rentengarantiezeit { get { return getRentengarantiezeit(); } set { setRentengarantiezeit(value); } }
        public bool HatBU { get { return hatBU; } set { hatBU = value; } }
        public string BerufKey { get { return berufKey; } set { berufKey = value; } }
        public EducationLevels EducationLevel { get { return educationLevel; } set { educationLevel = value; } }
        public DeskworkAllocation DeskworkAllocation { get { return deskworkAllocation; } set { deskworkAllocation = value; } }
        public int MaxRetirenmentAge { get { return maxRetirenmentAge; } set { maxRetirenmentAge = value; } }
        public bool Smoker { get { return smoker; } set { smoker = value; } }
        public Berufsgruppe Berufsgruppe { get { return berufsgruppe; } set { berufsgruppe = value; } }
        public bool Verheiratet { get { return verheiratet; } set { verheiratet = value; } }
        public DeferredPeriod DeferredPeriod { get { return deferredPeriod; } set { deferredPeriod = value; } }
        public PostClaimEscalation PostClaimEscalation { get { return postClaimEscalation; } set { postClaimEscalation = value; } }
        public PreClaimIndexation PreClaimIndexation { get { return preClaimIndexation; } set { preClaimIndexation = value; } }
        public WOPIndexation WopIndexation { get { return wopIndexation; } set { wopIndexation = value; } }
        /// <summary>
        /// Values below 100 are raised to 100 and others are kept: 40 becomes 100, 250 stays 250. A
        /// NaN fails the comparison and is stored unchanged. setAmountBU applies the same rule.
        /// </summary>
        public double AmountBU { get { return amountBU; } set {

            if (value < 100) {
                amountBU = 100;
            } else {
                amountBU = value;
            }
        } }
        
        public int ClaimEndAge { get { return claimEndAge; } set { claimEndAge = value; } }
        
        #region VALBEREL Tarif Parameters Functions

        public void setBeitragsBefreiungBU(bool value) {
            this.beitragsBefreiungBU = value;
        }

        public bool isBeitragsBefreiungBU() {
            return this.beitragsBefreiungBU;
        }

        /// <summary>
        /// Rentengarantiezeit in Jahren. Gültige
        /// Eingaben sind 1-23 abhängig vom Alter
        /// (max Alter unter der Rente - Renteneintrittsalter)
        /// bzw. min(85-RentenbeginnAlter, 23)
        /// </summary>
        public void setRentengarantiezeit(int value) {
            this.rentengarantiezeit = value;
        }

        public int getRentengarantiezeit() {
            return this.rentengarantiezeit;
        }

        /// <summary>
        /// A negative zeit falls back to the default of 5 years, and zero or positive values are
        /// stored as given. The upper limit is not checked here but by getValideRentengarantiezeit.
        /// </summary>
        public void setzteRentengarantiezeit(int zeit, int rentenbeginnalter) {
            if (zeit < 0) {
                rentengarantiezeit = 5;
            } else {
                rentengarantiezeit = zeit;
            }
        }

        public int getValideRentengarantiezeit(int rentenbeginnalter) {
            // The cap is the smaller of 85 minus the start age and 23. A start age of 67 gives
            // min(18, 23) = 18, so a stored 20 is cut to 18. A start age of 60 gives min(25, 23) =
            // 23. The cut is written back to the field, not only returned.
            int maximaleRentengarantiezeit = Math.Min(85 - rentenbeginnalter, 23);
            if (rentengarantiezeit > maximaleRentengarantiezeit) {
                rentengarantiezeit = maximaleRentengarantiezeit;
            }
            return rentengarantiezeit;
        }

        /// <summary>
        /// Den Versicherungsbeginn schön machen!
        /// </summary>
        public DateTimeJN getValidVersicherungsbeginn(DateTimeJN versicherungsbeginn1) {
            // A valid date is returned unchanged. Otherwise a replacement is computed from the
            // calculation date and two application settings, so the result depends on the current
            // context and configuration.
            if (isVersicherungsbeginnValid(versicherungsbeginn1)) {
                return versicherungsbeginn1;
            }
            return DateUtil.getVersicherungsbeginn(
                            AppContextProvider.getApplicationContext().getBerechnungsdatum(),
                            ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(),
                            ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());
        }

        /// <summary>
        /// Liegt der Versicherungsbeginn zwischen drei Monaten vor und einem Jahr nach dem Berechnungsdatum?
        /// </summary>
        public bool isVersicherungsbeginnValid(DateTimeJN versicherungsbeginn1) {
            // compareDate must be at most 0 against the calculation date plus 12 months and at
            // least 0 against the calculation date minus 3 months. A result of 0 passes both
            // checks, so a date equal to either bound counts as valid. With calculation date D,
            // anything from D minus 3 months to D plus 12 months is accepted.
            return versicherungsbeginn1.compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum().addMonths(12)) < 1
                    && versicherungsbeginn1.compareDate(AppContextProvider.getApplicationContext().getBerechnungsdatum().addMonths(-3)) > -1;
        }

        /// <summary>
        /// Beitragsdynamik NUR bei Produkte 1 möglich
        /// </summary>
        public decimal getValideBeitragsdynamik(Rententyp rententyp) {
            // Only the exact value 0.0175 is cleared, and only when the type is not PRODUKT1. For
            // another type, 0.0175 is written back as 0 and returns 0, while 0.02 is returned
            // unchanged. For PRODUKT1 every value is returned as stored.
            if (rententyp != Rententyp.PRODUKT1 && getBeitragsDynamik() == 0.0175m) {
                setBeitragsDynamik(0);
                return 0;
            }
            return getBeitragsDynamik();
        }

        public void setHatBU(bool value) {
            hatBU = value;
            // Switching BU on forces the premium waiver flag on as well. Switching BU off leaves
            // that flag as it was.
            if (hatBU) {
                beitragsBefreiungBU = true;
            }
        }

        public bool getHatBU() {
            return hatBU;
        }

        public string getBerufKey() {
            return this.berufKey;
        }

        public void setBerufKey(string key) {
            this.berufKey = key;
        }

        public EducationLevels getEducationLevel() {
            return educationLevel;
        }

        public void setEducationLevel(EducationLevels educationLevel) {
            this.educationLevel = educationLevel;
        }

        public DeskworkAllocation getDeskWorkAllocation() {
            return deskworkAllocation;
        }

        public void setDeskWorkAllocation(DeskworkAllocation deskWorkAllocation) {
            this.deskworkAllocation = deskWorkAllocation;
        }

        public int getMaxRetirenmentAge() {
            return maxRetirenmentAge;
        }

        public void setMaxRetirenmentAge(int retirenmentAge) {
            this.maxRetirenmentAge = retirenmentAge;
        }

        public bool isSmoker() {
            return smoker;
        }

        public void setIsSmoker(bool smoker) {
            this.smoker = smoker;
        }

        public Berufsgruppe getBerufsgruppe() {
            return berufsgruppe;
        }

        public void setBerufsgruppe(Berufsgruppe berufsgruppe) {
            this.berufsgruppe = berufsgruppe;
        }

        public bool isVerheiratet() {
            return verheiratet;
        }

        public void setVerheiratet(bool isVerheiratet) {
            this.verheiratet = isVerheiratet;
        }

        public DeferredPeriod getDeferredPeriod() {
            return deferredPeriod;
        }

        public void setDeferredPeriod(DeferredPeriod deferredPeriod) {
            this.deferredPeriod = deferredPeriod;
        }

        public PostClaimEscalation getPostClaimEscalation() {
            return postClaimEscalation;
        }

        public void setPostClaimEscalation(PostClaimEscalation postClaimEscalation) {
            this.postClaimEscalation = postClaimEscalation;
        }

        public PreClaimIndexation getPreClaimIndexation() {
            return preClaimIndexation;
        }

        public void setPreClaimIndexation(PreClaimIndexation preClaimIndexation) {
            this.preClaimIndexation = preClaimIndexation;
        }

        public WOPIndexation getWOPIndexation() {
            return wopIndexation;
        }

        public void setWOPIndexation(WOPIndexation wopIndexation) {
            this.wopIndexation = wopIndexation;
        }

        public double getAmountBU() {
            return amountBU;
        }

        public void setAmountBU(double value) {
            // Same floor as the AmountBU property: anything below 100 is stored as 100.
            if (value < 100) {
                amountBU = 100;
            } else {
                amountBU = value;
            }
        }

        public void setClaimEndAge(int alter) {
            claimEndAge = alter;
        }
        
        public int getClaimEndAge() {
            return claimEndAge;
        }
        #endregion
    }
}
