#region Using directives
using SyraNor.Quotes.QuariNia.Contacts;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using Common_Base.Config;
using EvraRia.Util;
using System;
using Common_Base_Calc.Util;
using Common_Core.Basisklassen;
using ZaldeNor.Zeitdaten.Output;
using static BriroBex.Common.ValidityCheck;
using ZaldeNor.Zeitdaten.Input;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Model.Kundendaten;
using Common_Base.Application;
using EvnoTo.EBT.Model.Interfaces;
using EvnoTo.INVEST.Model.Types.Enums;
#endregion

namespace EvnoTo.EBT.Model.SzenarioDaten
{
    /// <summary>
    /// Abstrakte Klasse für einen Versorgungsweg einer EBT
    /// </summary>
    public abstract class VersorgungswegCL : AbstractBaseObject, IVersorgungswegeCL
    {
        #region member

        /// <summary>
        /// Der Fondscode des gewählten Fonds.
        /// </summary>
        private String fendeDorsCode = "XSEIE";

        private decimal ablaufleistungGarantie;
        private decimal anlagebetrag;
        private decimal kapital;
        private decimal rente;
        private decimal renteGarantie;
        private bool sofortBeginnendeRente;
        private bool umsetzung;

        #endregion member

        #region Properties (ValueObjekts)

        public string FendeDorsCode
        {
            get { return this.getFendeDorsCode(); }
            set { this.setFendeDorsCode(value); }
        }

        /// <summary>
        /// Der FENTATIA-Anteil (100 = FENTATIA=100 diff = Kapitalgarantie)
        /// </summary>
        public int AnteilFENTATIA
        {
            get
            {
                return getAnteilFENTATIA();
            }
            set { setAnteilFENTATIA(value); }
        }

        /// <summary>
        /// In Absprache wird der Antragsteller ignoriert. 
        /// </summary>
        private Antragsteller antragsteller = new Antragsteller(VIPA.VALBEREL, Rententyp.SOFORTRENTE);

        /// <summary>
        /// Die Anlagebetrag bei Erstantrag.
        /// </summary>
        public decimal Anlagebetrag
        {
            get { return this.getAnlagebetrag(); }
            set { this.setAnlagebetrag(value); }
        }

        /// <summary>
        /// row data von dem Produkt. Intern berechnet mit Faktor 0.06
        /// </summary>
        public decimal Rendite
        {
            get { return getRendite(); }
            set { setRendite(value); }
        }

        /// <summary>
        /// Rente der Versorgung
        /// </summary>
        public decimal Rente
        {
            get { return this.getRente(); }
            set { this.setRente(value); }
        }

        /// <summary>
        /// Kapital der Versorgung
        /// </summary>
        public decimal Kapital
        {
            get { return this.getKapital(); }
            set { this.setKapital(value); }
        }

        /// <summary>
        /// Benkt an, dass das Produkt kalkulierbar ist.
        /// </summary>
        public Boolean Umsetzung
        {
            get { return this.isUmsetzung(); }
            set { this.setUmsetzung(value); }
        }

        /// <summary>
        /// Ablaufleistung
        /// </summary>
        public decimal AblaufleistungGarantie
        {
            get { return this.getAblaufleistungGarantie(); }
            set { this.setAblaufleistungGarantie(value); }
        }

        /// <summary>
        /// Die Garantieleistung bei Sofortaufschub
        /// </summary>
        public decimal RenteGarantie
        {
            get { return this.getRenteGarantie(); }
            set { this.setRenteGarantie(value); }
        }

        /// <summary>
        /// Bei Ablauf, zahlbar und kapitalisierten Aufschub
        /// </summary>
        public bool SofortBeginnendeRente
        {
            get { return this.isSofortBeginnendeRente(); }
            set { this.setSofortBeginnendeRente(value); }
        }

        /// <summary>
        /// Antragsteller
        /// </summary>
        public Antragsteller Antragsteller
        {
            get { return this.getAntragsteller(); }
            set { this.setAntragsteller(value); }
        }
        #endregion

        #region Abstract methods

        /// <summary>
        /// Berechne den Versorgungsweg
        /// </summary>
        protected abstract void berechneVersorgungsweg();
        /// <summary>
        /// Möglichkeit der individuelle Prüfung der Werte für jedem Produkt.
        /// </summary>
        public abstract VALIDITYERROR validate(decimal einmalbeitrag, int rentenbeginn, int alter);
        #endregion

        #region set/getanlagebetrag

        /// <summary>
        /// Die Anlagebetrag bei Erstantrag.
        /// </summary>
        public void setAnlagebetrag(decimal value)
        {
            // Keeps the old value so the change event receives both the old and the new value.
            decimal prevValue = this.anlagebetrag;
            this.anlagebetrag = value;
            this.doDataChangedEvent(prevValue, anlagebetrag);
        }
        public decimal getAnlagebetrag()
        {
            return this.anlagebetrag;
        }

        #endregion getanlagebetrag


        #region getRente, getKapital

        public decimal getRente()
        {
            this.cleanUp();

            return rente;
        }


