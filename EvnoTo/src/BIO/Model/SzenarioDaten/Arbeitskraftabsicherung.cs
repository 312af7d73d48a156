/*
 * Keeps the inputs for earning-capacity cover and reconciles the monthly amount with its
 * percentage of net income only when one of them is read. Both getters call cleanUp, which, while
 * the object is dirty and a client is attached, recomputes the derived side from
 * getNettoArbeitseinkommenMonat. The amount and percentage setters raise change events through the
 * base class, while the mode flag only chooses which side cleanUp derives. The properties at the
 * end forward to the get and set methods, so reading a property runs the same cleanUp.
 */
using System;
using EvnoTo.BIO.Types.Enum;
using Common_Core;
using Common_Core.Util;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Module;
using Common_Core.Basisklassen;

namespace EvnoTo.BIO.Model.SzenarioDaten
{
    /// <summary>
    /// Earning-capacity cover. The desired monthly amount and the percentage of net income are kept
    /// consistent. Which one is derived depends on vorgabeAbsicherungsbedarfArbeitskraftInProzent.
    /// </summary>
    public class Arbeitskraftabsicherung : AbstractBaseObject
    {
        /// <summary>
        /// Default need is 90% of monthly net earned income.
        /// </summary>
        private decimal bedarfProzentArbeitskraftabsicherung = (decimal)0.9;
        /// <summary>
        /// Stored and returned as set; no change event is raised and cleanUp does not use it.
        /// </summary>
        private Erwebsminderungsrente erwerbsminderungsArt;
        /// <summary>
        /// Input in amount mode; in percentage mode cleanUp can overwrite it on the next read, so a
        /// value set here may not survive that read.
        /// </summary>
        private Decimal gewuenschteArbeitskraftabsicherung = 0;
        /// <summary>
        /// True selects percentage mode, the default; its setter raises no change event.
        /// </summary>
        private bool vorgabeAbsicherungsbedarfArbeitskraftInProzent = true;
        private bool versorgungAnpassen;

        public void setErwerbsminderungsArt(Erwebsminderungsrente value)
        {
            this.erwerbsminderungsArt = value;
        }

        public Erwebsminderungsrente getErwerbsminderungsArt()
        {
            return this.erwerbsminderungsArt;
        }

        /// <summary>
        /// The value passed in is ignored. The flag is always stored and reported as false.
        /// </summary>
        public void setVersorgungAnpassen(Boolean value)
        {
            this.versorgungAnpassen = false;
        }

        public Boolean isVersorgungAnpassen()
        {
            return false;
        }

        public void setGewuenschteArbeitskraftabsicherung(Decimal value)
        {
            // The old value is captured before assignment so the change event carries both the
            // previous and the new amount.
            Decimal alterWert = this.gewuenschteArbeitskraftabsicherung;
            this.gewuenschteArbeitskraftabsicherung = value;
            this.doDataChangedEvent(alterWert, this.gewuenschteArbeitskraftabsicherung);
        }

        public Decimal getGewuenschteArbeitskraftabsicherung()
        {
            // Runs the derivation first, so in percentage mode the returned amount follows the
            // current income and percentage.
            cleanUp();
            return this.gewuenschteArbeitskraftabsicherung;
        }

        public void setBedarfProzentArbeitskraftabsicherung(Decimal value)
        {
            Decimal alterWert = this.bedarfProzentArbeitskraftabsicherung;
            this.bedarfProzentArbeitskraftabsicherung = value;
            this.doDataChangedEvent(alterWert, this.bedarfProzentArbeitskraftabsicherung);
        }

        public Decimal getBedarfProzentArbeitskraftabsicherung()
        {
            // In amount mode this read derives the percentage, e.g. an amount of 2700 against
            // income of 3000 gives 0.9.
            cleanUp();
            return this.bedarfProzentArbeitskraftabsicherung;
        }

