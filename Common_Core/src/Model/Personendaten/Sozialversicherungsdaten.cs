/*
 * Holds a person's social insurance inputs as a serializable model object: pension scheme
 * contribution, health insurance status and KPV contributions, growth rates, deductible rate and
 * several flags. Each public property forwards to a get/set method pair, and most setters capture
 * the previous value, store the new one and pass both to doDataChangedEvent, so property writes
 * and method writes behave the same. A few setters apply rules: the pension scheme contribution
 * depends on the occupational group of the customer's person for this object's VIPA, and positive
 * private and statutory entered KPV contributions exclude each other. setBeitragKPVEingegeben and
 * getBeitragKPVEingegeben route one entered contribution to either field according to the health
 * insurance status. Both constructors need an application context that supplies a calculation
 * date.
 */
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen;
using Common_Core.Util;
using System;
using Common_Base_Calc.Types.Personendaten.Interfaces;

namespace Common_Core.Model.Personendaten
{
    /// <summary>
    /// Beachten Sie bitte, dass im Gegensatz zu  der Logik in  Calc hier ein Wechsel zu einer anderen Versicherung von Calc nicht automatisch durchgeführt wird
    /// (z.B.: Telistung eines Kunden von Begünstigter in GRV zu Selbstzahler in VWK).
    /// 
    /// beitragKPVGesetzlichEingegeben > 0     -> automatisch beitragKPVPrivatEingegeben = 0 (Änderung muss bei Anpassungen der Geschäftslogik in Calc beachtet werden.)
    /// beitragKPVPrivatEingegeben > 0         -> automatisch beitragKPVGesetzlichEingegeben = 0 (Änderung muss bei Anpassungen der Geschäftslogik in Calc beachtet werden.)
    /// </summary>
    [Serializable]
    public class Sozialversicherungsdaten : AbstractBaseObject, ISozialversicherungsdaten
    {
        /// <summary>
        /// Seeds zusatzBeitragGKV from the core parameters for the year of the application
        /// context's calculation date. The field is written directly, so no change event fires
        /// during construction.
        /// </summary>
        public Sozialversicherungsdaten()
        {
            zusatzBeitragGKV = KernparameterSV.getKernparameter(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()).getZusatzBeitragGKV();
        }

        /// <summary>
        /// Applies the same year-based zusatzBeitragGKV default and binds the object to a VIPA. For
        /// VIPA.VP, zuordnungKinderpraemie starts as true; for any other value it keeps its default
        /// false. All fields here are written directly, so no events fire.
        /// </summary>
        public Sozialversicherungsdaten(VIPA vipa)
        {
            zusatzBeitragGKV = KernparameterSV.getKernparameter(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()).getZusatzBeitragGKV();
            this.vipa = vipa;
            if (vipa == VIPA.VP)
            {
                zuordnungKinderpraemie = true;
            }
        }

        /// <summary>
        /// Once a customer is attached, this value is kept only for certain occupational groups;
        /// see setBeitragVersorgungswerk.
        /// </summary>
        private decimal beitragVersorgungswerk;

        public decimal BeitragVersorgungswerk
        {
            get { return this.getBeitragVersorgungswerk(); }
            set { this.setBeitragVersorgungswerk(value); }
        }

        /// <summary>
        /// Starts as the enum's default value. HALTER_PKV selects the private path in
        /// setBeitragKPVEingegeben and getBeitragKPVEingegeben.
        /// </summary>
        private Krankenversicherung statusKrankenversicherung;

        public Krankenversicherung StatusKrankenversicherung
        {
            get { return this.getStatusKrankenversicherung(); }
            set { this.setStatusKrankenversicherung(value); }
        }
        /// <summary>
        /// Any positive value here forces beitragKPVGesetzlichEingegeben to 0, and the reverse also
        /// holds.
        /// </summary>
        private decimal beitragKPVPrivatEingegeben;

        public decimal BeitragKPVPrivatEingegeben
        {
            get { return this.getBeitragKPVPrivatEingegeben(); }
            set { this.setBeitragKPVPrivatEingegeben(value); }
        }

