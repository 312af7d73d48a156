/*
 * Flat list of criterion values, grouped by the category they describe: life stage, income, home
 * ownership, earner role, asset situation per life stage, hazardous hobbies, occupation and its
 * risk, self-employment, and smoking by BMI band. The values are implicit and run from 0, so
 * inserting or reordering any member changes the number of every member after it.
 */
namespace EvnoTo.BIO.Types.Enum
{
    #region Using Directives

    using System;

    #endregion

    public enum EnumKriterium
    {
        /// <summary>
        /// The first nine members, Kind to Rentner (0 to 8), are life stages, and the same nine
        /// suffixes repeat in each asset-situation block below.
        /// </summary>
        Kind,
        Schueler,
        Student,
        Azubi,
        LedigMitKind,
        LedigOhneKind,
        VerheiratetMitKind,
        VerheiratetOhneKind,
        Rentner,
        KeinEinkommen,
        EinkommenBisBBGKV,
        EinkommenUeberBBGKV,
        EinkommenSchueler,
        EinkommenStudent,
        KeinWohneigentum,
        WohneigentumNichtAbbezahlt,
        WohneigentumAbbezahlt,
        Ledig,
        LedigKind,
        HeiratHauptverdiener,
        HeiratKindHauptverdiener,
        HeiratGleichverdiener,
        HeiratKindGleichverdiener,
        HeiratNebenverdiener,
        HeiratKindNebenverdiener,
        /// <summary>
        /// The asset-situation blocks step by nine, so Vermoegenssituation1Kind is 25, 2Kind is 34,
        /// 3Kind is 43 and 4Kind is 52; adding the life-stage offset gives any member, e.g.
        /// Vermoegenssituation3Rentner is 43 + 8 = 51.
        /// </summary>
        Vermoegenssituation1Kind,
        Vermoegenssituation1Schueler,
        Vermoegenssituation1Student,
        Vermoegenssituation1Azubi,
        Vermoegenssituation1LedigMitKind,
        Vermoegenssituation1LedigOhneKind,
        Vermoegenssituation1VerheiratetMitKind,
        Vermoegenssituation1VerheiratetOhneKind,
        Vermoegenssituation1Rentner,
        Vermoegenssituation2Kind,
        Vermoegenssituation2Schueler,
        Vermoegenssituation2Student,
        Vermoegenssituation2Azubi,
        Vermoegenssituation2LedigMitKind,
        Vermoegenssituation2LedigOhneKind,
        Vermoegenssituation2VerheiratetMitKind,
        Vermoegenssituation2VerheiratetOhneKind,
        Vermoegenssituation2Rentner,
        Vermoegenssituation3Kind,
        Vermoegenssituation3Schueler,
        Vermoegenssituation3Student,
        Vermoegenssituation3Azubi,
        Vermoegenssituation3LedigMitKind,
        Vermoegenssituation3LedigOhneKind,
        Vermoegenssituation3VerheiratetMitKind,
        Vermoegenssituation3VerheiratetOhneKind,
        Vermoegenssituation3Rentner,
        Vermoegenssituation4Kind,
        Vermoegenssituation4Schueler,
        Vermoegenssituation4Student,
        Vermoegenssituation4Azubi,
        Vermoegenssituation4LedigMitKind,
        Vermoegenssituation4LedigOhneKind,
        Vermoegenssituation4VerheiratetMitKind,
        Vermoegenssituation4VerheiratetOhneKind,
        Vermoegenssituation4Rentner,
        GefaehrlicheHobbiesJa,
        GefaehrlicheHobbiesNein,
        NichtBerufstaetig,
        KindSchueler,
        Akademiker,
        Buerotaetigkeit,
        KoerperlicheTaetigkeit,
        RisikoreicherBeruf,
        AblehnungBU,
        RisikoarmerBeruf,
        RisikoneutralerBeruf,
        BerufmithoeheremRisiko,
        AblehnungGFV,
        SelbststaendigJa,
        SelbststaendigNein,
        /// <summary>
        /// Smoker yes and no, each split into four BMI bands named by their bounds;
        /// RaucherNeinBMI30_ is the last member, value 83.
        /// </summary>
        RaucherJaBMI_17,
        RaucherJaBMI18_25,
        RaucherJaBMI26_30,
        RaucherJaBMI30_,
        RaucherNeinBMI_17,
        RaucherNeinBMI18_25,
        RaucherNeinBMI26_30,
        RaucherNeinBMI30_,
    }
}
