/*
 * Builds and holds every social-insurance input for one person of a customer, for the year of the
 * application's calculation date. The constructor creates each input once with the same customer,
 * person, year and employer bAV amount, and the getters hand out these fixed instances; only the
 * gross salary changes later, via setSVBrutto. The couple PKV input includes the partner's private
 * data only when the customer is married and the partner's status is PKV.
 */
using ZaldeNor.Sozialversicherung.Input;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Kundendaten;
using Common_Core.Module;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.KVNR.Types.Enums;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base.Application;
using EvraRia.Util;
using Common_Base_Calc.Util;

namespace Tool_Core.KVNR.Service.Input.Sozialversicherung
{
    public class InputSozialversicherungKVNR : IInputSozialversicherung
    {
        private readonly Kunde kunde;
        private readonly ZaldeNor.Sozialversicherung.Input.IInputSVAllgemein inputSVAllgemein;
        private readonly ZaldeNor.Sozialversicherung.Input.IInputAV inputAV;
        private readonly ZaldeNor.Sozialversicherung.Input.IInputBasisKV inputBasisKV;
        private readonly ZaldeNor.Sozialversicherung.Input.IInputGKVPV inputGKV;
        private readonly ZaldeNor.Sozialversicherung.Input.IInputPKV inputPKV;
        private readonly ZaldeNor.Sozialversicherung.Input.IInputPKV inputPKV_MitPartner;
        private readonly ZaldeNor.Sozialversicherung.Input.IInputGKVPV inputPV;
        private readonly ZaldeNor.Sozialversicherung.Input.IInputRV inputRV;
        private readonly ZaldeNor.Sozialversicherung.Input.IInputUmlage inputUmlage;
        private readonly KVNRDaten kvnrDaten;
        private readonly VIPA vipa;
        private readonly int year;

