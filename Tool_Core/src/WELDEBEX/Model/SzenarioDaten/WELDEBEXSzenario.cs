/*
 * Models a prepayment (Vorauszahlung) scenario on top of the KVNR scenario. It keeps a WELDEBEX
 * person record for the insured person and, while the customer is married, one for the spouse, and
 * from the KVNR situation data it derives the yearly discount, the lump-sum prepayment, the tax
 * saving and the return on that prepayment. Nearly every calculation goes through
 * getOutputKVNRService. That method rebuilds the prepayment and follow-up situation entries with
 * CloneKVNRData, writes contribution sums for the requested Situation into the customer's
 * Sozialversicherungsdaten and switches the selected situation, so each call changes shared
 * customer and KVNR state. getSteuerersparnis evaluates several situations and years in sequence
 * and stores the resulting return for getRenditeDurchVorauszahlung. Change handlers on the person
 * records and the global settings are attached in addEvents and initKundePA and detached in
 * removeEvents, initKundePA and deinitSzenario.
 */
namespace Tool_Core.WELDEBEX.Model.SzenarioDaten
{
    using System;
    using Common_Base.Delegates;
    using Common_Base_Calc.Types.Enums;
    using Common_Core.Model.Einstellungen;
    using Common_Base.Application;
    using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
    using Common_Base_Calc.Types.Personendaten;
    using Common_Base_Calc.Types.Personendaten.Interfaces;
    using ZaldeNor.Calc_Financial;
    using Tool_Core.KVNR.Model.SzenarioDaten;
    using Tool_Core.KVNR.Service;
    using Tool_Core.KVNR.Service.Output;
    using Tool_Core.KVNR.Types.Enums;
    using Tool_Core.KVNR.Service.Input;
    using EvraRia.Util;
    using Tool_Core.KVNR.Service.Input.Sozialversicherung;
    using Tool_Core.WELDEBEX.Service;

    /// <summary>
    /// Serializable, so the discount settings, the stored return and both person records are
    /// carried in the serialized scenario state.
    /// </summary>
    [Serializable]
    public class WELDEBEXSzenario:KVNRSzenario
    {
        /// <summary>
        /// Discount as a fraction, not a percentage: 0.03 means 3 %. It is used as a multiplier in
        /// getRabattJahr and as the factor 1 - 0.03 = 0.97 in CloneKVNRData.
        /// </summary>
        private decimal rabattInProzent = 0.03m;
        /// <summary>
        /// These flags select which PKV contribution components receive the discount, both in
        /// getRabattJahr and in CloneKVNRData. By default KV, daily benefits and the
        /// Beitragsentlastungstarif are included and private PV is not.
        /// </summary>
        private bool rabattForPrivateKv = true;

        private bool rabattForTagegelder = true;

        private bool rabattForBeitragsentlastungstarif = true;

        private bool rabattForPrivatePv = false;

        /// <summary>
        /// Written only by getSteuerersparnis, so it stays 0 until that method has run at least
        /// once.
        /// </summary>
        private decimal renditeDurchVorauszahlung;

        /// <summary>
        /// Created in initSzenario and expected to be non-null for the scenario's lifetime, because
        /// several methods dereference it without a check.
        /// </summary>
        private PersonendatenWELDEBEX personenDatenWELDEBEX_VI;

        /// <summary>
        /// Exists only while the customer is married. initKundePA creates or drops it, and it is
        /// null otherwise.
        /// </summary>
        private PersonendatenWELDEBEX personenDatenWELDEBEX_PA;


        /// <summary>
        /// Creates the insured person's record before the base initialisation runs. addEvents and
        /// initKunde dereference that record without a null check.
        /// </summary>
        protected override void initSzenario()
        {
            this.initPersonenDatenWELDEBEX(VIPA.VERSICHERTE_PERSON);

            base.initSzenario();
        }
        public override void deinitSzenario()
        {
            // The spouse record is null for unmarried customers, so it is only deregistered and
            // cleared when present.
            if (this.personenDatenWELDEBEX_PA != null)
            {
                this.personenDatenWELDEBEX_PA.deregisterDataChangedEvent(new DataChanged(this.doDataChangedEvent));
                this.personenDatenWELDEBEX_PA = null;
            }

            // The insured person's record is assumed to exist here. Clearing both records after
            // deregistering lets a later initSzenario build fresh ones.
            this.personenDatenWELDEBEX_VI.deregisterDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            this.personenDatenWELDEBEX_VI = null;

            base.deinitSzenario();
        }

        /// <summary>
        /// Attaches the customer to the insured person's record and marks the other provisions as
        /// manually given, matching the sums that getOutputKVNRService later writes into the same
        /// Sozialversicherungsdaten.
        /// </summary>
        public override void initKunde()
        {
            this.personenDatenWELDEBEX_VI.setKunde(this.getKunde());
            this.getKunde().getInteressent().getSozialversicherungsdaten().setBeitragSonstigeVorsorgeaufwendungenManuell(true);
            
            base.initKunde();
        }
        /// <summary>
        /// Keeps the spouse record in line with the marital status after the base class has updated
        /// the partner data.
        /// </summary>
        protected override void initKundePA()
        {
            
            //Ehegatten dazu, Koop-Partner auf keinen Fall
            base.initKundePA();

            //Löschen
            if (!this.getKunde().isVerheiratet())
            {
                // Unmarried: the spouse record is detached from the change handler and discarded,
                // so no calculation reads a stale partner.
                if (this.personenDatenWELDEBEX_PA != null)
                {
                    this.personenDatenWELDEBEX_PA.deregisterDataChangedEvent(new DataChanged(this.doDataChangedEvent));
                    this.personenDatenWELDEBEX_PA = null;
                }
            }
            else
            {
                //Neu anlegen
                if (this.personenDatenWELDEBEX_PA == null)
                {
                    // First time married: the record is created, registered, given the customer,
                    // and the spouse's other provisions are marked as manual, just as initKunde
                    // does for the insured person.
                    this.initPersonenDatenWELDEBEX(VIPA.PA);
                    this.personenDatenWELDEBEX_PA.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
                    this.personenDatenWELDEBEX_PA.setKunde(this.getKunde());
                    this.getKunde().getEhegatte().getSozialversicherungsdaten().setBeitragSonstigeVorsorgeaufwendungenManuell(true);
                }
                else
                {
                    // A record that exists but has lost its customer is re-attached and
                    // re-registered. A record that still has a customer is left untouched, which
                    // avoids registering the handler twice.
                    if (this.personenDatenWELDEBEX_PA.getKunde() == null)
                    {
                        this.personenDatenWELDEBEX_PA.setKunde(this.getKunde());
                        this.personenDatenWELDEBEX_PA.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
                    }
                }
            }
        }
        /// <summary>
        /// Builds a record for one person role and stores it through setPersonendatenWELDEBEX,
        /// which picks the field from the record's own VIPA.
        /// </summary>
        private void initPersonenDatenWELDEBEX(VIPA vipa)
        {
            PersonendatenWELDEBEX pWELDEBEX = new PersonendatenWELDEBEX();
            pWELDEBEX.setVIPA(vipa);
            pWELDEBEX.init();
            this.setPersonendatenWELDEBEX(pWELDEBEX);
        }