        public decimal getKapital()
        {
            this.cleanUp();

            return kapital;
        }
        #endregion
        public override void setKunde(Kunde k)
        {
            base.setKunde(k);
            this.antragsteller.setKunde(k);
        }

        /// <summary>
        /// Antragsteller
        /// </summary>
        /// <param name="value"></param>
        public void setAntragsteller(Antragsteller value)
        {
            this.antragsteller = value;
        }
        public Antragsteller getAntragsteller()
        {
            return this.antragsteller;
        }

        /// <summary>
        /// Field für den dynamischen Prd.
        /// </summary>
        private object customerParameter;
        /// <summary>
        /// Für den dynamischen Prd, in dem die Produktklasse das Object castet.
        /// Member wird in der Methode PrintOffer befüllt
        /// und nach dem Aufruf der Berechnung wieder auf null gesetzt.
        /// Die Angebote müssen so ausgedruckt werden. (s. ausdruck -> base.PrintOffer)
        /// </summary>
        /// <param name="value"></param>
        public void setCustomerParameter(object value)
        {
            this.customerParameter = value;
        }
        public object getCustomerParameter()
        {
            return this.customerParameter;
        }


        public void setRendite(decimal value)
        {
            decimal prevValue = this.rendite;
            this.rendite = value;
            this.doDataChangedEvent(prevValue, rendite);
        }
        public decimal getRendite()
        {
            return this.rendite;
        }

        public void setRente(decimal value)
        {
            this.rente = value;
        }
        public void setKapital(decimal value)
        {
            this.kapital = value;
        }

        public void setUmsetzung(bool value)
        {
            bool prevValue = this.umsetzung;
            this.umsetzung = value;
            this.doDataChangedEvent(prevValue, value);
        }
        public bool isUmsetzung()
        {
            this.cleanUp();

            return this.umsetzung;
        }

        public void setAblaufleistungGarantie(decimal value)
        {
            this.ablaufleistungGarantie = value;

        }
        public decimal getAblaufleistungGarantie()
        {
            this.cleanUp();

            return this.ablaufleistungGarantie;
        }

        /// <summary>
        /// Die Garantieleistung bei Sofortaufschub
        /// </summary>
        /// <param name="value"></param>
        public void setRenteGarantie(decimal value)
        {
            this.renteGarantie = value;
        }
        public decimal getRenteGarantie()
        {
            this.cleanUp();

            return this.renteGarantie;
        }

        /// <summary>
        /// Bei Ablauf, zahlbar und kapitalisierten Aufschub
        /// </summary>
        /// <param name="value"></param>
        public void setSofortBeginnendeRente(bool value)
        {
            bool prevValue = this.sofortBeginnendeRente;
            this.sofortBeginnendeRente = value;
            this.doDataChangedEvent(prevValue, sofortBeginnendeRente);
        }
        /// <summary>
        /// Unlike the result getters, this does not trigger cleanUp. It returns the stored flag as
        /// is.
        /// </summary>
        public bool isSofortBeginnendeRente()
        {
            return this.sofortBeginnendeRente;
        }
        #region getDateTimes for VALBEREL

        /// <summary>
        /// Holt das Beginndatum für die Versicherung.
        /// </summary>
        /// <returns>Beginndatum für die Versicherung</returns>
        public DateTimeJN getVersicherungsbeginn()
        {

            // The start date depends on the calculation date and the application settings, so it
            // can differ between calls when those change.
            return DateUtil.getVersicherungsbeginn(AppContextProvider.getApplicationContext().getBerechnungsdatum(),
                                               ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(),
                                               ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());
        }

        /// <summary>
        /// Liefe das Rentenbeginndatum, dabei werden aufgerundet, wenn die angegebene Tagzahl größer 1 angegebenen.
        /// Das bedeutet zb. 01.04.1967 --> 01.04.2027 ; 04.04.1967 --> 01.05.2027
        /// </summary>
        /// <returns></returns>
        public DateTimeJN getRentenbeginnDatumVALBEREL()
        {
            DateTimeJN geburtstag = base.getKunde().getInteressent().getGeburtsdatum();
            DateTimeJN result = geburtstag.addYears(base.getKunde().getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(VIPA.VI));
            DateTimeJN erg = new DateTimeJN(result.getYear(), result.getMonth(), 1);
            
            if (result.getDay() > 1)
            {
                erg = erg.addMonths(1);
            }
           
            return erg;
        }


        /// <summary>
        /// Holt die Zeitdaten.
        /// </summary>
        /// <returns>Zeitdaten</returns>
        public IOutputZeitdaten getZeitdaten()
        {
           // Single payment, from the insurance start to the rounded retirement date.
           IInputZeitdaten input = new InputZeitdaten(getVersicherungsbeginn(), getRentenbeginnDatumVALBEREL(),
                                                        ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(),
                                                       Zahlungsweise.EINMAL);
            ZeitdatenService zeitService = new ZeitdatenService(input);
            return zeitService.getOutputZeitdaten();
        }

        #endregion

        #region PrintOffer