        private decimal steigerungPrivateKrankenPflegeVersicherung;

        public decimal SteigerungPrivateKrankenPflegeVersicherung
        {
            get { return this.getSteigerungPrivateKrankenPflegeVersicherung(); }
            set { this.setSteigerungPrivateKrankenPflegeVersicherung(value); }
        }

        private decimal beitragKPVGesetzlichEingegeben;

        public decimal BeitragKPVGesetzlichEingegeben
        {
            get { return this.getBeitragKPVGesetzlichEingegeben(); }
            set { this.setBeitragKPVGesetzlichEingegeben(value); }
        }

        private decimal steigerungGesetzlicheRente;

        public decimal SteigerungGesetzlicheRente
        {
            get { return this.getSteigerungGesetzlicheRente(); }
            set { this.setSteigerungGesetzlicheRente(value); }
        }

        private bool kuerzungHoechstbetragBasisrenteGGF;

        public bool KuerzungHoechstbetragBasisrenteGGF
        {
            get { return this.isKuerzungHoechstbetragBasisrenteGGF(); }
            set { this.setKuerzungHoechstbetragBasisrenteGGF(value); }
        }

        private decimal beitragPrivateKrankenPflegeVersicherungKrankentagegeld;

        public decimal BeitragPrivateKrankenPflegeVersicherungKrankentagegeld
        {
            get { return this.getBeitragPrivateKrankenPflegeVersicherungKrankentagegeld(); }
            set { this.setBeitragPrivateKrankenPflegeVersicherungKrankentagegeld(value); }
        }

        private decimal beitragPrivateKrankenPflegeVersicherungKinderPraemie;

        public decimal BeitragPrivateKrankenPflegeVersicherungKinderPraemie
        {
            get { return this.getBeitragPrivateKrankenPflegeVersicherungKinderPraemie(); }
            set { this.setBeitragPrivateKrankenPflegeVersicherungKinderPraemie(value); }
        }

        /// <summary>
        /// Defaults to true, so new instances keep this flag set unless a caller clears it.
        /// </summary>
        private bool beruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter = true;

        public bool BeruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter
        {
            get { return this.isBeruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter(); }
            set { this.setBeruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter(value); }
        }

        /// <summary>
        /// Both flags default to true and are exposed only through the properties and is/set
        /// methods further down.
        /// </summary>
        private bool anspruecheGesetzlicheAltersrente = true;
        private bool erfuellungVorversicherungszeit = true;

        private bool anpruchKrankentagegeld = true;

        public bool AnpruchKrankentagegeld
        {
            get { return this.isAnpruchKrankentagegeld(); }
            set { this.setAnpruchKrankentagegeld(value); }
        }

        private decimal beitragPrivateKrankenVersicherung;

        public decimal BeitragPrivateKrankenVersicherung
        {
            get { return this.getBeitragPrivateKrankenVersicherung(); }
            set { this.setBeitragPrivateKrankenVersicherung(value); }
        }

        private decimal beitragPrivatePflegeVersicherung;

        public decimal BeitragPrivatePflegeVersicherung
        {
            get { return this.getBeitragPrivatePflegeVersicherung(); }
            set { this.setBeitragPrivatePflegeVersicherung(value); }
        }

        private VorgabeKomfortleistung vorgabeKomfortleistung;

        public VorgabeKomfortleistung VorgabeKomfortleistung
        {
            get { return this.getVorgabeKomfortleistung(); }
            set { this.setVorgabeKomfortleistung(value); }
        }

        private decimal beitragPrivateKrankenPflegeVersicherungAbsetzbar;

        public decimal BeitragPrivateKrankenPflegeVersicherungAbsetzbar
        {
            get { return this.getBeitragPrivateKrankenPflegeVersicherungAbsetzbar(); }
            set { this.setBeitragPrivateKrankenPflegeVersicherungAbsetzbar(value); }
        }

