/*
 * Holds the overall care picture. It has how the situation is set, the care period in years, an
 * optional federal state, and one IPflegesituation per care level. Each level can be reached
 * through its own accessors, through a lookup by Pflegestufe, or as a list of all of them.
 */
using System;

namespace Common_Base_Calc.Types.Personendaten.Interfaces
{
    public interface IPflegesituationGesamt
    {
        /// <summary>
        /// This is STATISTIK (0, the default) or INDIVIDUELL.
        /// </summary>
        Common_Base_Calc.Types.Enums.VorgabePflegesituation getVorgabePflegesituation();

        void setVorgabePflegesituation(Common_Base_Calc.Types.Enums.VorgabePflegesituation vorgabePflegesituation);

        System.Int32 getPflegedauerJahre();

        void setPflegedauerJahre(System.Int32 pflegedauerJahre);

        /// <summary>
        /// The lookup by Pflegestufe and the named accessors for I, II and III are two ways to
        /// reach what the names suggest are the same slots.
        /// </summary>
        Common_Base_Calc.Types.Personendaten.Interfaces.IPflegesituation getSituationPflegestufe(Common_Base_Calc.Types.Enums.Pflegestufe pflegestufe);

        /// <summary>
        /// The situation comes first and the level second, which is the reverse of the order in
        /// getSituationPflegestufe.
        /// </summary>
        void setSituationPflegestufe(Common_Base_Calc.Types.Personendaten.Interfaces.IPflegesituation pflegesituation, Common_Base_Calc.Types.Enums.Pflegestufe pflegestufe);

        Common_Base_Calc.Types.Personendaten.Interfaces.IPflegesituation getSituationPflegestufeI();

        void setSituationPflegestufeI(Common_Base_Calc.Types.Personendaten.Interfaces.IPflegesituation situationPflegestufeI);

        Common_Base_Calc.Types.Personendaten.Interfaces.IPflegesituation getSituationPflegestufeII();

        void setSituationPflegestufeII(Common_Base_Calc.Types.Personendaten.Interfaces.IPflegesituation situationPflegestufeII);

        Common_Base_Calc.Types.Personendaten.Interfaces.IPflegesituation getSituationPflegestufeIII();

        void setSituationPflegestufeIII(Common_Base_Calc.Types.Personendaten.Interfaces.IPflegesituation situationPflegestufeIII);

        /// <summary>
        /// This is read-only: to change a level, use the per-level setters rather than the returned
        /// list.
        /// </summary>
        EvraRia.Collection.Interfaces.IListJN<Common_Base_Calc.Types.Personendaten.Interfaces.IPflegesituation> getSituationPflegestufeAll();

        /// <summary>
        /// Null means no federal state has been chosen for care.
        /// </summary>
        System.Nullable<Common_Base_Calc.Types.Enums.Bundesland> getBundeslandPflege();

        void setBundeslandPflege(System.Nullable<Common_Base_Calc.Types.Enums.Bundesland> bundeslandPflege);
    }
}
