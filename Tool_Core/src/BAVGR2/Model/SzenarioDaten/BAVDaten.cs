/*
 * Holds the employer-contribution settings for one BAV calculation as plain mutable fields with
 * fixed defaults. Each field can be read and written through Java-style get/set/is methods. All
 * but the fixed employer contribution amount can also be reached through a C# property. Both paths
 * share the same backing field, so a value set one way is seen the other way. The setters do no
 * checking or conversion, so callers own the scale and range of every value. PersonBAVGR keeps one
 * instance per chosen route.
 */
using Common_Core.Basisklassen;
using Common_Base_Calc.Types.Enums;

namespace Tool_Core.BAVGR2.Model.SzenarioDaten
{
    /// <summary>
    /// parameters of BAV for one route and one BAV Vorschlag
    /// </summary>
	public class BAVDaten
    {
        /// <summary>
        /// Default percentage-contribution mode. The constructor assigns the same value again, so a
        /// new instance starts in this mode.
        /// </summary>
        private ProzentAGZuschussArt prozentAGZuschussArt = ProzentAGZuschussArt.MAX_EIGENE_SVBEITRAGSBEMESSUNGSGRENZE_BEITRAGSGEMINDERT;

        /// <summary>
        /// 15 / 100m divides an int by a decimal and yields exactly 0.15, whereas 15 / 100 would be
        /// integer division giving 0. The default is therefore a fraction.
        /// setProzentualerArbeitgeberZuschussEntgeltumwandlung stores its argument unchanged, so
        /// callers should keep to the same fraction scale (0.2 rather than 20).
        /// </summary>
        private decimal prozentualerArbeitgeberZuschussEntgeltumwandlung = 15 / 100m;
        /// <summary>
        /// The only flag that starts true; every other bool field in this class starts false.
        /// </summary>
        private bool begrenzungBAVAGZuschussProzentAufMaxSVBeitrag = true;

        /// <summary>
        /// Fixed amounts default to zero, and the setters do not reject negative values.
        /// </summary>
        private decimal fixerArbeitgeberZuschuss = 0;
        /// <summary>
        /// Exposed only through getFixerArbeitgeberBeitrag and setFixerArbeitgeberBeitrag; no C#
        /// property wraps this field.
        /// </summary>
        private decimal fixerArbeitgeberBeitrag = 0;
        
        private bool weitergabeAGSVErsparnis = false;

        private bool investitionErsparnisVL = false;
        private bool vlUmwandlung = false;
        /// <summary>
        /// Default target for the VL conversion. The field keeps this value even while vlUmwandlung
        /// is false.
        /// </summary>
        private VLUmwidmung vlUmwidmung = VLUmwidmung.GEMISCHTE_LEBENSVERSICHERUNG;

        private decimal arbeitgeberZuschussNachParagraph100 = 0;
        /// <summary>
        /// Stored independently of arbeitgeberZuschussNachParagraph100; nothing in this class ties
        /// the flag to the amount.
        /// </summary>
        private bool checkFoerderungAGParagraph100 = false;

        /// <summary>
        /// Three separate transfer amounts, all zero by default. They are plain stored values, and
        /// no totals are computed from them here.
        /// </summary>
        private decimal uebertragBeitragAGAufPG100 = 0;
        private decimal uebertragVLBeitragAGAufPG100 = 0;
        private decimal uebertragVLBeitragAGErstbezugAufPG100 = 0;

        /// <summary>
        /// Repeats the initializer values for the two enum fields; all other fields keep their
        /// declared defaults.
        /// </summary>
        public BAVDaten()
        {
            this.prozentAGZuschussArt = ProzentAGZuschussArt.MAX_EIGENE_SVBEITRAGSBEMESSUNGSGRENZE_BEITRAGSGEMINDERT;
            this.vlUmwidmung = VLUmwidmung.GEMISCHTE_LEBENSVERSICHERUNG;
        }

        public void setProzentAGZuschussArt(ProzentAGZuschussArt value)
        {
            this.prozentAGZuschussArt = value;
        }

        public ProzentAGZuschussArt getProzentAGZuschussArt()
        {
            return this.prozentAGZuschussArt;
        }

        public void setFixerArbeitgeberZuschuss(decimal value)
        {
            this.fixerArbeitgeberZuschuss = value;
        }

        public decimal getFixerArbeitgeberZuschuss()
        {
            return this.fixerArbeitgeberZuschuss;
        }

        public decimal getFixerArbeitgeberBeitrag()
        {
            return this.fixerArbeitgeberBeitrag;
        }

        public void setFixerArbeitgeberBeitrag(decimal value)
        {
            this.fixerArbeitgeberBeitrag = value;
        }

        public decimal getProzentualerArbeitgeberZuschussEntgeltumwandlung()
        {
            return this.prozentualerArbeitgeberZuschussEntgeltumwandlung;
        }

        public void setProzentualerArbeitgeberZuschussEntgeltumwandlung(decimal value)
        {
            this.prozentualerArbeitgeberZuschussEntgeltumwandlung = value;
        }

        public bool isBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag()
        {
            return this.begrenzungBAVAGZuschussProzentAufMaxSVBeitrag;
        }

        public void setBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag(bool value)
        {
            this.begrenzungBAVAGZuschussProzentAufMaxSVBeitrag = value;
        }

        public bool isWeitergabeAGSVErsparnis()
        {
            return this.weitergabeAGSVErsparnis;
        }