        /// <summary>
        /// Berechnet den Versorgungsweg mit dem übergebenen Parameter für den Ausdruck des Angebots.
        /// </summary>
        /// <param name="customerParameter1"></param>
        public virtual void PrintOffer(object customerParameter1)
        {
            this.setCustomerParameter(customerParameter1);
            this.berechneVersorgungsweg();
            this.setCustomerParameter(null);
        }

        #endregion

        #region generate Client        

        /// <summary>
        /// Fill the values into the generation of a Client.
        /// </summary>
        /// <returns>An instance of <see cref="Client"/></returns>
        protected Client fillClient(DateTimeJN versicherungsbeginn)
        {
            // Age at the given start date, so the client's age matches the age used in validation
            // when the same date is passed.
            Client client_VALBEREL = BriroBex.Common.CLHelper.generateClient(false, base.getKunde().getInteressent().getAlterExakt(versicherungsbeginn) , 
                                      base.getKunde().getInteressent().getGeschlecht(), base.getKunde().getInteressent().isRaucher(), false,
                                      base.getKunde().getInteressent().getTitel(),
                                      base.getKunde().getInteressent().getVorname(),
                                      base.getKunde().getInteressent().getName(),
                                      base.getKunde().getInteressent().getGeburtsdatum(),
                                      base.getKunde().getAdresse(),
                                      base.getKunde().getKontaktdaten(),
                                      string.Empty, -1, -1,
                                      base.getKunde().isVerheiratet(),
                                      base.getKunde().getInteressent().getBerufsgruppe(), string.Empty, 
                                      string.Empty,
                                      Contact_Enums.DeskworkAllocation.NEVER,
                                      Contact_Enums.EducationLevels.HIGHSCHOOL,
                                      67);

            return client_VALBEREL;
        }

        #endregion

        #region Cleanup

        /// <summary>
        /// Cleanup
        /// </summary>
        protected override void cleanUp()
        {
            if (!isDirty())
            {
                return;
            }
            if (this.validate())
            {
                this.berechneVersorgungsweg();
            }
            else
            {                
                this.rente = 0;
                this.kapital = 0;
                this.renteGarantie = 0;
                this.ablaufleistungGarantie = 0;
                this.umsetzung = false;
            }
            setDirty(false);
        }
        #endregion

        #region Validate()

        /// <summary>
        /// Validiert den Versorgungsweg.
        /// </summary>
        /// <returns>Zulässigkeit des Versorgungsweges</returns>
        public bool validate()
        {
            // Checks the current premium against the retirement age and the exact age at the
            // insurance start. Only NOERROR counts as valid.
            int wert = (int) this.validate(this.anlagebetrag, this.getKunde().getGrunddatenOutputs().getRentenbeginnAlterVALBEREL(VIPA.VI),
                                    this.getKunde().getInteressent().getAlterExakt(this.getVersicherungsbeginn()));
            if (wert == (int)VALIDITYERROR.NOERROR)
            {
                return true;
            }

            return false;
        }
        #endregion
        #region property anteilFENTATIA

        /// <summary>
        /// Starts at 100 until the FENTATIA rule or resetProduktwuensche sets it.
        /// </summary>
        private int anteilFENTATIA = 100;
        /// <summary>
        /// der anteil worst case prms, für EBT wird er in der Loigk für 50% und 100% gesetzt
        /// </summary>
        /// <param name="fentatia"></param>
        public void setAnteilFENTATIA(int fentatia)
        {
            this.anteilFENTATIA = fentatia;
        }

       
        #region member

        /// <summary>
        /// Represents the property Rendite of the class VersorgungswegCL.
        /// </summary>
        /// <remarks>
        /// </remarks>
        private decimal rendite = 0.06m;
        #endregion member
        
        /// <summary>
        /// holt den anteil worst case prms, für EBT wird er in der Loigk für 50% und 100% gesetzt
        /// oder hier für invest sofern der APM berechnet wurde abgerufen.
        /// </summary>
        /// <returns></returns>
        public virtual int getAnteilFENTATIA()
        {
            // berechnung des Invest APM
            EBTSzenario szenario = (EBTSzenario)this.getKunde().getSzenario();
            Investmentwahl investmentwahl = szenario.getInvestmentDataGNP().getInvestmentwahl();
            if (investmentwahl == Investmentwahl.NONE || investmentwahl == Investmentwahl.APM)
            {
                return this.anteilFENTATIA;                

            }
            else
                if (investmentwahl == Investmentwahl.FENTATIA100)
                {
                    return 100;
                }
            return (int) (szenario.getInvestmentDataGNP().getFENTATIAFondsAnteil() * 100);
        }

        #endregion property anteilFENTATIA

        /// <summary>
        /// Represents the property FendeDorsCode of the class VersorgungswegCL.
        /// </summary>
        /// <remarks>
        /// Der Fondscode des gewählten Fonds.
        /// </remarks>
        public String getFendeDorsCode()
        {
            return this.fendeDorsCode;
        }
        /// <summary>
        /// Represents the property FendeDorsCode of the class VersorgungswegCL.
        /// </summary>
        /// <remarks>
        /// Der Fondscode des gewählten Fonds.
        /// </remarks>
        public void setFendeDorsCode(String value)
        {
   
            this.fendeDorsCode = value;
        }
    }
}
