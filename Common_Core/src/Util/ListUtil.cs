/*
 * Looks up and filters pension data held in IListJN lists by linear scans: a gap record by year,
 * and VersorgungswegBestand entries by type, VIPA and visibility. Each method walks its input once
 * in list order and never changes it. The filter methods return a new ListJN, so callers can
 * change the result without touching the source list.
 */
using Common_Base.Types.Finance;
using Common_Core.Model.Personendaten.Versorgungssituation;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using System.Collections.Generic;
using Common_Base_Calc.Types.Enums;

namespace Common_Core.Util
{
    public class ListUtil
    {
        /// <summary>
        /// Returns the first entry whose getJahr() equals jahr. If nothing matches, or the list is
        /// empty, it builds a new object for that year with all eight amounts at zero. That object
        /// is not added to the list, so the result is never null, but changes to it are not kept
        /// anywhere.
        /// </summary>
        public static VersorgungsLueckeNachUmsetzung getVersorgungsLueckeNachUmsetzung(IListJN<VersorgungsLueckeNachUmsetzung> versorgungsLueckeNachUmsetzung, int jahr) {
            foreach (VersorgungsLueckeNachUmsetzung versorgungsLueckeNachUmsetzung2 in versorgungsLueckeNachUmsetzung) {
                if (jahr == versorgungsLueckeNachUmsetzung2.getJahr()) {
                    return versorgungsLueckeNachUmsetzung2;
                }
            }
            return new VersorgungsLueckeNachUmsetzung(jahr, new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0), new decimal(0));
        }
    
        /// <summary>
        /// Returns the first entry, in list order, whose type is contained in versorgungswegTypes.
        /// Later entries of a matching type are ignored. Returns null when nothing matches, so
        /// callers must check the result.
        /// </summary>
        public static VersorgungswegBestand getVersorgungswegBestand(IListJN<VersorgungswegBestand> versorgungswegBestandListe,
                                                                    IListJN<VersorgungswegType> versorgungswegTypes)
        {
            foreach (VersorgungswegBestand versorgungswegBestand in versorgungswegBestandListe)
            {
                if (versorgungswegTypes.contains(versorgungswegBestand.getVersorgungswegType()))
                {
                    return versorgungswegBestand;
                }
            }
            return null;
        }

        /// <summary>
        /// A null versorgungswegTypes means no type filter. checkVisibility true keeps only entries
        /// where getIsVisibleInUebersicht() is true. The two filters combine with AND: with types
        /// [A] and checkVisibility true, a visible A entry is kept, while an invisible A and a
        /// visible B are dropped.
        /// </summary>
        public static IListJN<VersorgungswegBestand> getVersorgungswegBestandListe(IListJN<VersorgungswegBestand> versorgungswegBestandListe,
                                                                                    IListJN<VersorgungswegType> versorgungswegTypes,
                                                                                    bool checkVisibility)
        {
            IListJN<VersorgungswegBestand> listeOfMatchingObjects = new ListJN<VersorgungswegBestand>();
            foreach (VersorgungswegBestand versorgungswegBestand in versorgungswegBestandListe)
            {
                if (versorgungswegTypes == null)
                {
                    if (checkVisibility)
                    {
                        if (versorgungswegBestand.getIsVisibleInUebersicht())
                        {
                            listeOfMatchingObjects.add(versorgungswegBestand);
                        }
                    }
                    else
                    {
                        listeOfMatchingObjects.add(versorgungswegBestand);
                    }
                }
                else
                    if (versorgungswegTypes.contains(versorgungswegBestand.getVersorgungswegType()))
                    {
                        if (checkVisibility)
                        {
                            if (versorgungswegBestand.getIsVisibleInUebersicht())
                            {
                                listeOfMatchingObjects.add(versorgungswegBestand);
                            }
                        }
                        else
                        {
                            listeOfMatchingObjects.add(versorgungswegBestand);
                        }
                    }
            }

            return listeOfMatchingObjects;
        }

        /// <summary>
        /// Keeps entries whose VIPA is set and equal to vipa. The HasValue test is needed because
        /// GetValueOrDefault() turns a missing VIPA into the enum's default value, which would
        /// otherwise match when vipa is that default.
        /// </summary>
        public static IListJN<VersorgungswegBestand> getVersorgungswegBestandListe(IListJN<VersorgungswegBestand> versorgungswegBestandListe, VIPA vipa)
        {
            IListJN<VersorgungswegBestand> listeOfMatchingObjects = new ListJN<VersorgungswegBestand>();
            foreach (VersorgungswegBestand versorgungswegBestand in versorgungswegBestandListe)
            {
                VIPA? vipaBestand = versorgungswegBestand.getVipa();
                VIPA vipaVergleich = vipa;
                if (vipaBestand.GetValueOrDefault() == vipaVergleich && vipaBestand.HasValue)
                {
                    listeOfMatchingObjects.add(versorgungswegBestand);
                }

            }

            return listeOfMatchingObjects;
        }

        /// <summary>
        /// Matches on both VIPA and exact type, and here vipa may be null. Both the values and the
        /// HasValue flags must agree. So a null vipa keeps only entries without a VIPA, and a set
        /// vipa keeps only entries with that same VIPA.
        /// </summary>
        public static IListJN<VersorgungswegBestand> getVersorgungswegBestandListe(IListJN<VersorgungswegBestand> versorgungswegBestandListe, VIPA? vipa, VersorgungswegType versorgungswegType)
        {
            IListJN<VersorgungswegBestand> listeOfMatchingObjects = new ListJN<VersorgungswegBestand>();
            foreach (VersorgungswegBestand versorgungswegBestand in versorgungswegBestandListe)
            {
                 VIPA? vipaBestand = versorgungswegBestand.getVipa();
                 VIPA? vipaVergleich = vipa;
                 if (vipaBestand.GetValueOrDefault() == vipaVergleich.GetValueOrDefault() && vipaBestand.HasValue == vipaVergleich.HasValue
                      && versorgungswegBestand.getVersorgungswegType()== versorgungswegType )
                 {
                     listeOfMatchingObjects.add(versorgungswegBestand);
                 }
            }
            

            return listeOfMatchingObjects;
        }
    }
}