        public void setWeitergabeAGSVErsparnis(bool value)
        {
            this.weitergabeAGSVErsparnis = value;
        }

        public bool isInvestitionErsparnisVL()
        {
            return this.investitionErsparnisVL;
        }

        public void setInvestitionErsparnisVL(bool value)
        {
            this.investitionErsparnisVL = value;
        }

        public bool isVLUmwandlung()
        {
            return this.vlUmwandlung;
        }

        public void setVLUmwandlung(bool value)
        {
            this.vlUmwandlung = value;
        }

        public void setVLUmwidmung(VLUmwidmung vlUmwidmung1)
        {
            this.vlUmwidmung = vlUmwidmung1;
        }

        public VLUmwidmung getVLUmwidmung()
        {
            return this.vlUmwidmung;
        }


        /// <summary>
        /// The amount and the matching check flag can be set in any order, because neither setter
        /// reads the other field.
        /// </summary>
        public void setArbeitgeberZuschussNachParagraph100(decimal value)
        {
            this.arbeitgeberZuschussNachParagraph100 = value;
        }

        public decimal getArbeitgeberZuschussNachParagraph100()
        {
            return this.arbeitgeberZuschussNachParagraph100;
        }

        public bool isCheckFoerderungAGParagraph100()
        {
            return this.checkFoerderungAGParagraph100;
        }

        public void setCheckFoerderungAGParagraph100(bool value)
        {
            this.checkFoerderungAGParagraph100 = value;
        }

        public decimal getUebertragBeitragAGAufPG100()
        {
            return this.uebertragBeitragAGAufPG100;
        }

        public void setUebertragBeitragAGAufPG100(decimal value)
        {
            this.uebertragBeitragAGAufPG100 = value;
        }

        public decimal getUebertragVLBeitragAGAufPG100()
        {
            return this.uebertragVLBeitragAGAufPG100;
        }

        public void setUebertragVLBeitragAGAufPG100(decimal value)
        {
            this.uebertragVLBeitragAGAufPG100 = value;
        }

        public decimal getUebertragVLBeitragAGErstbezugAufPG100()
        {
            return this.uebertragVLBeitragAGErstbezugAufPG100;
        }

        public void setUebertragVLBeitragAGErstbezugAufPG100(decimal value)
        {
            this.uebertragVLBeitragAGErstbezugAufPG100 = value;
        }



        // *****  Properties  *****

        public ProzentAGZuschussArt ProzentAGZuschussArt
        {
            // The properties below share backing fields with the methods above. For example,
            // setting ProzentAGZuschussArt here and then calling getProzentAGZuschussArt returns
            // the new value.
            set { this.prozentAGZuschussArt = value; }
            get { return this.prozentAGZuschussArt; }
        }

        public decimal FixerArbeitgeberZuschuss
        {
            set { this.fixerArbeitgeberZuschuss = value; }
            get { return this.fixerArbeitgeberZuschuss; }
        }

        public bool BegrenzungBAVAGZuschussProzentAufMaxSVBeitrag
        {
            set { this.begrenzungBAVAGZuschussProzentAufMaxSVBeitrag = value; }
            get { return this.begrenzungBAVAGZuschussProzentAufMaxSVBeitrag; }
        }

        public bool WeitergabeAGSVErsparnis
        {
            set { this.weitergabeAGSVErsparnis = value; }
            get { return this.weitergabeAGSVErsparnis; }
        }

        public decimal ProzentualerArbeitgeberZuschussEntgeltumwandlung
        {
            // Stores and returns the raw fraction, the same as the method pair; neither path
            // converts to or from percent.
            set { this.prozentualerArbeitgeberZuschussEntgeltumwandlung = value; }
            get { return this.prozentualerArbeitgeberZuschussEntgeltumwandlung; }
        }

        public bool InvestitionErsparnisVL
        {
            set { this.investitionErsparnisVL = value; }
            get { return this.investitionErsparnisVL; }
        }

        public bool VLUmwandlung
        {
            set { this.vlUmwandlung = value; }
            get { return this.vlUmwandlung; }
        }

        public VLUmwidmung VLUmwidmung
        {
            set { this.vlUmwidmung = value; }
            get { return this.vlUmwidmung; }
        }

        public decimal ArbeitgeberZuschussNachParagraph100
        {
            set { this.arbeitgeberZuschussNachParagraph100 = value; }
            get { return this.arbeitgeberZuschussNachParagraph100; }
        }

        public bool CheckFoerderungAGParagraph100
        {
            set { this.checkFoerderungAGParagraph100 = value; }
            get { return this.checkFoerderungAGParagraph100; }
        }

        public decimal UebertragBeitragAGAufPG100
        {
            set { this.uebertragBeitragAGAufPG100 = value; }
            get { return this.uebertragBeitragAGAufPG100; }
        }

        public decimal UebertragVLBeitragAGAufPG100
        {
            set { this.uebertragVLBeitragAGAufPG100 = value; }
            get { return this.uebertragVLBeitragAGAufPG100; }
        }

        public decimal UebertragVLBeitragAGErstbezugAufPG100
        {
            // Like every property here, this one has no validation and raises no change
            // notification.
            set { this.uebertragVLBeitragAGErstbezugAufPG100 = value; }
            get { return this.uebertragVLBeitragAGErstbezugAufPG100; }
        }

    }
}