        /// <summary>
        /// Default rate is 0.8. setSatzAbsetzbarerKVPVBeitragOhneChange can overwrite it without an
        /// event.
        /// </summary>
        private decimal satzAbsetzbarerKVPVBeitrag = 0.8m;

        /// <summary>
        /// Both constructors seed this from KernparameterSV for the calculation year, and it keeps
        /// that value until a setter overwrites it.
        /// </summary>
        private decimal zusatzBeitragGKV;

        public decimal ZusatzBeitragGKV
        {
            get { return this.getZusatzBeitragGKV(); }
            set { this.setZusatzBeitragGKV(value); }
        }

        /// <summary>
        /// Nullable and null until setBerufsgruppe is called. setBeitragVersorgungswerk does not
        /// read this field; it takes the group from the customer's person instead.
        /// </summary>
        private Berufsgruppe? berufsgruppe;

        /// <summary>
        /// The flag and the amount are stored independently, so setting one leaves the other
        /// unchanged.
        /// </summary>
        private bool beitragSonstigeVorsorgeaufwendungenManuell;

        private decimal beitragSonstigeVorsorgeaufwendungen;

        /// <summary>
        /// Selects which person of the customer the lookups in setBeitragVersorgungswerk and in the
        /// isGesetzlicheKVEditierbar calls refer to. It is set by the second constructor or by
        /// setVIPA.
        /// </summary>
        private VIPA vipa;

        public VIPA VIPA
        {
            get { return this.getVIPA(); }
            set { this.setVIPA(value); }
        }

        public decimal SatzAbsetzbarerKVPVBeitrag
        {
            get { return this.getSatzAbsetzbarerKVPVBeitrag(); }
            set { this.setSatzAbsetzbarerKVPVBeitrag(value); }
        }

        public bool BeitragSonstigeVorsorgeaufwendungenManuell
        {
            get { return this.isBeitragSonstigeVorsorgeaufwendungenManuell(); }
            set { this.setBeitragSonstigeVorsorgeaufwendungenManuell(value); }
        }

        public decimal BeitragSonstigeVorsorgeaufwendungen
        {
            get { return this.getBeitragSonstigeVorsorgeaufwendungen(); }
            set { this.setBeitragSonstigeVorsorgeaufwendungen(value); }
        }

        private bool zuordnungKinderpraemie;

        public bool ZuordnungKinderpraemie
        {
            get { return this.isZuordnungKinderpraemie(); }
            set { this.setZuordnungKinderpraemie(value); }
        }

        public bool AnspruecheGesetzlicheAltersrente
        {
            get { return this.isAnspruecheGesetzlicheAltersrente(); }
            set { this.setAnspruecheGesetzlicheAltersrente(value); }
        }

        public bool ErfuellungVorversicherungszeit
        {
            get { return this.isErfuellungVorversicherungszeit(); }
            set { this.setErfuellungVorversicherungszeit(value); }
        }

        #region ISozialversicherungsdaten Member

        #region getter und setter

        /// <summary>
        /// With no customer attached, the input is stored unchanged. Otherwise the occupational
        /// group of the customer's person for vipa decides: BEAMTE, SOLDATEN, RICHTER,
        /// SELBSTAENDIGE_OHNE_VW and ANGESTELLTER_NICHTMITGLIED keep the input, and every other
        /// group stores 0. For example, old value 0, input 400 and a group outside the list store
        /// 0.
        /// </summary>
        public void setBeitragVersorgungswerk(decimal value)
        {
            var oldValue = this.beitragVersorgungswerk;
            if (getKunde() == null)
            {
                this.beitragVersorgungswerk = value;
            }
            else
            {
                // Each comparison reads the group again through the customer. Once a customer is
                // attached, a person must exist for vipa.
                if (getKunde().getPerson(vipa).getBerufsgruppe() == Berufsgruppe.BEAMTE ||
                    getKunde().getPerson(vipa).getBerufsgruppe() == Berufsgruppe.SOLDATEN ||
                    getKunde().getPerson(vipa).getBerufsgruppe() == Berufsgruppe.RICHTER ||
                    getKunde().getPerson(vipa).getBerufsgruppe() == Berufsgruppe.SELBSTAENDIGE_OHNE_VW ||
                    getKunde().getPerson(vipa).getBerufsgruppe() == Berufsgruppe.ANGESTELLTER_NICHTMITGLIED)
                {
                    this.beitragVersorgungswerk = value;
                }
                else
                {
                    // The input is discarded rather than kept for later, so a later change of
                    // occupational group does not restore it.
                    this.beitragVersorgungswerk = 0;
                }
            }
            // Reports the value actually stored, which may be 0 instead of the input. The event
            // fires in every branch.
            doDataChangedEvent(oldValue, this.beitragVersorgungswerk);
        }

