/*
 * Holds social-insurance inputs. They include statutory and private health and care contributions,
 * the care-fund contribution, other provision expenses with a manual flag, and growth rates for
 * the statutory pension and private health cover. There are also health-insurance status,
 * comfort-benefit mode, occupation group and entitlement flags. Some setters come in an OhneChange
 * form next to the normal one.
 */
using System;

namespace Common_Base_Calc.Types.Personendaten.Interfaces
{
    public interface ISozialversicherungsdaten
    {
        /// <summary>
        /// The member name is spelled Anpruch; keep that spelling when implementing or calling it.
        /// </summary>
        void setAnpruchKrankentagegeld(System.Boolean value);

        System.Boolean isAnpruchKrankentagegeld();

        /// <summary>
        /// Statutory and private entered contributions each have their own getter and setter.
        /// setBeitragKPVEingegeben takes a yearly amount but has no getter, so the implementation
        /// decides where that amount goes.
        /// </summary>
        void setBeitragKPVGesetzlichEingegeben(System.Decimal value);

        System.Decimal getBeitragKPVGesetzlichEingegeben();

        void setBeitragKPVPrivatEingegeben(System.Decimal value);

        System.Decimal getBeitragKPVPrivatEingegeben();

        /// <summary>
        /// The private contribution is split into a deductible part, a child premium, a
        /// sickness-pay part, health and care, and each part is stored on its own.
        /// </summary>
        void setBeitragPrivateKrankenPflegeVersicherungAbsetzbar(System.Decimal value);

        System.Decimal getBeitragPrivateKrankenPflegeVersicherungAbsetzbar();

        void setBeitragPrivateKrankenPflegeVersicherungKinderPraemie(System.Decimal value);

        System.Decimal getBeitragPrivateKrankenPflegeVersicherungKinderPraemie();

        void setBeitragPrivateKrankenPflegeVersicherungKrankentagegeld(System.Decimal value);

        System.Decimal getBeitragPrivateKrankenPflegeVersicherungKrankentagegeld();

        void setBeitragPrivateKrankenVersicherung(System.Decimal value);

        System.Decimal getBeitragPrivateKrankenVersicherung();

        void setBeitragPrivatePflegeVersicherung(System.Decimal value);

        System.Decimal getBeitragPrivatePflegeVersicherung();

        /// <summary>
        /// When the manual flag is set, the amount entered in BeitragSonstigeVorsorgeaufwendungen
        /// is the one meant to be used. The interface itself does not enforce this.
        /// </summary>
        void setBeitragSonstigeVorsorgeaufwendungenManuell(System.Boolean value);

        System.Boolean isBeitragSonstigeVorsorgeaufwendungenManuell();

        void setBeitragSonstigeVorsorgeaufwendungen(System.Decimal value);

        System.Decimal getBeitragSonstigeVorsorgeaufwendungen();

        void setBeitragVersorgungswerk(System.Decimal value);

        System.Decimal getBeitragVersorgungswerk();

        /// <summary>
        /// This flag switches the private-cover growth on or off, and the rate itself is set with
        /// setSteigerungPrivateKrankenPflegeVersicherung.
        /// </summary>
        void setBeruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter(System.Boolean value);

        System.Boolean isBeruecksichtigungSteigerungPrivateKrankenPflegeVersicherungImAlter();

        void setKuerzungHoechstbetragBasisrenteGGF(System.Boolean value);

        System.Boolean isKuerzungHoechstbetragBasisrenteGGF();

        /// <summary>
        /// The deductible-rate setter and the status setter each come in two forms, normal and
        /// OhneChange. What the OhneChange form skips depends on the implementation, so pick the
        /// form that matches what the caller needs to happen.
        /// </summary>
        void setSatzAbsetzbarerKVPVBeitrag(System.Decimal value);

        System.Decimal getSatzAbsetzbarerKVPVBeitrag();

        void setStatusKrankenversicherung(Common_Base_Calc.Types.Enums.Krankenversicherung value);

        Common_Base_Calc.Types.Enums.Krankenversicherung getStatusKrankenversicherung();

        void setSteigerungGesetzlicheRente(System.Decimal value);

        System.Decimal getSteigerungGesetzlicheRente();

        void setSteigerungPrivateKrankenPflegeVersicherung(System.Decimal value);

        System.Decimal getSteigerungPrivateKrankenPflegeVersicherung();

        /// <summary>
        /// The default is PauschalerAbschlag (0), also called PAUSCHAL.
        /// EingabeAbzugsfaehigerBeitrag, also called VORGABE, means a deductible amount has been
        /// entered instead.
        /// </summary>
        void setVorgabeKomfortleistung(Common_Base_Calc.Types.Enums.VorgabeKomfortleistung value);

        Common_Base_Calc.Types.Enums.VorgabeKomfortleistung getVorgabeKomfortleistung();

        void setZuordnungKinderpraemie(System.Boolean value);

        System.Boolean isZuordnungKinderpraemie();

        void setZusatzBeitragGKV(System.Decimal value);

        System.Decimal getZusatzBeitragGKV();

        /// <summary>
        /// This occupation group is stored separately from IPerson's own Berufsgruppe, and null
        /// means none has been chosen.
        /// </summary>
        void setBerufsgruppe(System.Nullable<Common_Base_Calc.Types.Enums.Berufsgruppe> value);

        System.Nullable<Common_Base_Calc.Types.Enums.Berufsgruppe> getBerufsgruppe();

        void setVIPA(Common_Base_Calc.Types.Enums.VIPA value);

        Common_Base_Calc.Types.Enums.VIPA getVIPA();

        void setBeitragKPVEingegeben(System.Decimal beitragProJahr);

        void setStatusKrankenversicherungOhneChange(Common_Base_Calc.Types.Enums.Krankenversicherung value);

        void setSatzAbsetzbarerKVPVBeitragOhneChange(System.Decimal value);

        void setAnspruecheGesetzlicheAltersrente(System.Boolean value);

        System.Boolean isAnspruecheGesetzlicheAltersrente();

        void setErfuellungVorversicherungszeit(System.Boolean value);

        System.Boolean isErfuellungVorversicherungszeit();
    }
}