        public void setVorgabeAbsicherungsbedarfArbeitskraftInProzent(Boolean value)
        {
            // Only stores the flag; the new mode takes effect the next time cleanUp runs while the
            // object is dirty.
            this.vorgabeAbsicherungsbedarfArbeitskraftInProzent = value;
        }

        public Boolean isVorgabeAbsicherungsbedarfArbeitskraftInProzent()
        {
            return this.vorgabeAbsicherungsbedarfArbeitskraftInProzent;
        }

        /// <summary>
        /// Monthly net pay is annualised, passed through the yearly net-income rule and divided
        /// back by 12.
        /// </summary>
        public Decimal getNettoArbeitseinkommenMonat()
        {
            // Monthly net pay for the client at the calculation date is multiplied by 12, e.g.
            // 2500 becomes 30000.
            Decimal JahresNettoLohn = ModulEinkommen.getNettoLohnNachLohnsteuer(getKunde(), VIPA.KUNDE,
                AppContextProvider.getApplicationContext().getBerechnungsdatum()) * 12;
            Decimal keyNetto = ModulEinkommen.getNettoArbeitseinkommenAktuellesJahr(getKunde(), VIPA.KUNDE, JahresNettoLohn);

            // The yearly result is turned back into a monthly figure, e.g. 30000 gives 2500.
            return keyNetto / 12;
        }

        protected override void cleanUp()
        {
            // Both conditions must hold; otherwise the getters return the stored values unchanged.
            if (isDirty() && getKunde() != null)
            {
                // Percentage mode: amount = net monthly × percentage. Example: 3000 × 0.9 = 2700.
                if (this.vorgabeAbsicherungsbedarfArbeitskraftInProzent)
                {
                    this.gewuenschteArbeitskraftabsicherung = getNettoArbeitseinkommenMonat()
                        * this.bedarfProzentArbeitskraftabsicherung;

                }
                else
                {
                    // Amount mode: the percentage is derived from the amount. With zero income it
                    // is set to 100% instead of dividing by zero.
                    if (getNettoArbeitseinkommenMonat() == 0)
                    {
                        // The entered amount is left as it is; only the percentage becomes 1.
                        this.bedarfProzentArbeitskraftabsicherung = 1;
                    }
                    else
                    {
                        // Monthly income is computed again here, after the zero check; e.g. 1800 /
                        // 3000 gives 0.6.
                        this.bedarfProzentArbeitskraftabsicherung = this.gewuenschteArbeitskraftabsicherung /
                            getNettoArbeitseinkommenMonat();
                    }
                }

                // Without a client, nothing is derived and the dirty flag stays set until a client
                // is present.
                setDirty(false);
            }
        }

        #region Properties

        public Erwebsminderungsrente ErwerbsminderungsArt
        {
            get
            {
                return this.getErwerbsminderungsArt();
            }
            set
            {
                this.setErwerbsminderungsArt(value);
            }
        }

        public Boolean VersorgungAnpassen
        {
            get
            {
                return this.isVersorgungAnpassen();
            }
            set
            {
                this.setVersorgungAnpassen(value);
            }
        }

        public Decimal GewuenschteArbeitskraftabsicherung
        {
            get
            {
                return this.getGewuenschteArbeitskraftabsicherung();
            }
            set
            {
                this.setGewuenschteArbeitskraftabsicherung(value);
            }
        }

        public Decimal BedarfProzentArbeitskraftabsicherung
        {
            get
            {
                return this.getBedarfProzentArbeitskraftabsicherung();
            }
            set
            {
                this.setBedarfProzentArbeitskraftabsicherung(value);
            }
        }

        public Boolean VorgabeAbsicherungsbedarfArbeitskraftInProzent
        {
            get
            {
                return this.isVorgabeAbsicherungsbedarfArbeitskraftInProzent();
            }
            set
            {
                this.setVorgabeAbsicherungsbedarfArbeitskraftInProzent(value);
            }
        }
        #endregion
    }
}