        public decimal getBeitragVersorgungswerk()
        {
            return this.beitragVersorgungswerk;
        }

        /// <summary>
        /// Changing the status neither moves nor clears entered KPV contributions. It only changes
        /// which field the combined KPV methods use.
        /// </summary>
        public void setStatusKrankenversicherung(Krankenversicherung value)
        {
            var oldValue = this.statusKrankenversicherung;
            this.statusKrankenversicherung = value;
            doDataChangedEvent(oldValue, this.statusKrankenversicherung);
        }

        public Krankenversicherung getStatusKrankenversicherung()
        {
            return this.statusKrankenversicherung;
        }

        /// <summary>
        /// Only a strictly positive value clears the statutory field; 0 or a negative value leaves
        /// it alone. The statutory field is zeroed directly, so only the private field's event
        /// fires. For example, with statutory 300, setting private 250 leaves private 250,
        /// statutory 0 and one event for private.
        /// </summary>
        public void setBeitragKPVPrivatEingegeben(decimal value)
        {
            var oldValue = this.beitragKPVPrivatEingegeben;

            this.beitragKPVPrivatEingegeben = value;

            if (value > 0)
            {
                //BeitragKPVGesetzlichEingegeben änderungen siehe oben
                this.beitragKPVGesetzlichEingegeben = 0;
            }

            doDataChangedEvent(oldValue, this.beitragKPVPrivatEingegeben);
        }

        public decimal getBeitragKPVPrivatEingegeben()
        {
            return this.beitragKPVPrivatEingegeben;
        }

        /// <summary>
        /// Stored as given; no range is checked here.
        /// </summary>
        public void setSteigerungPrivateKrankenPflegeVersicherung(decimal value)
        {
            var oldValue = this.steigerungPrivateKrankenPflegeVersicherung;
            this.steigerungPrivateKrankenPflegeVersicherung = value;
            doDataChangedEvent(oldValue, this.steigerungPrivateKrankenPflegeVersicherung);
        }

        public decimal getSteigerungPrivateKrankenPflegeVersicherung()
        {
            return this.steigerungPrivateKrankenPflegeVersicherung;
        }

        /// <summary>
        /// Mirrors setBeitragKPVPrivatEingegeben: a positive value zeroes the private field without
        /// firing an event for it. For example, with private 250, setting statutory 0 leaves
        /// private at 250.
        /// </summary>
        public void setBeitragKPVGesetzlichEingegeben(decimal value)
        {
            var oldValue = this.beitragKPVGesetzlichEingegeben;

            this.beitragKPVGesetzlichEingegeben = value;

            if (value > 0)
            {
                //BeitragKPVPrivatEingegeben änderungen siehe oben
                this.beitragKPVPrivatEingegeben = 0;
            }

            doDataChangedEvent(oldValue, this.beitragKPVGesetzlichEingegeben);
        }

        public decimal getBeitragKPVGesetzlichEingegeben()
        {
            return this.beitragKPVGesetzlichEingegeben;
        }

        public void setSteigerungGesetzlicheRente(decimal value)
        {
            var oldValue = this.steigerungGesetzlicheRente;
            this.steigerungGesetzlicheRente = value;
            doDataChangedEvent(oldValue, this.steigerungGesetzlicheRente);
        }