        public InputSozialversicherungKVNR(Kunde kunde1, VIPA vipa1, KVNRDaten kvnrDatenVI, bool kinderoption,
            Kinderauswahl kinderauswahl, KVNRDaten kvnrDatenPA, KVNRDaten kvnrVIalt, KVNRDaten kvnrPAalt)
        {
            // Customer and person are stored first because the input constructors below read them
            // through getKunde and getVIPA.
            this.kunde = kunde1;
            this.vipa = vipa1;

            // The year comes from the calculation date, not from a parameter, so every input built
            // here shares it.
            this.year = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();

            this.kvnrDaten = kvnrDatenVI;

            // Employer bAV amount for this person; it is passed to every input except the basis KV
            // one.
            var bavBeitragUKDZ_AG = ModulBAV.getBAVBeitragUKDZ_AG(kunde, vipa, year);

            this.inputSVAllgemein = new InputSVAllgemein(getKunde(), getVIPA(), year, bavBeitragUKDZ_AG);
            this.inputAV = new InputAV(getKunde(), getVIPA(), year, bavBeitragUKDZ_AG);

            /*
             Aufgrund des dynamischen Beitragssatzes für Pflegeversicherung (PV 2017) wird die Berechnung
             von zwei auf drei Schritte erweitert. Zunächst wird der Beitragsatz für GKV (ohne Zusatzbeitrag)
             errechnet, anschließend der Beitragssatz für PV und auf dieser Grundlage schließlich der Beitragssatz
             für BUV im dritten Schritt.
             Deshalb muss in Schritt zwei der (dynamischer) BAV-Beitrag, den der Kunde bei Wechsel in PKV oder GKV 
             zahlt an alle Module gegeben werden.
             Deshalb existieren hier der bav-Zuginputparamter und der Umgang in den Modulen.
            */
            this.inputRV = new InputRV(getKunde(), getVIPA(), year, bavBeitragUKDZ_AG);

            // The PV and GKV inputs get the same KVNR data; they split the same monthly GKV amount
            // into care and health shares.
            this.inputPV = new InputPVKVNR(getKunde(), getVIPA(), year, kvnrDaten, kvnrDatenPA, bavBeitragUKDZ_AG);

            this.inputGKV = new InputGKVKVNR(getKunde(), getVIPA(), year, kvnrDaten, kvnrDatenPA, bavBeitragUKDZ_AG);

            // Single-person PKV input: the partner data and the partner's alternative data are
            // passed as null, so only the insured person's premiums count.
            this.inputPKV = new InputPKVKVNR(getKunde(), getVIPA(), year, kvnrDaten, null, kinderoption,
                kinderauswahl, bavBeitragUKDZ_AG, kvnrVIalt, null);

            // AG Zuschuss von Partner berücksichtigen
            if (getKunde().isVerheiratet())
            {
                // For a married customer, the partner's own bAV amount and a GKV input for the
                // inverted person decide, through its insurance status, whether partner premiums
                // join the couple PKV input.
                var bavBeitragUKDZ_AG_PA = ModulBAV.getBAVBeitragUKDZ_AG(kunde, CommonUtils.invert(getVIPA()), year);

                IInputGKVPV inputGKV_PA = new InputGKVKVNR(getKunde(), CommonUtils.invert(getVIPA()), year, kvnrDaten,
                    kvnrDatenPA, bavBeitragUKDZ_AG_PA);

                if (inputGKV_PA.getVersicherungsstatus() == VersicherungsstatusGKVPV.PKV)
                {
                    this.inputPKV_MitPartner = new InputPKVKVNR(getKunde(), getVIPA(), year, kvnrDaten, kvnrDatenPA,
                    kinderoption, kinderauswahl, bavBeitragUKDZ_AG, kvnrVIalt, kvnrPAalt);
                }
                else
                {
                    // A partner not in PKV gets the same setup as the single-person input.
                    this.inputPKV_MitPartner = new InputPKVKVNR(getKunde(), getVIPA(), year, kvnrDaten, null,
                    kinderoption, kinderauswahl, bavBeitragUKDZ_AG, kvnrVIalt, null);
                }
            }
            else
            {
                // Unmarried customers also get the single-person setup, so inputPKV_MitPartner is
                // assigned in every branch.
                this.inputPKV_MitPartner = new InputPKVKVNR(getKunde(), getVIPA(), year, kvnrDaten, null,
                    kinderoption, kinderauswahl, bavBeitragUKDZ_AG, kvnrVIalt, null);
            }

            this.inputBasisKV = new InputBasisKVKVNR(getKunde(), getVIPA(), year, kvnrDaten, kinderoption,
                kinderauswahl);

            this.inputUmlage = new InputUmlage(getKunde(), getVIPA(), year, bavBeitragUKDZ_AG);
        }

        public IInputSVAllgemein getInputSVAllgemein() => inputSVAllgemein;

        public IInputAV getInputAV() => inputAV;

        public IInputBasisKV getInputBasisKV() => inputBasisKV;

        public IInputGKVPV getInputGKV() => inputGKV;

        public IInputPKV getInputPKV() => inputPKV;

        public IInputPKV getInputPKV_MitPartner() => inputPKV_MitPartner;

        public IInputGKVPV getInputPV() => inputPV;

        public IInputRV getInputRV() => inputRV;

        public IInputUmlage getInputUmlage() => inputUmlage;

        public Kunde getKunde() => kunde;
     
        /// <summary>
        /// PKV only when the insured person's KVNR data says PKV; any other situation maps to GKV.
        /// </summary>
        public Krankenversicherung getStatusKrankenversicherung()
        {
            if (kvnrDaten.getVersicherungsSituation() == VersicherungsSituation.PKV)
            {
                return Krankenversicherung.PKV;
            }

            return Krankenversicherung.GKV;

        }

        public VIPA getVIPA() => vipa;
        public int getYear() => year;

        /// <summary>
        /// Forwards the gross amount to the general, AV, RV, GKV, PV, single-person PKV and Umlage
        /// inputs.
        /// </summary>
        public void setSVBrutto(decimal brutto)
        {
            inputSVAllgemein.setSVBrutto(brutto);
            inputAV.setSVBrutto(brutto);
            inputRV.setSVBrutto(brutto);
            inputGKV.setSVBrutto(brutto);
            inputPV.setSVBrutto(brutto);
            inputPKV.setSVBrutto(brutto);
            inputUmlage.setSVBrutto(brutto);
        }
    }
}