        /// <summary>
        /// Registers only the insured person's record and the global settings. The spouse record is
        /// registered in initKundePA when it is created.
        /// </summary>
        public override void addEvents()
        {
            base.addEvents();
            this.personenDatenWELDEBEX_VI.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));


            AllgemeingueltigeEinstellungen.registerDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }
        /// <summary>
        /// Mirrors addEvents and also detaches the spouse record, since that record may have been
        /// registered in initKundePA.
        /// </summary>
        public override void removeEvents()
        {
            base.removeEvents();
            this.personenDatenWELDEBEX_VI.deregisterDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            if (this.personenDatenWELDEBEX_PA != null)
            {
                this.personenDatenWELDEBEX_PA.deregisterDataChangedEvent(new DataChanged(this.doDataChangedEvent));
            }
            AllgemeingueltigeEinstellungen.deregisterDataChangedEvent(new DataChanged(this.doDataChangedEvent));
        }
        public override void Kunde_DataChangedEvent()
        {
            base.Kunde_DataChangedEvent();
        }

        /// <summary>
        /// Supplies the WELDEBEX-specific service in place of the base KVNR service.
        /// </summary>
        protected override KVNRService getKVNRService()
        {
            return new WELDEBEXService();
        }

        /// <summary>
        /// Returns null for VIPA.PA while the customer is unmarried. Any other role throws
        /// NotImplementedException.
        /// </summary>
        public PersonendatenWELDEBEX getPersonendatenWELDEBEX(VIPA vipa)
        {
            if (vipa == VIPA.VERSICHERTE_PERSON)
                return this.personenDatenWELDEBEX_VI;
            else if (vipa == VIPA.PA)
                return this.personenDatenWELDEBEX_PA;
            else
                throw new NotImplementedException();
        }

        /// <summary>
        /// Routes the record by its own VIPA. A record with any other role is silently not stored.
        /// </summary>
        public void setPersonendatenWELDEBEX(PersonendatenWELDEBEX value)
        {
            if (value.getVIPA() == VIPA.VERSICHERTE_PERSON)
                this.personenDatenWELDEBEX_VI = value;
            else if (value.getVIPA() == VIPA.PA)
                this.personenDatenWELDEBEX_PA = value;

        }

        /// <summary>
        /// Die Rendite durch die Vorauszahlung
        /// </summary>
        /// <returns></returns>
        public decimal getRenditeDurchVorauszahlung()
        {
            return this.renditeDurchVorauszahlung;
        }

        /// <summary>
        /// Sets the unemployment (AV) employee contribution on the person's WELDEBEX record as a
        /// side effect, then returns the yearly sum of that record's other provisions.
        /// </summary>
        public decimal getSummeSonstigeVorsorgeaufwendungen(VIPA vipa)
        {
            decimal summeVA = 0;
            PersonendatenWELDEBEX vdWELDEBEX = this.getPersonendatenWELDEBEX(vipa);

            //Für AV beiträge muss die KV Situation irgendeine sein
            var vdKVNR = this.getPersonendatenKVNR(vipa);

            // Entry 0 of the KVNR data stands in for every KV argument of the social-insurance
            // input below.
            var kvMitVorauszahlung = vdKVNR.getKVNRDaten().get(0);

            
            // The input uses the same KVNR entry in all four KV positions and assumes no children.
            InputSozialversicherungKVNR eingabedaten = new InputSozialversicherungKVNR(this.getKunde(), vipa, kvMitVorauszahlung, false, Kinderauswahl.OHNEKINDER, kvMitVorauszahlung, kvMitVorauszahlung, kvMitVorauszahlung);

            SozialversicherungServiceKVNR avBeitragService = new SozialversicherungServiceKVNR(eingabedaten, kvMitVorauszahlung);
            var beitragAN = avBeitragService.getOutputAV().getBeitragAN();
            // Only a positive employee contribution is stored. Zero or a negative value switches
            // the record to manual AV entry instead.
            if (beitragAN > 0)
            {
                vdWELDEBEX.setAV(beitragAN);
            }
            else
            {
                vdWELDEBEX.setAVManuell();
            }
            
            // With an empty list the sum stays 0. Each provision contributes its yearly amount.
            foreach (SonstigerVorsorgeaufwand va in vdWELDEBEX.getVorsorgeaufwendungenSonstige())
            {
                summeVA += va.getBeitragProJahr();
            }
            return summeVA;
        }

        /// <summary>
        /// Beitrag zur KV/PV in der Situation, wahlweise nur der Eigenanteil ohne Arbeitgeberanteil
        /// </summary>
        private decimal getBeitragKVPV(VIPA vipa, Situation situation, bool onlyEigenanteil)
        {
            // The same index selects both the KVNR entry and the output service, so the two lists
            // must line up by situation.
            int neuesJahr = SituationUtil.determineSituationIndex(situation);
            PersonenDatenKVNR pdVI = this.getPersonendatenKVNR(vipa);
            var vdVI = pdVI.getKVNRDaten().get(neuesJahr);
            IOutputKVNRService kvnrService_VI = null;

            kvnrService_VI = pdVI.getOutputKVNRServices()[neuesJahr];
            if (!onlyEigenanteil)
            {

                if (vdVI.getVersicherungsSituation() == VersicherungsSituation.PKV)
                    return kvnrService_VI.getPKV().getGesamtbeitrag_MitKinder();
                else
                    return kvnrService_VI.getGKV().getGesamtbeitrag_MitPrivaterZusatz();
            }
            else
            {
                if (vdVI.getVersicherungsSituation() == VersicherungsSituation.PKV)
                    return kvnrService_VI.getPKV().getGesamtbeitrag_MitKinder() - kvnrService_VI.getPKV().getArbeitgeberanteil();
                else
                    return kvnrService_VI.getGKV().getGesamtbeitrag_MitPrivaterZusatz() - kvnrService_VI.getGKV().getArbeitgeberanteil();
            }
        }

        /// <summary>
        /// die Steuerersparnis (unter Beachtung der vorhandenen Vorsorgeaufwendungen)
        /// Beachtet alle Steuerersparnisse, vom aktuellen Jahr bis zu den Jahren der Vorauszahlung
        /// </summary>
        /// <returns></returns>
        public decimal getSteuerersparnis()
        {
            // Two proposals are requested for each KVNR person before any output service is built.
            this.getPersonendatenKVNR(VIPA.VERSICHERTE_PERSON).setAnzahlVorschlaege(Vorschlag.TWO);
            if (this.getKunde().isVerheiratet())
            {
                this.getPersonendatenKVNR(VIPA.PA).setAnzahlVorschlaege(Vorschlag.TWO);
            }

            // Year of the calculation date. The current situations are evaluated for this year,
            // and the follow-up situation for the next year and the year after.
            int aktJahr = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();

            var kvService_AktuelleSi = this.getOutputKVNRService(Situation.AktuelleSituation);
            // The marginal rate of the current situation is applied to every difference below.
            decimal grenzsteuersatz = kvService_AktuelleSi.getGrenzsteuersatz();

            // Baseline: deductible other provisions in the current situation without prepayment,
            // for the calculation year.
            decimal abzugsfaehigeSonstigeAltersvorsorgeaufwendungenAktuelleSi =
                this.getAbzugsfaehigeSonstigeAltersvorsorgeaufwendungen2010(Situation.AktuelleSituation, aktJahr,kvService_AktuelleSi);



            var kvService_MitVorauszahlung = this.getOutputKVNRService(Situation.AktuelleSituationMitVorauszahlung);
            decimal abzugsfaehigeSonstigeAltersvorsorgeaufwendungenAktuelleSi_MitVorauszahlung =
                this.getAbzugsfaehigeSonstigeAltersvorsorgeaufwendungen2010(Situation.AktuelleSituationMitVorauszahlung, aktJahr, kvService_MitVorauszahlung);

            var kvService_FolgejahreOhneKV = this.getOutputKVNRService(Situation.FolgejahreOhneKV);
            // Extra deduction in the calculation year caused by the prepayment. For example, with
            // a baseline of 1900, 2800 with prepayment and a rate of 0.42, this gives 900 × 0.42 =
            // 378.
            decimal abzugsfaehigeFolgejahreaufwendungenSteuer = (abzugsfaehigeSonstigeAltersvorsorgeaufwendungenAktuelleSi_MitVorauszahlung - abzugsfaehigeSonstigeAltersvorsorgeaufwendungenAktuelleSi) * grenzsteuersatz;

            decimal abzugsfaehigeFolgejahreaufwendungenSteuerJahr1 = 0;
            decimal abzugsfaehigeFolgejahreaufwendungenSteuerJahr2 = 0;

            //Aktuelle Steuerersparnis in der Vorauszahlung
            if (this.getPersonendatenWELDEBEX(VIPA.VERSICHERTE_PERSON).isZahlungJahr1())
            {
                abzugsfaehigeFolgejahreaufwendungenSteuerJahr1 += (this.getAbzugsfaehigeSonstigeAltersvorsorgeaufwendungen2010(Situation.FolgejahreOhneKV, aktJahr + 1, kvService_FolgejahreOhneKV)
                                            - abzugsfaehigeSonstigeAltersvorsorgeaufwendungenAktuelleSi)
                                    * grenzsteuersatz;
            }
            //Zukünftige Steuerersparnis in der Vorauszahlung
            if (this.getPersonendatenWELDEBEX(VIPA.VERSICHERTE_PERSON).isZahlungJahr2())
            {
                abzugsfaehigeFolgejahreaufwendungenSteuerJahr2 += (this.getAbzugsfaehigeSonstigeAltersvorsorgeaufwendungen2010(Situation.FolgejahreOhneKV, aktJahr + 2, kvService_FolgejahreOhneKV)
                                                                -abzugsfaehigeSonstigeAltersvorsorgeaufwendungenAktuelleSi)
                                      * grenzsteuersatz;
            }
            // Sum of the three parts. With the numbers above and only year 1 set: 378 − 168 = 210.
            decimal steuerersparnis = abzugsfaehigeFolgejahreaufwendungenSteuer + abzugsfaehigeFolgejahreaufwendungenSteuerJahr1 + abzugsfaehigeFolgejahreaufwendungenSteuerJahr2;
            // The return is stored here as a side effect, so getRenditeDurchVorauszahlung only
            // reflects the most recent call.
            this.renditeDurchVorauszahlung = this.getRenditeVorauszahlung(steuerersparnis);
            return steuerersparnis;
        }

        /// <summary>
        /// Fetches the input again through getInputVorsorgeaufwendungen(situation), which reruns
        /// getOutputKVNRService for that situation and so rewrites the contribution sums first.
        /// setOnlyYear then restricts the input to one year before the 2010-rule deductible amount
        /// is read.
        /// </summary>
        private decimal getAbzugsfaehigeSonstigeAltersvorsorgeaufwendungen2010(Situation situation, int aktJahr, IOutputKVNRService kvnrService)
        {
            var inputVa = this.getInputVorsorgeaufwendungen(situation);
            inputVa.setOnlyYear(aktJahr);

            OutputVorsorgeaufwendungen outputVa = new OutputVorsorgeaufwendungen(inputVa);

            decimal abzugsfaehigeSonstigeAltersvorsorgeaufwendungenAktuelleSi2 = outputVa.getOutputVorsorgeaufwendungen2010().getAbzugsfaehigeSonstigeAltersvorsorgeaufwendungen2010();

            return abzugsfaehigeSonstigeAltersvorsorgeaufwendungenAktuelleSi2;
        }
        
        /// <summary>
        /// Yearly discount for one person, built from entry 0 of the KVNR data.
        /// </summary>
        public decimal getRabattJahr(VIPA vipa)
        {
            decimal rabattJahr = 0;
            // With no KVNR record for the person the discount is 0.
            if (this.getPersonendatenKVNR(vipa) != null)
            {
                KVNRDaten kvnrDaten = this.getPersonendatenKVNR(vipa).getKVNRDaten().get(0);
                // Only a PKV situation earns a discount. GKV returns 0.
                if (kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV)
                {
                    decimal beitrag = 0;
                    if (this.isRabattForPrivateKv())
                    {
                        beitrag += kvnrDaten.getBeitragPrivateKV() + kvnrDaten.getBeitragPrivateKVKinder();
                    }
                    if (this.isRabattForPrivatePv())
                    {
                        beitrag += kvnrDaten.getBeitragPrivatePV() + kvnrDaten.getBeitragPrivatePVKinder();
                    }
                    if(this.isRabattForTagegelder())
                    {
                        beitrag += kvnrDaten.getBeitragTagegelder();
                    }
                    if(this.isRabattForBeitragsentlastungstarif())
                    {
                        beitrag += kvnrDaten.getBeitragsentlastungstarif();
                    }
                    // For example, KV 4000 + daily benefits 300 + Beitragsentlastungstarif 200
                    // with PV excluded gives 4500 × 0.03 = 135.
                    rabattJahr = beitrag * this.rabattInProzent;
                }
            }
            return rabattJahr;
        }

        /// <summary>
        /// Maximale Einmalzahlung
        /// </summary>
        public decimal getEinmalzahlung(VIPA vipa)
        {
            KVNRDaten kvnrDaten = this.getPersonendatenKVNR(vipa).getKVNRDaten().get(0);
            if(kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV)
            {
                decimal beitrag = this.getPersonendatenKVNR(vipa).getGesamtbeitrag(0) * 12;
                decimal rabattJahr = this.getRabattJahr(vipa);
                decimal beitragMitRabatt = beitrag - rabattJahr;
                // For example, a total of 500 gives 6000. Less a discount of 135 that is 5865, and
                // over 2 years 11730.
                return beitragMitRabatt * this.getAnzahlJahreVorauszahlung(vipa);
            }
            return 0;
            
        }

        /// <summary>
        /// Discount over the whole prepayment period for the insured person plus the spouse.
        /// </summary>
        public decimal GetRabattGesamt()
        {
            return this.getSumRabatt(VIPA.VERSICHERTE_PERSON) + this.getSumRabatt(VIPA.PA);
        }

        /// <summary>
        /// Rabatt der gesamten Vorauszahlungsdauer
        /// </summary>
        private decimal getSumRabatt(VIPA vipa)
        {
            decimal beitragProJahr = this.getRabattJahr(vipa);
            if (beitragProJahr > 0)
            {
                beitragProJahr *= this.getAnzahlJahreVorauszahlung(vipa);
            }
            return beitragProJahr;
        }

        /// <summary>
        /// Counts the payment flags for the person, giving a result from 0 to 2.
        /// </summary>
        public int getAnzahlJahreVorauszahlung(VIPA vipa)
        {
            int anzahlJahre = 0;
            PersonenDatenKVNR vdKVNR = this.getPersonendatenKVNR(vipa);
            KVNRDaten kvDaten = vdKVNR.getKVNRDaten().get(0);

            // A married spouse outside PKV never counts, because then only the insured person
            // prepays.
            if ((vipa == VIPA.PA) && this.getKunde().isVerheiratet() && (kvDaten.getVersicherungsSituation() != VersicherungsSituation.PKV))
            {
                anzahlJahre = 0; //Ehefrau ist GKV, und dann ist nur Gatte zu berücksichtigen
            }
            else
            {
                //Zahlungsweise zwei Jahre bedeutet zwei Zahlungen
                anzahlJahre += this.getPersonendatenWELDEBEX(vipa).isZahlungJahr1() ? 1 : 0;
                // Each set flag adds one year. Setting both flags therefore means two payments.
                anzahlJahre += this.getPersonendatenWELDEBEX(vipa).isZahlungJahr2() ? 1 : 0;
            }
            return anzahlJahre;
        }

        /// <summary>
        /// Es werden in die 4-Fälle-Verwaltung immer die Attribute mit KV-Einmalzahlung eingegebene Daten kopiert
        /// Für Fall 3 wird alles überschrieben, wenn man das später mit Gleiche Tarifierungsdaten auch machen kann
        /// </summary>
        public void CloneKVNRData(VIPA vipa)
        {
            var anzahlSituationen = this.getPersonendatenKVNR(vipa).getKVNRDaten().size();

            // When fewer than 3 entries exist, entries are added from the current size up to index
            // 3. For example, 1 entry grows to 4, and 3 or more entries are left as they are.
            for (var i = anzahlSituationen; i <= 3 && anzahlSituationen < 3; i++)
            {
                this.getPersonendatenKVNR(vipa).getKVNRDaten().add(new KVNRDaten());
            }

            // The three situation entries are located through the situation-to-index mapping
            // rather than fixed positions.
            KVNRDaten folgejahreAktuelleSituation = this.getPersonendatenKVNR(vipa).getKVNRDaten().get(SituationUtil.determineSituationIndex(Situation.AktuelleSituation));
            KVNRDaten folgejahreVorauszahlung = this.getPersonendatenKVNR(vipa).getKVNRDaten().get(SituationUtil.determineSituationIndex(Situation.AktuelleSituationMitVorauszahlung));
            KVNRDaten folgejahreOhneKV = this.getPersonendatenKVNR(vipa).getKVNRDaten().get(SituationUtil.determineSituationIndex(Situation.FolgejahreOhneKV));


            // The prepayment entry starts as a full copy of the current entry. The contribution
            // fields are then overwritten below.
            folgejahreAktuelleSituation.CopyDataTo(folgejahreVorauszahlung); //Überschrieben später mit einmalbeiträgen

            folgejahreVorauszahlung.setUseKVAktuelleSituationFuerAGZuschuss(true);
            // Each factor is 1 − discount when its flag is set and 1 otherwise. With the defaults
            // KV becomes 0.97 and PV stays 1.
            decimal rabattForPrivateKv = this.rabattForPrivateKv ? 1-this.rabattInProzent : 1;
            decimal rabattForPrivatePV = this.rabattForPrivatePv ? 1 - this.rabattInProzent : 1;
            decimal rabattForTagegelder = this.rabattForTagegelder ? 1 - this.rabattInProzent : 1;
            decimal rabattForBeitragsentlastungstarif = this.rabattForBeitragsentlastungstarif ? 1 - this.rabattInProzent : 1;
            // Each component becomes the current amount plus the discounted amount for every
            // prepaid year. For example, KV 4000 over 2 years gives 4000 + 4000 × 0.97 × 2 =
            // 11760.
            folgejahreVorauszahlung.setBeitragPrivateKVOhneDataChange(folgejahreAktuelleSituation.getBeitragPrivateKV() + folgejahreAktuelleSituation.getBeitragPrivateKV() * rabattForPrivateKv * this.getAnzahlJahreVorauszahlung(vipa));
            folgejahreVorauszahlung.setBeitragPrivateKVKinderOhneDataChange(folgejahreAktuelleSituation.getBeitragPrivateKVKinder() + folgejahreAktuelleSituation.getBeitragPrivateKVKinder() * rabattForPrivateKv * this.getAnzahlJahreVorauszahlung(vipa));
            folgejahreVorauszahlung.setBeitragTagegelderOhneDatachnage(folgejahreAktuelleSituation.getBeitragTagegelder() + folgejahreAktuelleSituation.getBeitragTagegelder() * rabattForTagegelder * this.getAnzahlJahreVorauszahlung(vipa));
            folgejahreVorauszahlung.setBeitragsentlastungstarifOhneDataChange(folgejahreAktuelleSituation.getBeitragsentlastungstarif() + folgejahreAktuelleSituation.getBeitragsentlastungstarif() * rabattForBeitragsentlastungstarif * this.getAnzahlJahreVorauszahlung(vipa));
            folgejahreVorauszahlung.setBeitragPrivatePVOhneDataChange(folgejahreAktuelleSituation.getBeitragPrivatePV() + folgejahreAktuelleSituation.getBeitragPrivatePV() * rabattForPrivatePV * this.getAnzahlJahreVorauszahlung(vipa));
            folgejahreVorauszahlung.setBeitragPrivatePVKinder(folgejahreAktuelleSituation.getBeitragPrivatePVKinder() + folgejahreAktuelleSituation.getBeitragPrivatePVKinder() * rabattForPrivatePV * this.getAnzahlJahreVorauszahlung(vipa));

            // The follow-up entry also starts as a copy of the current entry. Whether its
            // contributions are cleared depends on the condition below.
            folgejahreAktuelleSituation.CopyDataTo(folgejahreOhneKV); //Wird in nächstem Schritt gelöscht!

            folgejahreOhneKV.setUseKVAktuelleSituationFuerAGZuschuss(true);

            bool istVerheiratet = this.getKunde().isVerheiratet();
            int anzahlJahreVorauszahlungVI = this.getAnzahlJahreVorauszahlung(VIPA.VERSICHERTE_PERSON);
            int anzahlJahreVorauszahlungPA = 0;
            // The spouse's years are only looked up for married customers and stay 0 otherwise.
            if (istVerheiratet)
                                anzahlJahreVorauszahlungPA = this.getAnzahlJahreVorauszahlung(VIPA.PA);

            // EHE: VI zahlt 1 PA zahlt 0 Jahre
            // EHE: VI und PA zahlen gleichlang
            // Nicht verheiratet: vi zahlt eine Einmalzahlung
            // Irgendwer zahlt mehr als einmal, also immer
            
            if ((istVerheiratet && vipa == VIPA.VERSICHERTE_PERSON && anzahlJahreVorauszahlungVI == 1 && anzahlJahreVorauszahlungPA == 0) || (istVerheiratet && anzahlJahreVorauszahlungVI == anzahlJahreVorauszahlungPA)
                || (!istVerheiratet && anzahlJahreVorauszahlungVI == 1) || this.getAnzahlJahreVorauszahlung(vipa) > 1)
            {
                // The follow-up entry becomes contribution-free when any of the listed cases
                // holds, or when this person prepays more than one year. Otherwise it keeps the
                // copied current contributions. For example, with a married couple where the
                // insured person prepays 2 years and the spouse 1, the call for the spouse matches
                // no case, so the spouse's entry keeps paying.
                decimal beitragsfrei = 0;
                folgejahreOhneKV.setBeitragPrivateKVOhneDataChange(beitragsfrei);
                folgejahreOhneKV.setBeitragPrivateKVKinderOhneDataChange(beitragsfrei);
                folgejahreOhneKV.setBeitragTagegelderOhneDatachnage(beitragsfrei);
                folgejahreOhneKV.setBeitragsentlastungstarifOhneDataChange(beitragsfrei);
                folgejahreOhneKV.setBeitragPrivatePVOhneDataChange(beitragsfrei);
                folgejahreOhneKV.setBeitragPrivatePVKinder(beitragsfrei);
            }
        }

        /// <summary>
        /// Calling this runs getOutputKVNRService for the current situation, with all of its state
        /// changes.
        /// </summary>
        public decimal getGrenzsteuersatzAktuelleSituation()
        {
            var szService = this.getOutputKVNRService(Situation.AktuelleSituation);
            return szService.getGrenzsteuersatz();
        }

        /// <summary>
        /// The returned input belongs to the service just prepared for this situation, so callers
        /// may modify it, as setOnlyYear does.
        /// </summary>
        public InputVorsorgeaufwendungen getInputVorsorgeaufwendungen(Situation situation)
        {
            var szService = this.getOutputKVNRService(situation);
            return szService.getInputVorsorgeaufwendungen();
        }

        /// <summary>
        /// Prepares the KVNR state for one situation and returns the output service holding its tax
        /// input. It regenerates the situation entries, writes the provision sums for both persons
        /// and selects the situation before reading the service.
        /// </summary>
        private IOutputKVNRService getOutputKVNRService(Situation situation)
        {
            Situation situationFuerSozialversicherungsService = situation;
            
            // The derived situation entries are refreshed first, so later reads use the current
            // contributions and discount settings.
            this.CloneKVNRData(VIPA.VERSICHERTE_PERSON);

            if (this.getKunde().isVerheiratet())
            {
                this.CloneKVNRData(VIPA.PA);
            }

            //BeitragsSumme wird manuell angegeben, also Beitrag VorsorgeAufwendungenSumme wird gerechnet und mit der Summe der Sonst. VA ergänzt
            //, geht also nur wenn die Beiträge in den Sessions stehen bevor es überhaupt losgeht
            //dazu muss die va summme hier wieder auf true gesetzt werden.
            var vaInteressent = this.getKunde().getInteressent().getSozialversicherungsdaten();
            // The manual flag is set again on every call, so the sums written below are used even
            // if the flag was reset elsewhere.
            vaInteressent.setBeitragSonstigeVorsorgeaufwendungenManuell(true);
            ISozialversicherungsdaten vaEhegatte = null;
            if (this.getKunde().isVerheiratet())
            {
                vaEhegatte = this.getKunde().getEhegatte().getSozialversicherungsdaten();
                vaEhegatte.setBeitragSonstigeVorsorgeaufwendungenManuell(true);
            }


            // Both sums start from the other provisions. That call also stores each person's AV
            // contribution.
            decimal beitragInteressent = 0;
            decimal beitragPartner = 0;


            //Summe sonstige Vorsorgeaufwendungen
            beitragInteressent += this.getSummeSonstigeVorsorgeaufwendungen(VIPA.VERSICHERTE_PERSON);
            if (this.getKunde().isVerheiratet())
            {
                beitragPartner += this.getSummeSonstigeVorsorgeaufwendungen(VIPA.PA);
                
            }

            // Current situation: each person's own KV/PV share of the current situation is added.
            if (situation == Situation.AktuelleSituation)
            {
                beitragInteressent += this.getBeitragKVPV(VIPA.VERSICHERTE_PERSON, Situation.AktuelleSituation, true);
                if (this.getKunde().isVerheiratet())
                {
                    beitragPartner += this.getBeitragKVPV(VIPA.PA, Situation.AktuelleSituation, true);
                }
            }
            else if (situation == Situation.AktuelleSituationMitVorauszahlung)
            {
                // Prepayment situation: the current own share plus the lump sum is added, so the
                // prepayment counts as a contribution in that year.
                beitragInteressent += this.getBeitragKVPV(VIPA.VERSICHERTE_PERSON, Situation.AktuelleSituation, true);
                beitragInteressent += this.getEinmalzahlung(VIPA.VERSICHERTE_PERSON);
                if (this.getKunde().isVerheiratet())
                {
                    beitragPartner += this.getBeitragKVPV(VIPA.PA, Situation.AktuelleSituation, true);
                    beitragPartner += this.getEinmalzahlung(VIPA.PA);
                }
            }
            else if(situation == Situation.FolgejahreOhneKV)
            {
                // Contribution-free follow-up years: the insured person gets no KV/PV share. The
                // spouse keeps the own share when outside PKV, or when in PKV without any prepaid
                // year.
                if (this.getKunde().isVerheiratet())
                {
                    PersonenDatenKVNR vdKVNR = this.getPersonendatenKVNR(VIPA.PA);
                    KVNRDaten situationAktuell = vdKVNR.getKVNRDaten().get(0);
                    if (situationAktuell.getVersicherungsSituation() == VersicherungsSituation.PKV)
                    {
                        if (this.getAnzahlJahreVorauszahlung(VIPA.PA) < 1)
                        {
                            beitragPartner += this.getBeitragKVPV(VIPA.PA, Situation.AktuelleSituation, true);
                        }
                    }
                    else
                    {
                        beitragPartner += this.getBeitragKVPV(VIPA.PA, Situation.AktuelleSituation, true);
                    }
                    
                    
                }
            }


            // The sums are written into the customer data that the KVNR services read.
            vaInteressent.setBeitragSonstigeVorsorgeaufwendungen(beitragInteressent);
            if (this.getKunde().isVerheiratet())
            {
                vaEhegatte.setBeitragSonstigeVorsorgeaufwendungen(beitragPartner);
            }

            PersonenDatenKVNR vdKVNR_VI = null;
            // When married, the selected situation is switched on the insured person's record, but
            // the service is taken from the spouse's KVNR data. The variable then holds the
            // spouse's record.
            if (this.getKunde().isVerheiratet())
            {
                if (situation == Situation.AktuelleSituation)
                {
                    this.getPersonendatenKVNR(VIPA.VERSICHERTE_PERSON).setAuswahlSituation(AuswahlSituation.AKTUELL);
                }
                else if (situation == Situation.AktuelleSituationMitVorauszahlung)
                {
                    this.getPersonendatenKVNR(VIPA.VERSICHERTE_PERSON).setAuswahlSituation(AuswahlSituation.VORSCHLAG1);
                }
                else if (situation == Situation.FolgejahreOhneKV)
                {
                    this.getPersonendatenKVNR(VIPA.VERSICHERTE_PERSON).setAuswahlSituation(AuswahlSituation.VORSCHLAG2);
                }
                vdKVNR_VI = this.getPersonendatenKVNR(VIPA.PA);
            }
            else
            {
                vdKVNR_VI = this.getPersonendatenKVNR(VIPA.VERSICHERTE_PERSON);
                vdKVNR_VI.setAuswahlSituation(AuswahlSituation.AKTUELL);
            }
            // The output service is picked by the index of the requested situation.
            IOutputKVNRService kvnrService_VI = vdKVNR_VI.getOutputKVNRServices()[SituationUtil.determineSituationIndex(situationFuerSozialversicherungsService)];

            InputVorsorgeaufwendungen inputVA = kvnrService_VI.getInputVorsorgeaufwendungen();

            // Existing basic pension amounts of both persons for the calculation year are added
            // together.
            decimal vorhandeneBasisrente = this.getKunde().getVersorgungssituation().getVorhandeneBasisrenteJahrI(Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), VIPA.VERSICHERTE_PERSON) +
                this.getKunde().getVersorgungssituation().getVorhandeneBasisrenteJahrI(Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), VIPA.PA);
            // When such a pension exists, the basic-pension savings in the input are replaced by
            // that fixed amount, with no one-off contribution and no increase.
            if (vorhandeneBasisrente > 0)
            {
                inputVA.getSparleistungBasisrente().setEinmalbeitrag(0);
                inputVA.getSparleistungBasisrente().setBetragswert(vorhandeneBasisrente);
                inputVA.getSparleistungBasisrente().setSteigerung(0);
            }
            return kvnrService_VI;
        }

        /// <summary>
        /// Compounds 0.0035 over the insured person's prepaid years and rounds to four places. For
        /// 2 years: 1.0035² − 1 = 0.00701225, which rounds to 0.0070. With 0 years the result is 0.
        /// </summary>
        public decimal getRenditeFestgeld()
        {
            return MathUtilsJN.round((decimal)Math.Pow((double)(1 + 0.0035m), this.getAnzahlJahreVorauszahlung(VIPA.VERSICHERTE_PERSON)) - 1, 4);
        }

        /// <summary>
        /// Rendite der Einmalzahlung über die gesamte Vorauszahlungsdauer (1 oder 2 Jahre):
        /// Beiträge des Interessenten und Ehepartners in den Vorauszahlungsjahren
        /// + Steuerersparnis im Verhältnis zur Einmalzahlung
        /// </summary>
        /// <param name="steuerersparnis"></param>
        /// <returns></returns>
        private decimal getRenditeVorauszahlung(decimal steuerersparnis)
        {
            decimal renditeJahr = 0;
            decimal einmalzahlung = this.getEinmalzahlung(VIPA.VERSICHERTE_PERSON);
            // Unlike the tax calculation, this uses the full contribution including the employer
            // share.
            decimal beitragnachSteuerAnzahlungJahr = this.getBeitragKVPV(VIPA.VERSICHERTE_PERSON, Situation.AktuelleSituation, false) * this.getAnzahlJahreVorauszahlung(VIPA.VERSICHERTE_PERSON);
            if(this.getKunde().isVerheiratet())
            {
                PersonenDatenKVNR vdKVNR = this.getPersonendatenKVNR(VIPA.PA);
                KVNRDaten situationAktuell = vdKVNR.getKVNRDaten().get(0);
                if(situationAktuell.getVersicherungsSituation() == VersicherungsSituation.PKV)
                {
                    // The spouse counts only when in PKV and prepaying at least one year. Then
                    // both the spouse's contributions and the spouse's lump sum are added.
                    if (this.getAnzahlJahreVorauszahlung(VIPA.PA) > 0) //Für Einmalzahlungen Ehegatte immer 0 Jahre
                    {
                        beitragnachSteuerAnzahlungJahr += this.getBeitragKVPV(VIPA.PA, Situation.AktuelleSituation, false) * this.getAnzahlJahreVorauszahlung(VIPA.PA);
                        einmalzahlung += this.getEinmalzahlung(VIPA.PA);
                    }
                }
            }
            // Without a lump sum the return stays 0.
            if (einmalzahlung > 0)
            {
                decimal summeAbsetzen = beitragnachSteuerAnzahlungJahr + steuerersparnis;
                // For example, contributions of 6000 × 2 = 12000 plus a tax saving of 210 against
                // a lump sum of 11730 give 12210 / 11730 − 1 ≈ 0.0409.
                renditeJahr = summeAbsetzen / einmalzahlung -1;
            }
            return renditeJahr;
        }
        /// <summary>
        /// Same inputs as getRenditeVorauszahlung, but the result is annualised.
        /// </summary>
        private decimal getRenditeVorauszahlung_NichtGanzSoAlt(decimal steuerersparnis)
        {
            decimal renditeJahr = 0;
            decimal einmalzahlung = this.getEinmalzahlung(VIPA.VERSICHERTE_PERSON);
            decimal beitragnachSteuerAnzahlungJahr = this.getBeitragKVPV(VIPA.VERSICHERTE_PERSON, Situation.AktuelleSituation, false) * this.getAnzahlJahreVorauszahlung(VIPA.VERSICHERTE_PERSON);
            if (this.getKunde().isVerheiratet())
            {
                PersonenDatenKVNR vdKVNR = this.getPersonendatenKVNR(VIPA.PA);
                KVNRDaten situationAktuell = vdKVNR.getKVNRDaten().get(0);
                if (situationAktuell.getVersicherungsSituation() == VersicherungsSituation.PKV)
                {
                    if (this.getAnzahlJahreVorauszahlung(VIPA.PA) > 0) //Für Einmalzahlungen Ehegatte immer 0 Jahre
                    {
                        beitragnachSteuerAnzahlungJahr += this.getBeitragKVPV(VIPA.PA, Situation.AktuelleSituation, false) * this.getAnzahlJahreVorauszahlung(VIPA.PA);
                        einmalzahlung += this.getEinmalzahlung(VIPA.PA);
                    }
                }
            }
            decimal summeAbsetzen = beitragnachSteuerAnzahlungJahr + steuerersparnis;
            // Takes the n-th root over the insured person's prepaid years. For example, a ratio of
            // 1.0409 over 2 years gives √1.0409 − 1 ≈ 0.0202.
            renditeJahr = Convert.ToDecimal((Math.Pow((double)(summeAbsetzen / einmalzahlung), 1d/this.getAnzahlJahreVorauszahlung(VIPA.VERSICHERTE_PERSON))) - 1);
            
            return renditeJahr;
        }
        /// <summary>
        /// Builds a monthly cash-flow series and computes its internal rate, then converts that
        /// rate to a yearly figure.
        /// </summary>
        private decimal getRenditeVorauszahlung_alt(decimal steuerersparnis)
        {
            decimal renditeMonat = 0;
            decimal beitragMonat = this.getBeitragKVPV(VIPA.VERSICHERTE_PERSON, Situation.AktuelleSituation, false) / 12;
            // The lump sum is spread per month of one prepaid year. For example, 11730 / 2 / 12 =
            // 488.75.
            decimal einmalzahlungMonat = this.getEinmalzahlung(VIPA.VERSICHERTE_PERSON) / this.getAnzahlJahreVorauszahlung(VIPA.VERSICHERTE_PERSON) / 12;
            // The series runs 24 months when the second-year flag is set and 12 months otherwise.
            int laenge1 = this.getPersonendatenWELDEBEX(VIPA.VERSICHERTE_PERSON).isZahlungJahr2() ? 24 : 12;
            decimal beitragMonat2 = 0;
            decimal einmalzahlungMonat2 = 0;
            int laenge2 = 0;
            bool hatTagesgeld = false;
            if(this.getKunde().isVerheiratet())
            {
                PersonenDatenKVNR vdKVNR = this.getPersonendatenKVNR(VIPA.PA);
                KVNRDaten situationAktuell = vdKVNR.getKVNRDaten().get(0);
                if(situationAktuell.getVersicherungsSituation() == VersicherungsSituation.PKV)
                {
                    // A spouse in PKV always adds monthly contributions. Lump-sum months are added
                    // only when the spouse prepays.
                    beitragMonat2 = this.getBeitragKVPV(VIPA.PA, Situation.AktuelleSituation, false) / 12;
                        if(this.getAnzahlJahreVorauszahlung(VIPA.PA) > 0)
                        {
                            einmalzahlungMonat2 = this.getEinmalzahlung(VIPA.PA) / this.getAnzahlJahreVorauszahlung(VIPA.PA) / 12;
                            laenge2 = this.getPersonendatenWELDEBEX(VIPA.PA).isZahlungJahr2() ? 24 : 12;
                        }
                        else
                        {
                            einmalzahlungMonat2 = 0;
                            laenge2 = 0;
                        }
                        hatTagesgeld = true;
                }
            }
            int laengeMax = Math.Max(laenge1, laenge2);
            // Index 0 holds the outflow, and indices 1 to the longest period hold monthly inflows.
            decimal[] renditeArray = new decimal[laengeMax + 1];
            // The outflow is negative: months × monthly lump sum, which restores the full lump
            // sum, for example −24 × 488.75 = −11730.
            decimal summeEinmalzahlung = laenge1 * einmalzahlungMonat * -1;
            if (hatTagesgeld)
            {
                summeEinmalzahlung += laenge2 * einmalzahlungMonat2 * -1;
            }
            renditeArray[0] = summeEinmalzahlung;
            // Each month receives the contributions of every person still within their period. The
            // tax saving is added once, in the last month.
            for (int i = 1; i < renditeArray.Length; i++) //skip index 0 von border
            {
                if(i <= laenge1+1)
                {
                    renditeArray[i] = beitragMonat;
                }
                if(i <= laenge2+1)
                {
                    renditeArray[i] += beitragMonat2;
                }
                if(i == renditeArray.Length-1)
                {
                    renditeArray[i] += steuerersparnis;
                }
            }
            
            // The internal rate of the series is taken per monthly period and compounded over 12
            // periods. For example, 0.003 gives 1.003¹² − 1 ≈ 0.0366.
            decimal renditeJahr = FinancialRechner.getInternerZinsfuss(renditeArray);
            renditeMonat = Convert.ToDecimal(Math.Pow(1 + Convert.ToDouble(renditeJahr), 12d) - 1);
            return renditeMonat;
        }

        
        public decimal getRabattInProzent()
        {
            return this.rabattInProzent;
        }
        /// <summary>
        /// Expects a fraction such as 0.03, not a percentage value.
        /// </summary>
        public void setRabattInProzent(decimal rabattInProzent)
        {
            this.rabattInProzent = rabattInProzent;
        }
       /// <summary>
       /// The setters change only the flags. Derived entries pick them up the next time
       /// CloneKVNRData runs.
       /// </summary>
       public void setRabattForPrivateKv(bool rabattForPrivateKv)
        {
            this.rabattForPrivateKv = rabattForPrivateKv;
        }
        public void setRabattForPrivatePv(bool rabattForPrivatePv)
        {
            this.rabattForPrivatePv = rabattForPrivatePv;
        }
        public void setRabattForTagegelder(bool rabattForTagegelder)
        {
            this.rabattForTagegelder = rabattForTagegelder;
        }
        public void setRabattForBeitragsentlastungstarif(bool rabattForBeitragsentlastungstarif)
        {
            this.rabattForBeitragsentlastungstarif = rabattForBeitragsentlastungstarif;
        }
        public bool isRabattForPrivateKv()
        {
            return this.rabattForPrivateKv;
        }
        public bool isRabattForPrivatePv()
        {
            return this.rabattForPrivatePv;
        }

        public bool isRabattForTagegelder() { return this.rabattForTagegelder; }
        public bool isRabattForBeitragsentlastungstarif() { return this.rabattForBeitragsentlastungstarif; }
    }
}