        public decimal getSteigerungGesetzlicheRente()
        {
            return this.steigerungGesetzlicheRente;
        }

        public void setKuerzungHoechstbetragBasisrenteGGF(bool value)
        {
            var oldValue = this.kuerzungHoechstbetragBasisrenteGGF;
            this.kuerzungHoechstbetragBasisrenteGGF = value;
            doDataChangedEvent(oldValue, this.kuerzungHoechstbetragBasisrenteGGF);
        }

        public bool isKuerzungHoechstbetragBasisrenteGGF()
        {
            return this.kuerzungHoechstbetragBasisrenteGGF;
        }

        /// <summary>
        /// Stored independently of beitragPrivateKrankenVersicherung and
        /// beitragPrivatePflegeVersicherung; no sum is maintained here.
        /// </summary>
        public void setBeitragPrivateKrankenPflegeVersicherungKrankentagegeld(decimal value)
        {
            var oldValue = this.beitragPrivateKrankenPflegeVersicherungKrankentagegeld;
            this.beitragPrivateKrankenPflegeVersicherungKrankentagegeld = value;

            doDataChangedEvent(oldValue, this.beitragPrivateKrankenPflegeVersicherungKrankentagegeld);
        }

        public decimal getBeitragPrivateKrankenPflegeVersicherungKrankentagegeld()
        {
            return this.beitragPrivateKrankenPflegeVersicherungKrankentagegeld;
        }

        public void setBeitragPrivateKrankenPflegeVersicherungKinderPraemie(decimal value)
        {
            var oldValue = this.beitragPrivateKrankenPflegeVersicherungKinderPraemie;
            this.beitragPrivateKrankenPflegeVersicherungKinderPraemie = value;
            doDataChangedEvent(oldValue, this.beitragPrivateKrankenPflegeVersicherungKinderPraemie);
        }

        public decimal getBeitragPrivateKrankenPflegeVersicherungKinderPraemie()
        {
            return this.beitragPrivateKrankenPflegeVersicherungKinderPraemie;
        }

        public void setBeruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter(bool value)
        {
            var oldValue = this.beruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter;
            this.beruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter = value;
            doDataChangedEvent(oldValue, this.beruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter);
        }

        public bool isBeruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter()
        {
            return this.beruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter;
        }

        public void setAnpruchKrankentagegeld(bool value)
        {
            var oldValue = this.anpruchKrankentagegeld;
            this.anpruchKrankentagegeld = value;
            doDataChangedEvent(oldValue, this.anpruchKrankentagegeld);
        }

        public bool isAnpruchKrankentagegeld()
        {
            return this.anpruchKrankentagegeld;
        }

        /// <summary>
        /// Not linked to the entered KPV fields. Setting this does not change
        /// beitragKPVPrivatEingegeben.
        /// </summary>
        public void setBeitragPrivateKrankenVersicherung(decimal value)
        {
            var oldValue = this.beitragPrivateKrankenVersicherung;
            this.beitragPrivateKrankenVersicherung = value;

            doDataChangedEvent(oldValue, this.beitragPrivateKrankenVersicherung);
        }

        public decimal getBeitragPrivateKrankenVersicherung()
        {
            return this.beitragPrivateKrankenVersicherung;
        }

        public void setBeitragPrivatePflegeVersicherung(decimal value)
        {
            var oldValue = this.beitragPrivatePflegeVersicherung;
            this.beitragPrivatePflegeVersicherung = value;

            doDataChangedEvent(oldValue, this.beitragPrivatePflegeVersicherung);
        }

        public decimal getBeitragPrivatePflegeVersicherung()
        {
            return this.beitragPrivatePflegeVersicherung;
        }

        public void setVorgabeKomfortleistung(VorgabeKomfortleistung value)
        {
            var oldValue = this.vorgabeKomfortleistung;
            this.vorgabeKomfortleistung = value;
            doDataChangedEvent(oldValue, this.vorgabeKomfortleistung);
        }

