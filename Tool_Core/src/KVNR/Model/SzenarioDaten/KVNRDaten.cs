namespace Tool_Core.KVNR.Model.SzenarioDaten
{
    using ZaldeNor.Sozialversicherung.Input.Base;
    using Common_Base.Application;
    using Common_Core.Basisklassen;
    using Common_Core.Model.Kundendaten;
    using Common_Core.Util;
    using EvraRia.Util;
    using System;
    using Tool_Core.KVNR.Types.Enums;

    /// <summary> 
    /// Enthält alle Informationen bzgl. der KVNR einer Person
    /// </summary>

    [Serializable]
    public class KVNRDaten : AbstractBaseObject
    {
		#region Eigenschaften

        /// <summary>
        ///  Versicherungssituation
        /// </summary>
        private VersicherungsSituation versicherungsSituation;

        /// <summary>
        /// Tarifbezeichnung der Privatversicherung
        /// </summary>
        /// <remarks>Anwendungsfall: PPV/PKV-Vorschlag</remarks>
        private string tarifbezeichnung;

        /// <summary>
        ///  Eigenanteil GKV
        /// </summary>
        private decimal beitragGKV;

        /// <summary>
        /// Zusatzbeitrag GKV
        /// </summary>
        private decimal zusatzBeitragGKV;

        /// <summary>
        ///  Hat die Person Anspruch auf Krankentagegeld
        /// </summary>
        private bool anspruchKrankentageGeld;

        /// <summary>
        ///  Komplementärbeitrag für den Beitragszuschuss des Arbeitgebers beim KV-pflichtversicherten Angestellten.
        /// </summary>
        /// <remarks>zusätzlicher Beitragsanteil bei GKV mit Zusatzversicherung</remarks>
        private decimal beitragPrivateZusatzversicherung;

        /// <summary>
        ///  Komplementärbeitrag für den Beitragszuschuss des Arbeitgebers beim KV-pflichtversicherten Angestellten.
        /// </summary>
        /// <remarks>zusätzlicher Beitragsanteil bei GKV mit Zusatzversicherung</remarks>
        private decimal beitragPrivateZusatzversicherungKinder;

        /// <summary>
        /// PKV-Beitrag
        /// </summary>
        private decimal beitragPrivateKV;

        /// <summary>
        /// PPV-Beitrag
        /// </summary>
        private decimal beitragPrivatePV;

        /// <summary>
        /// Zeitraum/Kosten für Krankheitsleistungen reduzieren sich um
        /// </summary>
        private decimal beitragsentlastungstarif;

        /// <summary>
        /// TK-Monatsbeitrag
        /// </summary>
        private decimal beitragTagegelder;

        /// <summary>
        ///  Beitrag zur privaten Pflegezusatzversicherung gem.§11 Absatz bzw. §55 Absatz 5 SGB XI
        /// </summary>
        private decimal beitragPflegezusatzversicherung;

        /// <summary>
        ///  PKV-Beitrag der Kinder
        /// </summary>
        private decimal beitragPrivateKVKinder;

        /// <summary>
        ///  PPV-Beitrag der Kinder
        /// </summary>
        private decimal beitragPrivatePVKinder;

        /// <summary>
        /// Der steuerlich minderungsfähige Eigenanteil des Eigenanteils des Kunden je Monate in €
        /// </summary>
        private decimal steuerlichAbzugsfaehigerBeitrag;

        /// <summary>
        /// Aktuelle KV-Situation für den Arbeitgeberzuschuss verwenden
        /// </summary>
        private bool useKVAktuelleSituationFuerAGZuschuss;

        /// <summary>
        /// Vorgegebener steuerlich abzugsfähiger Beitrag in % für Privatkassanten
        /// </summary>
        private decimal steuerlichAbzugsfaehigerSatz = 0.8m;

        /// <summary>
        /// Selects whether the deductible share is given as the rate in
        /// steuerlichAbzugsfaehigerSatz; it defaults to true, so a new instance starts in rate mode
        /// with the 0.8 default.
        /// </summary>
        private bool vorgabeSteuerlichAbzugsfaehigerBeitragInProzent = true;
        #endregion

		
        #region Konstruktoren

        /// <summary>
        ///  Konstruktor 
        /// </summary>
        public KVNRDaten()
            : base()
        {
            // The Zusatzbeitrag is seeded from the core parameters of the calculation year in the
            // application context, so an instance made in another calculation year starts with
            // that year's value until it is set explicitly.
            this.zusatzBeitragGKV = KernparameterSV.getKernparameter(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()).getZusatzBeitragGKV();
        }

        #endregion

		
        #region Methoden

        /// <summary>
        /// Methode zum Abrufen der Eigenschaft versicherungsSituation. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary> 
        /// <returns> Die Versicherungssituation.</returns>
        public VersicherungsSituation getVersicherungsSituation()
        {
            return this.versicherungsSituation;
        }

        /// <summary>
        ///  Methode zum Setzen der Eigenschaft versicherungsSituation.
        /// </summary>
        /// <param name="value">Die Versicherungssituation</param>
        public void setVersicherungsSituation(VersicherungsSituation value)
        {
            // Every notifying setter keeps the previous value so that doDataChangedEvent receives
            // both old and new value; listeners registered by PersonenDatenKVNR forward the change
            // to the owning person.
            VersicherungsSituation tempVersicherungsSituation = this.versicherungsSituation;
            this.versicherungsSituation = value;
            this.doDataChangedEvent(tempVersicherungsSituation, this.versicherungsSituation);
        }

        /// <summary>
        ///  Methode zum Setzen der Eigenschaft tarifbezeichnung. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary>
        /// <param name="value">Die Tarifbezeichnung.</param>
        public void setTarifbezeichnung(string value)
        {
            string tempTarifbezeichnung = this.tarifbezeichnung;
            this.tarifbezeichnung = value;
            this.doDataChangedEvent(tempTarifbezeichnung, this.tarifbezeichnung);
        }

        /// <summary>
        /// Methode zum Abrufen der Eigenschaft tarifbezeichnung. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary> 
        /// <returns> Die Tarifbezeichnung.</returns>
        public string getTarifbezeichnung()
        {
            return this.tarifbezeichnung;
        }

        /// <summary>
        /// Methode zum Abrufen der Eigenschaft beitragGKV. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary> 
        /// <returns> Der beitragGKV .</returns>
        public decimal getBeitragGKV()
        {
            return this.beitragGKV;
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft beitragGKV. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary>
        /// <param name="value">Der beitragGKV.</param>
        public void setBeitragGKV(decimal value)
        {
            decimal tempBeitragGKV = this.beitragGKV;
            this.beitragGKV = value;
            this.doDataChangedEvent(tempBeitragGKV, this.beitragGKV);
        }

        /// <summary>
        ///  Abrufen des Zusatzbeitrags zur GKV
        /// </summary>
        /// <returns>Zusatzbeitrag zur GKV</returns>
        public decimal getZusatzBeitragGKV()
        {
            return this.zusatzBeitragGKV;
        }

        /// <summary>
        ///  Setzen des Zusatzbeitrags zur GKV
        /// </summary>
        /// <param name="value">Zusatzbeitrag zur GKV</param>
        public void setZusatzBeitragGKV(decimal value)
        {
            // The local name mirrors the field of another property, but it holds the previous
            // Zusatzbeitrag passed as the old value of the change event.
            decimal beitragGKV = this.zusatzBeitragGKV;
            this.zusatzBeitragGKV = value;
            this.doDataChangedEvent(beitragGKV, this.zusatzBeitragGKV);
        }

        /// <summary>
        ///  Methode zum Abrufen der Eigenschaft anspruchKrankentageGeld. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary> 
        /// <returns> Der anspruchKrankentageGeld.</returns>
        public bool isAnspruchKrankentageGeld()
        {
            return this.anspruchKrankentageGeld;
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft anspruchKrankentageGeld. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary>
        /// <param name="value">Der anspruchKrankentageGeld.</param>
        public void setAnspruchKrankentageGeld(bool value)
        {
            bool tempAnspruchKrankentageGeld = this.anspruchKrankentageGeld;
            this.anspruchKrankentageGeld = value;
            this.doDataChangedEvent(tempAnspruchKrankentageGeld, this.anspruchKrankentageGeld);
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft beitragPrivateZusatzversicherung. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary>
        /// <param name="value">Der beitragPrivateZusatzversicherung.</param>
        public void setBeitragPrivateZusatzversicherung(decimal value)
        {
            decimal tempBeitragPrivateZusatzversicherung = this.beitragPrivateZusatzversicherung;
            this.beitragPrivateZusatzversicherung = value;
            this.doDataChangedEvent(tempBeitragPrivateZusatzversicherung, this.beitragPrivateZusatzversicherung);
        }

        /// <summary>
        /// Methode zum Abrufen der Eigenschaft beitragPrivateZusatzversicherung. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary> 
        /// <returns> Der beitragPrivateZusatzversicherung.</returns>
        public decimal getBeitragPrivateZusatzversicherung()
        {
            return this.beitragPrivateZusatzversicherung;
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft beitragPrivateZusatzversicherungKinder. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary>
        /// <param name="value">Der beitragPrivateZusatzversicherungKinder.</param>
        public void setBeitragPrivateZusatzversicherungKinder(decimal value)
        {
            decimal tempBeitragPrivateZusatzversicherungKinder = this.beitragPrivateZusatzversicherungKinder;
            this.beitragPrivateZusatzversicherungKinder = value;
            this.doDataChangedEvent(tempBeitragPrivateZusatzversicherungKinder, this.beitragPrivateZusatzversicherungKinder);
        }

        /// <summary>
        /// Methode zum Abrufen der Eigenschaft beitragPrivateZusatzversicherungKinder. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary> 
        /// <returns> Der beitragPrivateZusatzversicherungKinder.</returns>
        public decimal getBeitragPrivateZusatzversicherungKinder()
        {
            return this.beitragPrivateZusatzversicherungKinder;
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft beitragPrivateKV ohne Änderungsereignis.
        /// </summary>
        /// <param name="value">Der beitragPrivateKV.</param>
        public void setBeitragPrivateKVOhneDataChange(decimal value)
        {
            // Writes the field without raising the change event, so a caller filling computed
            // values does not mark the data as changed; the notifying setter delegates here.
            this.beitragPrivateKV = value;
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft beitragPrivateKV. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary>
        /// <param name="value">Der beitragPrivateKV.</param>
        public void setBeitragPrivateKV(decimal value)
        {
            decimal tempBeitragPrivateKV = this.beitragPrivateKV;
            // The old value is read before the silent setter runs, because afterwards the field
            // already holds the new value.
            this.setBeitragPrivateKVOhneDataChange(value);
            this.doDataChangedEvent(tempBeitragPrivateKV, this.beitragPrivateKV);
        }

        /// <summary>
        /// Methode zum Abrufen der Eigenschaft beitragPrivateKV. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary> 
        /// <returns> Der beitragPrivateKV.</returns>
        public decimal getBeitragPrivateKV()
        {
            return this.beitragPrivateKV;
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft beitragPrivatePV ohne Änderungsereignis.
        /// </summary>
        /// <param name="value">Der beitragPrivatePV.</param>
        public void setBeitragPrivatePVOhneDataChange(decimal value)
        {
            this.beitragPrivatePV = value;
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft beitragPrivatePV. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary>
        /// <param name="value">Der beitragPrivatePV.</param>
        public void setBeitragPrivatePV(decimal value)
        {
            decimal tempBeitragPrivatePV = this.beitragPrivatePV;
            this.setBeitragPrivatePVOhneDataChange(value);
            this.doDataChangedEvent(tempBeitragPrivatePV, this.beitragPrivatePV);
        }

        /// <summary>
        /// Methode zum Abrufen der Eigenschaft beitragPrivatePV. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary> 
        /// <returns> Der beitragPrivatePV.</returns>
        public decimal getBeitragPrivatePV()
        {
            return this.beitragPrivatePV;
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft beitragsentlastungstarif. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary>
        /// <param name="value">Der beitragsentlastungstarif.</param>
        public void setBeitragsentlastungstarif(decimal value)
        {
            decimal tempBeitragsentlastungstarif = this.beitragsentlastungstarif;
            this.beitragsentlastungstarif = value;
            this.doDataChangedEvent(tempBeitragsentlastungstarif, this.beitragsentlastungstarif);
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft beitragsentlastungstarif ohne Änderungsereignis.
        /// </summary>
        /// <param name="value">Der beitragsentlastungstarif.</param>
        public void setBeitragsentlastungstarifOhneDataChange(decimal value)
        {
            this.beitragsentlastungstarif = value;
        }

        /// <summary>
        /// Methode zum Abrufen der Eigenschaft beitragsentlastungstarif. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary> 
        /// <returns> Der beitragsentlastungstarif.</returns>
        public decimal getBeitragsentlastungstarif()
        {
            return this.beitragsentlastungstarif;
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft beitragTagegelder ohne Änderungsereignis.
        /// </summary>
        /// <param name="value">Der beitragTagegelder.</param>
        public void setBeitragTagegelderOhneDatachnage(decimal value)
        {
            // Same silent write as the other OhneDataChange setters; the method name is used as it
            // stands by the notifying setter below.
            this.beitragTagegelder = value;
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft beitragTagegelder. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary>
        /// <param name="value">Der beitragTagegelder.</param>
        public void setBeitragTagegelder(decimal value)
        {
            decimal tempBeitragTagegelder = this.beitragTagegelder;
            this.setBeitragTagegelderOhneDatachnage(value);
            this.doDataChangedEvent(tempBeitragTagegelder, this.beitragTagegelder);
        }

        /// <summary>
        /// Methode zum Abrufen der Eigenschaft beitragTagegelder. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary> 
        /// <returns> Der beitragTagegelder.</returns>
        public decimal getBeitragTagegelder()
        {
            return this.beitragTagegelder;
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft beitragPflegezusatzversicherung. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary>
        /// <param name="value">Der beitragPflegezusatzversicherung.</param>
        public void setBeitragPflegezusatzversicherung(decimal value)
        {
            decimal tempBeitragPflegezusatzversicherung = this.beitragPflegezusatzversicherung;
            this.beitragPflegezusatzversicherung = value;
            this.doDataChangedEvent(tempBeitragPflegezusatzversicherung, this.beitragPflegezusatzversicherung);
        }

        /// <summary>
        /// Methode zum Abrufen der Eigenschaft beitragPflegezusatzversicherung. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary> 
        /// <returns> Der beitragPflegezusatzversicherung.</returns>
        public decimal getBeitragPflegezusatzversicherung()
        {
            return this.beitragPflegezusatzversicherung;
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft beitragPrivateKVKinder ohne Änderungsereignis.
        /// </summary>
        /// <param name="value">Der beitragPrivateKVKinder.</param>
        public void setBeitragPrivateKVKinderOhneDataChange(decimal value)
        {
            this.beitragPrivateKVKinder = value;
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft beitragPrivateKVKinder. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary>
        /// <param name="value">Der beitragPrivateKVKinder.</param>
        public void setBeitragPrivateKVKinder(decimal value)
        {
            decimal tempBeitragPrivateKVKinder = this.beitragPrivateKVKinder;
            this.setBeitragPrivateKVKinderOhneDataChange(value);
            this.doDataChangedEvent(tempBeitragPrivateKVKinder, this.beitragPrivateKVKinder);
        }

        /// <summary>
        /// Methode zum Abrufen der Eigenschaft beitragPrivateKVKinder. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary> 
        /// <returns> Der beitragPrivateKVKinder.</returns>
        public decimal getBeitragPrivateKVKinder()
        {
            return this.beitragPrivateKVKinder;
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft beitragPrivatePVKinder ohne Änderungsereignis.
        /// </summary>
        /// <param name="value">Der beitragPrivatePVKinder.</param>
        public void setBeitragPrivatePVKinderOhneDataChange(decimal value)
        {
            this.beitragPrivatePVKinder = value;
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft beitragPrivatePVKinder. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary>
        /// <param name="value">Der beitragPrivatePVKinder.</param>
        public void setBeitragPrivatePVKinder(decimal value)
        {
            decimal tempBeitragPrivatePVKinder = this.beitragPrivatePVKinder;
            this.setBeitragPrivatePVKinderOhneDataChange(value);
            this.doDataChangedEvent(tempBeitragPrivatePVKinder, this.beitragPrivatePVKinder);
        }

        /// <summary>
        /// Methode zum Abrufen der Eigenschaft beitragPrivatePVKinder. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary> 
        /// <returns> Der beitragPrivatePVKinder.</returns>
        public decimal getBeitragPrivatePVKinder()
        {
            return this.beitragPrivatePVKinder;
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft VorgabeSteuerlichAbzugsfaehigerBeitragInProzent. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary>
        /// <param name="value">Der VorgabeSteuerlichAbzugsfaehigerBeitragInProzent.</param>
        public void setVorgabeSteuerlichAbzugsfaehigerBeitragInProzent(bool value)
        {
            // The local variable name refers to the rate but holds the old value of the percentage
            // flag.
            bool tempSteuerlicAbzugsfaehigerSatz = vorgabeSteuerlichAbzugsfaehigerBeitragInProzent;
            this.vorgabeSteuerlichAbzugsfaehigerBeitragInProzent = value;
            this.doDataChangedEvent(tempSteuerlicAbzugsfaehigerSatz, vorgabeSteuerlichAbzugsfaehigerBeitragInProzent);
        }

        /// <summary>
        /// Methode zum Abrufen der Eigenschaft VorgabeSteuerlichAbzugsfaehigerBeitragInProzent. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary> 
        /// <returns> Der VorgabeSteuerlichAbzugsfaehigerBeitragInProzent.</returns>
        public bool isVorgabeSteuerlichAbzugsfaehigerBeitragInProzent()
        {
            return vorgabeSteuerlichAbzugsfaehigerBeitragInProzent;
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft SteuerlichAbzugsfaehigerSatz. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary>
        /// <param name="value">Der SteuerlichAbzugsfaehigerSatz.</param>
        public void setSteuerlichAbzugsfaehigerSatz(decimal value)
        {
            decimal tempSteuerlicAbzugsfaehigerSatz = this.steuerlichAbzugsfaehigerSatz;
            this.steuerlichAbzugsfaehigerSatz = value;
            this.doDataChangedEvent(tempSteuerlicAbzugsfaehigerSatz, this.steuerlichAbzugsfaehigerSatz);
        }

        /// <summary>
        /// Methode zum Abrufen der Eigenschaft SteuerlichAbzugsfaehigerSatz. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary> 
        /// <returns> Der SteuerlichAbzugsfaehigerSatz.</returns>
        public decimal getSteuerlichAbzugsfaehigerSatz()
        {
            return this.steuerlichAbzugsfaehigerSatz;
        }

        /// <summary>
        /// Methode zum Setzen der Eigenschaft SteuerlichAbzugsfaehigerBeitrag. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary>
        /// <param name="value">Der SteuerlichAbzugsfaehigerBeitrag.</param>
        public void setSteuerlichAbzugsfaehigerBeitrag(decimal value)
        {
            decimal tempSteuerlichAbzugsfaehigerBeitrag = this.steuerlichAbzugsfaehigerBeitrag;
            this.steuerlichAbzugsfaehigerBeitrag = value;
            this.doDataChangedEvent(tempSteuerlichAbzugsfaehigerBeitrag, this.steuerlichAbzugsfaehigerBeitrag);
        }

        /// <summary>
        /// Methode zum Abrufen der Eigenschaft SteuerlichAbzugsfaehigerBeitrag. (Geerbt von Common.Core.Basisklassen.AbstractQuestionObject)
        /// </summary> 
        /// <returns> Der SteuerlichAbzugsfaehigerBeitrag.</returns>
        public decimal getSteuerlichAbzugsfaehigerBeitrag()
        {
            return this.steuerlichAbzugsfaehigerBeitrag;
        }

        /// <summary>
        /// Sets the versicherungsSituation for one person.
        /// If the status changes, the contributions for the private Zusatzversicherung are reset.
        /// </summary>
        /// <param name="value">Versicherungssituation</param>
        public void setStatusVersicherungsSituation(VersicherungsSituation value)
        {
            // The old situation must be read before the setter runs, otherwise the comparison
            // below could never detect a change.
            VersicherungsSituation oldValue = this.getVersicherungsSituation();
            this.setVersicherungsSituation(value);

            // Only a real change clears the supplementary contributions; setting the same
            // situation again keeps the entered values. Each reset raises its own change event.
            if (oldValue != value)
            {
                this.setBeitragPrivateZusatzversicherung(0.0m);
                this.setBeitragPrivateZusatzversicherungKinder(0.0m);
            }
        }

        /// <summary>
        /// Internal accessor without change event; this flag is not copied by CopyDataTo.
        /// </summary>
        internal bool getUseKVAktuelleSituationFuerAGZuschuss()
        {
            return this.useKVAktuelleSituationFuerAGZuschuss;
        }

        internal void setUseKVAktuelleSituationFuerAGZuschuss(bool p)
        {
            this.useKVAktuelleSituationFuerAGZuschuss = p;
        }

        /// <summary>
        /// Copies the data from this instance to a target.
        /// </summary>
        /// <param name="copy">The target instance for the copy-process.</param>
        public void CopyDataTo(KVNRDaten copy)
        {
            // Every value is copied through the notifying setters, so the target raises one change
            // event per property. The Kunde and the AG-Zuschuss flag are not copied.
            copy.setVorgabeSteuerlichAbzugsfaehigerBeitragInProzent(this.vorgabeSteuerlichAbzugsfaehigerBeitragInProzent);
            copy.setVersicherungsSituation(this.versicherungsSituation);
            copy.setTarifbezeichnung(this.tarifbezeichnung);
            copy.setBeitragGKV(this.beitragGKV);
            copy.setZusatzBeitragGKV(this.zusatzBeitragGKV);
            copy.setAnspruchKrankentageGeld(this.anspruchKrankentageGeld);
            copy.setBeitragPrivateZusatzversicherung(this.beitragPrivateZusatzversicherung);
            copy.setBeitragPrivateZusatzversicherungKinder(this.beitragPrivateZusatzversicherungKinder);
            copy.setBeitragPrivateKV(this.beitragPrivateKV);
            copy.setBeitragPrivatePV(this.beitragPrivatePV);
            copy.setBeitragsentlastungstarif(this.beitragsentlastungstarif);
            copy.setBeitragTagegelder(this.beitragTagegelder);
            copy.setBeitragPflegezusatzversicherung(this.beitragPflegezusatzversicherung);
            copy.setBeitragPrivateKVKinder(this.beitragPrivateKVKinder);
            copy.setBeitragPrivatePVKinder(this.beitragPrivatePVKinder);
            copy.setSteuerlichAbzugsfaehigerSatz(this.steuerlichAbzugsfaehigerSatz);
            copy.setSteuerlichAbzugsfaehigerBeitrag(this.steuerlichAbzugsfaehigerBeitrag);
        }

        /// <summary>
        /// Nothing to recompute here; the owning PersonenDatenKVNR triggers the calculation in its
        /// own cleanUp.
        /// </summary>
        protected override void cleanUp()
        {
            // Not needed right now
        }

        #endregion

		#region Properties

		/// <summary>
        /// Gets and sets the versicherungsSituation for a family member.
        /// </summary>
        public VersicherungsSituation VersicherungsSituation
        {
            get { return this.getVersicherungsSituation(); }
            set { this.setVersicherungsSituation(value); }
        }

        /// <summary>
        /// Gets and sets the Tarifbezeichnung for the comparison
        /// </summary>
        public string Tarifbezeichnung
        {
            get { return this.getTarifbezeichnung(); }
            set { this.setTarifbezeichnung(value); }
        }

        /// <summary>
        /// Gets and sets the beitragGKV for a family member.
        /// </summary>
        public decimal BeitragGKV
        {
            get { return this.getBeitragGKV(); }
            set { this.setBeitragGKV(value); }
        }

        /// <summary>
        ///  Methode zum Abrufen der Eigenschaft ZusatzBeitragGKV.
        /// </summary> 
        /// <returns> Der Zusatzbeitrag GKV</returns>
        public decimal ZusatzBeitragGKV
        {
            get { return this.getZusatzBeitragGKV(); }
            set { this.setZusatzBeitragGKV(value); }
        }

        /// <summary>
        ///  Hat die Person Anspruch auf Krankentagegeld
        /// </summary>
        public bool AnspruchKrankentageGeld
        {
            get { return this.isAnspruchKrankentageGeld(); }
            set { this.setAnspruchKrankentageGeld(value); }
        }

        /// <summary>
        ///  Komplementärbeitrag für den Beitragszuschuss des Arbeitgebers beim KV-pflichtversicherten Angestellten.
        /// </summary>
        /// <remarks>zusätzlicher Beitragsanteil bei GKV mit Zusatzversicherung</remarks>
        public decimal BeitragPrivateZusatzversicherung
        {
            get { return this.getBeitragPrivateZusatzversicherung(); }
            set { this.setBeitragPrivateZusatzversicherung(value); }
        }

        /// <summary>
        ///  Komplementärbeitrag für den Beitragszuschuss des Arbeitgebers beim KV-pflichtversicherten Angestellten.
        /// </summary>
        /// <remarks>zusätzlicher Beitragsanteil bei GKV mit Zusatzversicherung</remarks>
        public decimal BeitragPrivateZusatzversicherungKinder
        {
            get { return this.getBeitragPrivateZusatzversicherungKinder(); }
            set { this.setBeitragPrivateZusatzversicherungKinder(value); }
        }

        /// <summary>
        /// PKV-Beitrag
        /// </summary>
        public decimal BeitragPrivateKV
        {
            get { return this.getBeitragPrivateKV(); }
            set { this.setBeitragPrivateKV(value); }
        }

        /// <summary>
        /// PPV-Beitrag
        /// </summary>
        public decimal BeitragPrivatePV
        {
            get { return this.getBeitragPrivatePV(); }
            set { this.setBeitragPrivatePV(value); }
        }

        /// <summary>
        /// Zeitraum/Kosten für Krankheitsleistungen reduzieren sich um
        /// </summary>
        public decimal Beitragsentlastungstarif
        {
            get { return this.getBeitragsentlastungstarif(); }
            set { this.setBeitragsentlastungstarif(value); }
        }

        /// <summary>
        /// TK-Monatsbeitrag
        /// </summary>
        public decimal BeitragTagegelder
        {
            get { return this.getBeitragTagegelder(); }
            set { this.setBeitragTagegelder(value); }
        }

        /// <summary>
        ///  Beitrag zur privaten Pflegezusatzversicherung gem.§11 Absatz bzw. §55 Absatz 5 SGB XI
        /// </summary>
        public decimal BeitragPflegezusatzversicherung
        {
            get { return this.getBeitragPflegezusatzversicherung(); }
            set { this.setBeitragPflegezusatzversicherung(value); }
        }

        /// <summary>
        ///  PKV-Beitrag der Kinder
        /// </summary>
        public decimal BeitragPrivateKVKinder
        {
            get { return this.getBeitragPrivateKVKinder(); }
            set { this.setBeitragPrivateKVKinder(value); }
        }

        /// <summary>
        ///  PPV-Beitrag der Kinder
        /// </summary>
        public decimal BeitragPrivatePVKinder
        {
            get { return this.getBeitragPrivatePVKinder(); }
            set { this.setBeitragPrivatePVKinder(value); }
        }

        /// <summary>
        /// Gibt an, ob der steuerlich abzugsfähige Beitrag in % vorgegeben wird
        /// </summary>
        public bool VorgabeSteuerlichAbzugsfaehigerBeitragInProzent
        {
            get { return this.isVorgabeSteuerlichAbzugsfaehigerBeitragInProzent(); }
            set { this.setVorgabeSteuerlichAbzugsfaehigerBeitragInProzent(value); }
        }

        /// <summary>
        /// Vorgegebener steuerlich abzugsfähiger Beitrag in % für Privatkassanten
        /// </summary>
        public decimal SteuerlichAbzugsfaehigerSatz
        {
            get { return this.getSteuerlichAbzugsfaehigerSatz(); }
            set { this.setSteuerlichAbzugsfaehigerSatz(value); }
        }

        /// <summary>
        /// Der steuerlich minderungsfähige Eigenanteil des Eigenanteils des Kunden je Monate in €
        /// </summary>
        public decimal SteuerlichAbzugsfaehigerBeitrag
        {
            get { return this.getSteuerlichAbzugsfaehigerBeitrag(); }
            set { this.setSteuerlichAbzugsfaehigerBeitrag(value); }
        }

        #endregion

        /// <summary>
        ///  set some member variables to zero
        /// </summary>
        public void resetKinderdaten()
        {
            // The fields are written directly, so resetting the children's contributions raises no
            // change event and does not mark the data dirty.
            this.beitragPrivateZusatzversicherungKinder = 0m;
            this.beitragPrivateKVKinder = 0m;
            this.beitragPrivatePVKinder = 0m;
        }

        /// <summary>
        /// Clones this object.
        /// </summary>
        /// <returns>The cloned object.</returns>
        public object Clone()
        {
            // Returns the result of ObjectUtilsJN.shallowCopy on this instance, not a copy made
            // field by field through the setters.
            return ObjectUtilsJN.shallowCopy(this);
        }

    }
}