        public VorgabeKomfortleistung getVorgabeKomfortleistung()
        {
            return this.vorgabeKomfortleistung;
        }

        /// <summary>
        /// Stored as given and not derived here from the private contributions and
        /// satzAbsetzbarerKVPVBeitrag.
        /// </summary>
        public void setBeitragPrivateKrankenPflegeVersicherungAbsetzbar(decimal value)
        {
            var oldValue = this.beitragPrivateKrankenPflegeVersicherungAbsetzbar;
            this.beitragPrivateKrankenPflegeVersicherungAbsetzbar = value;
            doDataChangedEvent(oldValue, this.beitragPrivateKrankenPflegeVersicherungAbsetzbar);
        }

        public decimal getBeitragPrivateKrankenPflegeVersicherungAbsetzbar()
        {
            return this.beitragPrivateKrankenPflegeVersicherungAbsetzbar;
        }

        /// <summary>
        /// Overrides the year-based default from the constructors, and the caller's value persists.
        /// </summary>
        public void setZusatzBeitragGKV(decimal value)
        {
            var oldValue = this.zusatzBeitragGKV;
            this.zusatzBeitragGKV = value;
            doDataChangedEvent(oldValue, this.zusatzBeitragGKV);
        }

        public decimal getZusatzBeitragGKV()
        {
            return this.zusatzBeitragGKV;
        }

        /// <summary>
        /// Unlike most setters, this fires no change event.
        /// </summary>
        public void setBerufsgruppe(Berufsgruppe? value)
        {
            this.berufsgruppe = value;
        }

        public Berufsgruppe? getBerufsgruppe()
        {
            return this.berufsgruppe;
        }

        /// <summary>
        /// Fires no event. Changing vipa after construction leaves zuordnungKinderpraemie as it is
        /// and redirects later person lookups.
        /// </summary>
        public void setVIPA(VIPA value)
        {
            this.vipa = value;
        }

        public VIPA getVIPA()
        {
            return this.vipa;
        }

        /// <summary>
        /// Fires a change event. Code that reacts to such events should use
        /// setSatzAbsetzbarerKVPVBeitragOhneChange to avoid triggering itself again.
        /// </summary>
        public void setSatzAbsetzbarerKVPVBeitrag(decimal value)
        {
            var oldValue = this.satzAbsetzbarerKVPVBeitrag;
            this.satzAbsetzbarerKVPVBeitrag = value;
            doDataChangedEvent(oldValue, this.satzAbsetzbarerKVPVBeitrag);
        }

        public decimal getSatzAbsetzbarerKVPVBeitrag()
        {
            return this.satzAbsetzbarerKVPVBeitrag;
        }

        public void setBeitragSonstigeVorsorgeaufwendungenManuell(bool value)
        {
            var oldValue = this.beitragSonstigeVorsorgeaufwendungenManuell;
            this.beitragSonstigeVorsorgeaufwendungenManuell = value;
            doDataChangedEvent(oldValue, this.beitragSonstigeVorsorgeaufwendungenManuell);
        }

        public bool isBeitragSonstigeVorsorgeaufwendungenManuell()
        {
            return this.beitragSonstigeVorsorgeaufwendungenManuell;
        }

        /// <summary>
        /// Stored regardless of beitragSonstigeVorsorgeaufwendungenManuell; this class does not
        /// check the flag.
        /// </summary>
        public void setBeitragSonstigeVorsorgeaufwendungen(decimal value)
        {
            var oldValue = this.beitragSonstigeVorsorgeaufwendungen;
            this.beitragSonstigeVorsorgeaufwendungen = value;
            doDataChangedEvent(oldValue, this.beitragSonstigeVorsorgeaufwendungen);
        }

        public decimal getBeitragSonstigeVorsorgeaufwendungen()
        {
            return this.beitragSonstigeVorsorgeaufwendungen;
        }

        /// <summary>
        /// For VIPA.VP this starts as true from the constructor; this setter can still change it
        /// later.
        /// </summary>
        public void setZuordnungKinderpraemie(bool value)
        {
            var oldValue = this.zuordnungKinderpraemie;
            this.zuordnungKinderpraemie = value;
            doDataChangedEvent(oldValue, this.zuordnungKinderpraemie);
        }

        public bool isZuordnungKinderpraemie()
        {
            return this.zuordnungKinderpraemie;
        }

        #endregion

        /// <summary>
        /// Legt anhand der statusKrankenversicherung den entsprechenden KV_Beitrag fest
        /// </summary>
        public void setBeitragKPVEingegeben(decimal beitrag)
        {
            // HALTER_PKV writes the private field. Otherwise the statutory field is written only
            // if SozialversicherungsUtil reports it editable for this customer and vipa; if not,
            // the input is dropped and no event fires. Either setter may zero the other field as
            // described above.
            if (getStatusKrankenversicherung() == Krankenversicherung.HALTER_PKV)
            {
                setBeitragKPVPrivatEingegeben(beitrag);
            }
            else if (SozialversicherungsUtil.isGesetzlicheKVEditierbar(getKunde(), vipa))
            {
                setBeitragKPVGesetzlichEingegeben(beitrag);
            }
        }

        /// <summary>
        /// Hilfsmethode, die zur Vermeidung von Endlosschleifen die der entsprechenden Eigenschaft kein Change ausführt
        /// </summary>
        public void setStatusKrankenversicherungOhneChange(Krankenversicherung value)
        {
            // Unlike setStatusKrankenversicherung, this captures no old value and calls no
            // doDataChangedEvent.
            this.statusKrankenversicherung = value;
        }

        /// <summary>
        /// Hilfsmethode, die zur Vermeidung von Endlosschleifen die der entsprechenden Eigenschaft kein Change ausführt
        /// </summary>
        public void setSatzAbsetzbarerKVPVBeitragOhneChange(decimal value)
        {
            // Skips the event that setSatzAbsetzbarerKVPVBeitrag would fire.
            this.satzAbsetzbarerKVPVBeitrag = value;
        }

        /// <summary>
        /// eingegebener Beitrag zu Kranken/Pflegeversicherung
        /// </summary>
        /// <returns></returns>
        public decimal getBeitragKPVEingegeben()
        {
            // Uses the same decision as setBeitragKPVEingegeben. For example, if the status is not
            // HALTER_PKV and statutory KV is not editable, the result is 0 even when the statutory
            // field holds 300.
            if (getStatusKrankenversicherung() == Krankenversicherung.HALTER_PKV)
            {
                return BeitragKPVPrivatEingegeben;
            }
            else if (SozialversicherungsUtil.isGesetzlicheKVEditierbar(getKunde(), vipa))
            {
                return BeitragKPVGesetzlichEingegeben;
            }
            else
            {
                return 0m;
            }
        }

        /// <summary>
        /// Starts as true from the field initializer; each call fires an event with the old and new
        /// flag.
        /// </summary>
        public void setAnspruecheGesetzlicheAltersrente(bool value)
        {
            var oldValue = this.anspruecheGesetzlicheAltersrente;
            this.anspruecheGesetzlicheAltersrente = value;
            doDataChangedEvent(oldValue, this.anspruecheGesetzlicheAltersrente);
        }

        public bool isAnspruecheGesetzlicheAltersrente()
        {
            return this.anspruecheGesetzlicheAltersrente;
        }

        /// <summary>
        /// Starts as true from the field initializer and fires an event on each call.
        /// </summary>
        public void setErfuellungVorversicherungszeit(bool value)
        {
            var oldValue = this.erfuellungVorversicherungszeit;
            this.erfuellungVorversicherungszeit = value;
            doDataChangedEvent(oldValue, this.erfuellungVorversicherungszeit);
        }

        public bool isErfuellungVorversicherungszeit()
        {
            return this.erfuellungVorversicherungszeit;
        }

        #endregion

        /// <summary>
        /// Empty override; cleanUp does nothing extra for this model.
        /// </summary>
        protected override void cleanUp()
        {
        }

    }
}
