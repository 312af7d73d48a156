/*
 * Records which retirement savings channels a configuration offers and which texts each channel
 * shows. Each of the thirteen channel switches can be reached three ways: a Java-style set/is
 * pair, a .NET property, and getSupported, which is keyed by Rententyp. The texts live in a list
 * of VersorgungswegProduktvarianteText entries that starts empty. initVersorgungswegeTexte appends
 * seventeen default entries, one for each Rententyp it names. The text getters scan that list for
 * the first entry with the requested Rententyp and then pick the field for the requested
 * ProduktVariante. The text setters walk the same list and change every matching entry, so the
 * entries must exist before a text can be set.
 */
using System;

using EvraRia.Util;

using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base;


using Common_Base_Calc.Types.Enums;

namespace Common_Base.Config.Entities.Types
{
    /// <summary>
    /// Per-channel switches saying which retirement savings channels are offered, plus the display,
    /// print and short texts for each product variant of a channel. The Java-style get/set/is
    /// methods and the .NET properties further down read and write the same fields, so either API
    /// sees the other's changes.
    /// </summary>
    [Serializable]
    public class CustomSettingsVersorgungswege : ICloneable
    {
        /// <summary>
        /// The investment fund, company pension fund/support fund/direct promise and life insurance
        /// switches start as false (the bool default). Only Riester, Basisrente, classic private
        /// pension and Direktversicherung below start as true.
        /// </summary>
        private bool versorgungswegInvestmentFonds1Supported;
        /// <summary>
        /// Switches 1 to 4 answer getSupported for Rententyp.investmentfonds1 to investmentfonds4.
        /// The default texts for these four channels are Investmentfonds, Rentenfonds, offene
        /// Immobilienfonds and Mischfonds.
        /// </summary>
        private bool versorgungswegInvestmentFonds2Supported;
        private bool versorgungswegInvestmentFonds3Supported;
        private bool versorgungswegInvestmentFonds4Supported;
        /// <summary>
        /// These four company pension switches back getSupported for bavpensionskasse,
        /// bavpensionsfonds, bavunterstuetzungskasse and bavdirektzusage, in that order.
        /// </summary>
        private bool versorgungswegBAVPensionskasseSupported;
        private bool versorgungswegBAVPensionsfondsSupported;
        private bool versorgungswegBAVUnterstuetzungskasseSupported;
        private bool versorgungswegBAVDirektzusagegSupported;
        /// <summary>
        /// getSupported reads this switch for Rententyp.kapitallebensversicherung, so that channel
        /// counts as not offered until the switch is set to true.
        /// </summary>
        private bool versorgungswegLebensversicherungSupported;
        /// <summary>
        /// One entry per Rententyp is expected. Every lookup takes the first matching entry, while
        /// every setter writes to all matching entries.
        /// </summary>
        private IListJN<VersorgungswegProduktvarianteText> versorgungswegeTexte;
        /// <summary>
        /// These initializers run before the constructor body, so a new object already reports
        /// these four channels as offered through getSupported.
        /// </summary>
        private bool versorgungswegRiesterSupported = true;
        private bool versorgungswegBasisrenteSupported = true;
        private bool versorgungswegKlassischeRenteSupported = true;
        /// <summary>
        /// getSupported reads this switch only for Rententyp.direktversicherung. The CL_ entries in
        /// the text list are labelled Direktversicherung too, but they do not consult it.
        /// </summary>
        private bool versorgungswegBAVDirektversicherungSupported = true;

        /// <summary>
        /// The field initializers above have already run when this body executes, so the switches
        /// hold their defaults before the list exists.
        /// </summary>
        public CustomSettingsVersorgungswege()
        {
            // Starts empty, so until initVersorgungswegeTexte runs or a list is assigned, every
            // text lookup returns the unknown-channel fallback.
            versorgungswegeTexte = new ListJN<VersorgungswegProduktvarianteText>();
        }

        /// <summary>
        /// Satisfies ICloneable by handing the work to ObjectUtilsJN.shallowCopy and returning the
        /// result as object, so callers must cast it back. Whether the copy shares the
        /// versorgungswegeTexte list with this instance depends on that helper, so check it before
        /// changing texts on a copy.
        /// </summary>
        public object Clone()
        {
            return ObjectUtilsJN.shallowCopy(this);
        }

        /// <summary>
        /// Replaces the list reference itself. Later lookups and setters work on the passed list,
        /// and a null value makes them throw when they enumerate.
        /// </summary>
        public void setVersorgungswegeTexte(IListJN<VersorgungswegProduktvarianteText> value)
        {
            // The reference is stored without copying, so the caller and this object hold one
            // list. Entries added or changed later by either side show up in both.
            this.versorgungswegeTexte = value;
        }

        public IListJN<VersorgungswegProduktvarianteText> getVersorgungswegeTexte()
        {
            // Returns the live list rather than a copy. Every lookup and setter in this class
            // reads the list through this getter, so entries a caller adds through the returned
            // reference are seen at once.
            return versorgungswegeTexte;
        }

        /// <summary>
        /// Returns the display text of the first entry whose Rententyp matches. A null or unlisted
        /// variant matches no case, so the loop moves on to later entries with the same Rententyp.
        /// If none yields a text, the fixed fallback string is returned.
        /// </summary>
        public String getText(ProduktVariante? produktVariante, Rententyp rententyp)
        {
            // The method returns only from inside the switch, so a Rententyp match alone does not
            // end the loop. Example: with entries for riester and basisrente, getText(Variante2,
            // basisrente) passes over the riester entry, reaches the basisrente entry and returns
            // its getTextVariante2().
            foreach (VersorgungswegProduktvarianteText vg in getVersorgungswegeTexte())
            {
                if (vg.getRententyp() == rententyp)
                {
                    switch (produktVariante)
                    {
                        case ProduktVariante.Variante1:
                            // Whatever the entry holds is returned unchanged, including null. The
                            // fallback below applies only when no case is reached.
                            return vg.getTextVariante1();
                        case ProduktVariante.Variante2:
                            return vg.getTextVariante2();
                        case ProduktVariante.Variante3:
                            return vg.getTextVariante3();
                        case ProduktVariante.Variante4:
                            return vg.getTextVariante4();
                        case ProduktVariante.Variante5:
                            return vg.getTextVariante5();
                        case ProduktVariante.Variante6:
                            return vg.getTextVariante6();
                    }
                }
            }

            // This fallback appears for an empty list, an unknown Rententyp or a variant outside
            // Variante1 to Variante6. Callers that compare against it must use the exact spelling.
            return "UNBEKANNTER VERSORGUNGSWEG";
        }

        /// <summary>
        /// Same lookup rules as getText, but it reads the print texts. A missing entry or variant
        /// gives the same fallback string.
        /// </summary>
        public String getTextfuerDruck(ProduktVariante? produktVariante, Rententyp rententyp)
        {
            // After initVersorgungswegeTexte, getTextfuerDruck(Variante1, riester) finds the first
            // entry and returns its getTextfuerDruckVariante1(). Which of the constructor's
            // nineteen texts this is depends on VersorgungswegProduktvarianteText.
            foreach (VersorgungswegProduktvarianteText vg in getVersorgungswegeTexte())
            {
                if (vg.getRententyp() == rententyp)
                {
                    switch (produktVariante)
                    {
                        case ProduktVariante.Variante1:
                            return vg.getTextfuerDruckVariante1();
                        case ProduktVariante.Variante2:
                            return vg.getTextfuerDruckVariante2();
                        case ProduktVariante.Variante3:
                            return vg.getTextfuerDruckVariante3();
                        case ProduktVariante.Variante4:
                            return vg.getTextfuerDruckVariante4();
                        case ProduktVariante.Variante5:
                            return vg.getTextfuerDruckVariante5();
                        case ProduktVariante.Variante6:
                            return vg.getTextfuerDruckVariante6();
                    }
                }
            }

            // getText, getProduktShortName and getProduktDefaultName use the same literal, so the
            // string alone does not show which lookup failed.
            return "UNBEKANNTER VERSORGUNGSWEG";
        }

        /// <summary>
        /// Only the first entry for the Rententyp decides. No entry means the variant is not
        /// hidden.
        /// </summary>
        public bool isHideVarianteInReport(Rententyp rententyp)
        {
            // Unlike the text lookups, this method takes no variant, so the first entry with the
            // Rententyp ends the loop even when its flag is false.
            foreach(VersorgungswegProduktvarianteText vg in getVersorgungswegeTexte())
            {
                if(vg.getRententyp() == rententyp)
                { 
                    return vg.isHideVarianteInReport();
                }
            }

            // An empty list, as on a fresh object before initVersorgungswegeTexte runs, gives
            // false here, so every Rententyp counts as not hidden.
            return false;
        }

        /// <summary>
        /// Same first-match and fallback rules as getText, applied to the short product names.
        /// </summary>
        public String getProduktShortName(ProduktVariante? produktVariante, Rententyp rententyp)
        {
            // Example: after initVersorgungswegeTexte, getProduktShortName(Variante1,
            // bavpensionskasse) stops at the Pensionskasse entry and returns its
            // getProduktShortNameV1(). A null variant makes the loop run to the end and return the
            // fallback.
            foreach (VersorgungswegProduktvarianteText vg in getVersorgungswegeTexte())
            {
                if (vg.getRententyp() == rententyp)
                {
                    switch (produktVariante)
                    {
                        case ProduktVariante.Variante1:
                            return vg.getProduktShortNameV1();
                        case ProduktVariante.Variante2:
                            return vg.getProduktShortNameV2();
                        case ProduktVariante.Variante3:
                            return vg.getProduktShortNameV3();
                        case ProduktVariante.Variante4:
                            return vg.getProduktShortNameV4();
                        case ProduktVariante.Variante5:
                            return vg.getProduktShortNameV5();
                        case ProduktVariante.Variante6:
                            return vg.getProduktShortNameV6();
                    }
                }
            }

            return "UNBEKANNTER VERSORGUNGSWEG";
        }

        /// <summary>
        /// The default name does not depend on a variant, so the first entry with a matching
        /// Rententyp returns immediately.
        /// </summary>
        public String getProduktDefaultName(Rententyp rententyp)
        {
            // A null name on the matching entry is passed through as it is. The fallback string
            // covers only the case where no entry has the Rententyp.
            foreach (VersorgungswegProduktvarianteText vg in getVersorgungswegeTexte())
            {
                if (vg.getRententyp() == rententyp)
                {
                    return vg.getProduktDefaultName();
                }
            }

            return "UNBEKANNTER VERSORGUNGSWEG";
        }

        /// <summary>
        /// Writes the text into every entry with this Rententyp, not just the first one. If no
        /// entry matches, nothing happens and nothing is reported, so setting a text before the
        /// list is filled has no effect.
        /// </summary>
        public void setText(ProduktVariante produktVariante, Rententyp rententyp, String text)
        {
            // The loop does not break after a match. Example: after two calls to
            // initVersorgungswegeTexte there are two riester entries. setText(Variante3, riester,
            // text) updates both, and getText(Variante3, riester) reads the first.
            foreach (VersorgungswegProduktvarianteText vg in getVersorgungswegeTexte())
            {
                if (vg.getRententyp() == rententyp)
                {
                    // The parameter is not nullable here, but an enum value outside Variante1 to
                    // Variante6 still matches no case and is silently ignored.
                    switch (produktVariante)
                    {
                        case ProduktVariante.Variante1:
                            // The break leaves only the switch, not the loop, so later entries
                            // with the same Rententyp are still visited.
                            vg.setTextVariante1(text);
                            break;
                        case ProduktVariante.Variante2:
                            vg.setTextVariante2(text);
                            break;
                        case ProduktVariante.Variante3:
                            vg.setTextVariante3(text);
                            break;
                        case ProduktVariante.Variante4:
                            vg.setTextVariante4(text);
                            break;
                        case ProduktVariante.Variante5:
                            vg.setTextVariante5(text);
                            break;
                        case ProduktVariante.Variante6:
                            vg.setTextVariante6(text);
                            break;
                    }
                }
            }
        }

        /// <summary>
        /// Same rules as setText, for the print texts: all matching entries are updated, and no
        /// match or an unlisted variant changes nothing.
        /// </summary>
        public void setTextfuerDruck(ProduktVariante produktVariante, Rententyp rententyp, String text)
        {
            // A text stored here is read back through getTextfuerDruck. getText reads through a
            // different getter on the entry, so setting one does not change what the other
            // returns.
            foreach (VersorgungswegProduktvarianteText vg in getVersorgungswegeTexte())
            {
                if (vg.getRententyp() == rententyp)
                {
                    switch (produktVariante)
                    {
                        case ProduktVariante.Variante1:
                            vg.setTextfuerDruckVariante1(text);
                            break;
                        case ProduktVariante.Variante2:
                            vg.setTextfuerDruckVariante2(text);
                            break;
                        case ProduktVariante.Variante3:
                            vg.setTextfuerDruckVariante3(text);
                            break;
                        case ProduktVariante.Variante4:
                            vg.setTextfuerDruckVariante4(text);
                            break;
                        case ProduktVariante.Variante5:
                            vg.setTextfuerDruckVariante5(text);
                            break;
                        case ProduktVariante.Variante6:
                            vg.setTextfuerDruckVariante6(text);
                            break;
                    }
                }
            }
        }

        /// <summary>
        /// Same rules as setText, for the short names. Because lookups read only the first matching
        /// entry, a duplicate entry written here is never read back.
        /// </summary>
        public void setProduktShortName(ProduktVariante produktVariante, Rententyp rententyp, String text)
        {
            // Short names set here are returned by getProduktShortName. getProduktDefaultName
            // reads its own getter and is not affected.
            foreach (VersorgungswegProduktvarianteText vg in getVersorgungswegeTexte())
            {
                if (vg.getRententyp() == rententyp)
                {
                    switch (produktVariante)
                    {
                        case ProduktVariante.Variante1:
                            vg.setProduktShortNameV1(text);
                            break;
                        case ProduktVariante.Variante2:
                            vg.setProduktShortNameV2(text);
                            break;
                        case ProduktVariante.Variante3:
                            vg.setProduktShortNameV3(text);
                            break;
                        case ProduktVariante.Variante4:
                            vg.setProduktShortNameV4(text);
                            break;
                        case ProduktVariante.Variante5:
                            vg.setProduktShortNameV5(text);
                            break;
                        case ProduktVariante.Variante6:
                            vg.setProduktShortNameV6(text);
                            break;
                    }
                }
            }
        }


        /// <summary>
        /// This setter, its is-method and IsVersorgungswegRiesterSupported all act on one field.
        /// getSupported(Rententyp.riester) reads it through isVersorgungswegRiesterSupported.
        /// </summary>
        public void setVersorgungswegRiesterSupported(bool value)
        {
            this.versorgungswegRiesterSupported = value;
        }

        public bool isVersorgungswegRiesterSupported()
        {
            return versorgungswegRiesterSupported;
        }

        public void setVersorgungswegBasisrenteSupported(bool value)
        {
            this.versorgungswegBasisrenteSupported = value;
        }

        public bool isVersorgungswegBasisrenteSupported()
        {
            return versorgungswegBasisrenteSupported;
        }

        public void setVersorgungswegKlassischeRenteSupported(bool value)
        {
            this.versorgungswegKlassischeRenteSupported = value;
        }

        public bool isVersorgungswegKlassischeRenteSupported()
        {
            return versorgungswegKlassischeRenteSupported;
        }

        /// <summary>
        /// Turning this off affects getSupported only for Rententyp.direktversicherung. The
        /// CL_NO_GTD_RP_ANNUAL, CL_NO_GTD_RP_MONTHLY and CL_CAPITAL entries already get false there
        /// because they have no case.
        /// </summary>
        public void setVersorgungswegBAVDirektversicherungSupported(bool value)
        {
            this.versorgungswegBAVDirektversicherungSupported = value;
        }

        public bool isVersorgungswegBAVDirektversicherungSupported()
        {
            return versorgungswegBAVDirektversicherungSupported;
        }

        /// <summary>
        /// Defaults to false, so getSupported(Rententyp.investmentfonds1) returns false until this
        /// is called with true.
        /// </summary>
        public void setVersorgungswegInvestmentFonds1Supported(bool value)
        {
            this.versorgungswegInvestmentFonds1Supported = value;
        }

        public bool isVersorgungswegInvestmentFonds1Supported()
        {
            return versorgungswegInvestmentFonds1Supported;
        }

        public void setVersorgungswegInvestmentFonds2Supported(bool value)
        {
            this.versorgungswegInvestmentFonds2Supported = value;
        }

        public bool isVersorgungswegInvestmentFonds2Supported()
        {
            return versorgungswegInvestmentFonds2Supported;
        }

        public void setVersorgungswegInvestmentFonds3Supported(bool value)
        {
            this.versorgungswegInvestmentFonds3Supported = value;
        }

        public bool isVersorgungswegInvestmentFonds3Supported()
        {
            return versorgungswegInvestmentFonds3Supported;
        }

        public void setVersorgungswegInvestmentFonds4Supported(bool value)
        {
            this.versorgungswegInvestmentFonds4Supported = value;
        }

        public bool isVersorgungswegInvestmentFonds4Supported()
        {
            return versorgungswegInvestmentFonds4Supported;
        }

        /// <summary>
        /// The company pension switches other than Direktversicherung start false. Each answers
        /// getSupported for its own Rententyp.
        /// </summary>
        public void setVersorgungswegBAVPensionskasseSupported(bool value)
        {
            this.versorgungswegBAVPensionskasseSupported = value;
        }

        public bool isVersorgungswegBAVPensionskasseSupported()
        {
            return versorgungswegBAVPensionskasseSupported;
        }

        public void setVersorgungswegBAVPensionsfondsSupported(bool value)
        {
            this.versorgungswegBAVPensionsfondsSupported = value;
        }

        public bool isVersorgungswegBAVPensionsfondsSupported()
        {
            return versorgungswegBAVPensionsfondsSupported;
        }

        public void setVersorgungswegBAVUnterstuetzungskasseSupported(bool value)
        {
            this.versorgungswegBAVUnterstuetzungskasseSupported = value;
        }

        public bool isVersorgungswegBAVUnterstuetzungskasseSupported()
        {
            return versorgungswegBAVUnterstuetzungskasseSupported;
        }

        /// <summary>
        /// Backs getSupported(Rententyp.bavdirektzusage). The field and method names end in
        /// Direktzusageg, and both property and method use that spelling.
        /// </summary>
        public void setVersorgungswegBAVDirektzusagegSupported(bool value)
        {
            this.versorgungswegBAVDirektzusagegSupported = value;
        }

        public bool isVersorgungswegBAVDirektzusagegSupported()
        {
            return versorgungswegBAVDirektzusagegSupported;
        }

        /// <summary>
        /// getSupported maps Rententyp.kapitallebensversicherung to this switch. Because it starts
        /// false, the life insurance entry's texts exist before the channel counts as offered.
        /// </summary>
        public void setVersorgungswegLebensversicherungSupported(bool value)
        {
            this.versorgungswegLebensversicherungSupported = value;
        }

        public bool isVersorgungswegLebensversicherungSupported()
        {
            return versorgungswegLebensversicherungSupported;
        }
        
        /// <summary>
        /// Appends one entry per Rententyp and never clears the list first. Calling it again
        /// duplicates every entry. Lookups still return the first copy, and setters then update
        /// both copies.
        /// </summary>
        public void initVersorgungswegeTexte()
        {
            // Each entry takes the Rententyp, the report-hiding flag (false for every channel
            // here) and then nineteen texts in the constructor's parameter order. Keep that order
            // when adding a channel.
            versorgungswegeTexte.add(new VersorgungswegProduktvarianteText(
                    Rententyp.riester, 
                    false, 
                    "Riester-Rente", 
                    "Riester-Rente", 
                    "Riester-Rente", 
                    "Riester-Rente",
                    "Riester-Rente", 
                    "Riester-Rente", 
                    "Riester-Rente", 
                    "Riester-Rente", 
                    "Riester-Rente", 
                    "Riester-Rente",
                    "Riester", 
                    "Riester", 
                    "Riester", 
                    "Riester", 
                    "Riester", 
                    "Riester-Rente", 
                    "Riester-Rente", 
                    "Riester-Rente", 
                    "Riester"));

            // The long name fills only the first five texts here and DV the next ten, while
            // Riester keeps its long name for ten texts before five short ones. Both end with
            // three long texts and one short.
            versorgungswegeTexte.add(new VersorgungswegProduktvarianteText(
                     Rententyp.direktversicherung,
                     false,
                     "Direktversicherung",
                     "Direktversicherung",
                     "Direktversicherung",
                     "Direktversicherung",
                     "Direktversicherung",
                     "DV",
                     "DV",
                     "DV",
                     "DV",
                     "DV",
                     "DV",
                     "DV",
                     "DV",
                     "DV",
                     "DV",
                     "Direktversicherung",
                     "Direktversicherung",
                     "Direktversicherung",
                     "DV"));

            // Same layout as Riester: ten texts say Basisrente, five say Basis, then three
            // Basisrente and one Basis.
            versorgungswegeTexte.add(new VersorgungswegProduktvarianteText(
                    Rententyp.basisrente,
                    false,
                    "Basisrente",
                    "Basisrente",
                    "Basisrente",
                    "Basisrente",
                    "Basisrente",
                    "Basisrente",
                    "Basisrente",
                    "Basisrente",
                    "Basisrente",
                    "Basisrente",
                    "Basis",
                    "Basis",
                    "Basis",
                    "Basis",
                    "Basis",
                    "Basisrente",
                    "Basisrente",
                    "Basisrente",
                    "Basis"));

            // Same layout as Riester and Basisrente, with private Rente as the long text and
            // Privat as the short one.
            versorgungswegeTexte.add(new VersorgungswegProduktvarianteText(
                    Rententyp.klassischePrivatrente,
                    false,
                    "private Rente",
                    "private Rente",
                    "private Rente",
                    "private Rente",
                    "private Rente",
                    "private Rente",
                    "private Rente",
                    "private Rente",
                    "private Rente",
                    "private Rente",
                    "Privat",
                    "Privat",
                    "Privat",
                    "Privat",
                    "Privat",
                    "private Rente",
                    "private Rente",
                    "private Rente",
                    "Privat"));

            // Each of the four fund entries repeats one name in all nineteen positions, so
            // variants, print texts and short names of a fund channel all read the same.
            versorgungswegeTexte.add(new VersorgungswegProduktvarianteText(
                    Rententyp.investmentfonds1,
                    false,
                    "Investmentfonds",
                    "Investmentfonds",
                    "Investmentfonds",
                    "Investmentfonds",
                    "Investmentfonds",
                    "Investmentfonds",
                    "Investmentfonds",
                    "Investmentfonds",
                    "Investmentfonds",
                    "Investmentfonds",
                    "Investmentfonds",
                    "Investmentfonds",
                    "Investmentfonds",
                    "Investmentfonds",
                    "Investmentfonds",
                    "Investmentfonds",
                    "Investmentfonds",
                    "Investmentfonds",
                    "Investmentfonds"));

            versorgungswegeTexte.add(new VersorgungswegProduktvarianteText(
                    Rententyp.investmentfonds2,
                    false,
                    "Rentenfonds",
                    "Rentenfonds",
                    "Rentenfonds",
                    "Rentenfonds",
                    "Rentenfonds",
                    "Rentenfonds",
                    "Rentenfonds",
                    "Rentenfonds",
                    "Rentenfonds",
                    "Rentenfonds",
                    "Rentenfonds",
                    "Rentenfonds",
                    "Rentenfonds",
                    "Rentenfonds",
                    "Rentenfonds",
                    "Rentenfonds",
                    "Rentenfonds",
                    "Rentenfonds",
                    "Rentenfonds"));

            versorgungswegeTexte.add(new VersorgungswegProduktvarianteText(
                    Rententyp.investmentfonds3,
                    false,
                    "offene Immobilienfonds",
                    "offene Immobilienfonds",
                    "offene Immobilienfonds",
                    "offene Immobilienfonds",
                    "offene Immobilienfonds",
                    "offene Immobilienfonds",
                    "offene Immobilienfonds",
                    "offene Immobilienfonds",
                    "offene Immobilienfonds",
                    "offene Immobilienfonds",
                    "offene Immobilienfonds",
                    "offene Immobilienfonds",
                    "offene Immobilienfonds",
                    "offene Immobilienfonds",
                    "offene Immobilienfonds",
                    "offene Immobilienfonds",
                    "offene Immobilienfonds",
                    "offene Immobilienfonds",
                    "offene Immobilienfonds"));

            versorgungswegeTexte.add(new VersorgungswegProduktvarianteText(
                    Rententyp.investmentfonds4,
                    false,
                    "Mischfonds",
                    "Mischfonds",
                    "Mischfonds",
                    "Mischfonds",
                    "Mischfonds",
                    "Mischfonds",
                    "Mischfonds",
                    "Mischfonds",
                    "Mischfonds",
                    "Mischfonds",
                    "Mischfonds",
                    "Mischfonds",
                    "Mischfonds",
                    "Mischfonds",
                    "Mischfonds",
                    "Mischfonds",
                    "Mischfonds",
                    "Mischfonds",
                    "Mischfonds"));

            // The company pension entries use three lengths: five full names, five abbreviations
            // such as P-Kasse, five two-letter codes, then three full names and one code.
            versorgungswegeTexte.add(new VersorgungswegProduktvarianteText(
                    Rententyp.bavpensionskasse,
                    false,
                    "Pensionskasse",
                    "Pensionskasse",
                    "Pensionskasse",
                    "Pensionskasse",
                    "Pensionskasse",
                    "P-Kasse",
                    "P-Kasse",
                    "P-Kasse",
                    "P-Kasse",
                    "P-Kasse",
                    "PK", 
                    "PK", 
                    "PK", 
                    "PK", 
                    "PK", 
                    "Pensionskasse", 
                    "Pensionskasse", 
                    "Pensionskasse", 
                    "PK"));

            // Same five-five-five-three-one layout as Pensionskasse, with P-Fonds and PF as the
            // shorter forms.
            versorgungswegeTexte.add(new VersorgungswegProduktvarianteText(
                    Rententyp.bavpensionsfonds,
                    false,
                    "Pensionsfonds",
                    "Pensionsfonds",
                    "Pensionsfonds",
                    "Pensionsfonds",
                    "Pensionsfonds",
                    "P-Fonds",
                    "P-Fonds",
                    "P-Fonds",
                    "P-Fonds",
                    "P-Fonds",
                    "PF", 
                    "PF", 
                    "PF", 
                    "PF", 
                    "PF",
                    "Pensionsfonds",
                    "Pensionsfonds",
                    "Pensionsfonds",
                    "PF"));

            // Differs from Pensionskasse and Pensionsfonds in the eighteenth text, which is
            // U-Kasse rather than the full name. The ü in these literals relies on the source file
            // being read in the encoding it was saved with.
            versorgungswegeTexte.add(new VersorgungswegProduktvarianteText(
                    Rententyp.bavunterstuetzungskasse,
                    false,
                    "Unterstützungskasse",
                    "Unterstützungskasse",
                    "Unterstützungskasse",
                    "Unterstützungskasse",
                    "Unterstützungskasse",
                    "U-Kasse",
                    "U-Kasse",
                    "U-Kasse",
                    "U-Kasse",
                    "U-Kasse",
                    "UK", 
                    "UK", 
                    "UK", 
                    "UK", 
                    "UK", 
                    "Unterstützungskasse", 
                    "Unterstützungskasse", 
                    "U-Kasse", 
                    "UK"));

            // Unlike the other company pension entries, Direktzusage has no mid-length form: the
            // full name fills the first ten texts, then come five DZ, three full names and one DZ.
            versorgungswegeTexte.add(new VersorgungswegProduktvarianteText(
                    Rententyp.bavdirektzusage,
                    false,
                    "Direktzusage",
                    "Direktzusage",
                    "Direktzusage",
                    "Direktzusage",
                    "Direktzusage",
                    "Direktzusage",
                    "Direktzusage",
                    "Direktzusage",
                    "Direktzusage",
                    "Direktzusage",
                    "DZ", 
                    "DZ", 
                    "DZ", 
                    "DZ", 
                    "DZ",
                    "Direktzusage",
                    "Direktzusage",
                    "Direktzusage",
                    "DZ"));

            // Carries the same nineteen texts as the klassischePrivatrente entry, so displayed
            // names do not tell the two apart. getSupported has no case for
            // KLASSISCHE_RENTE_KAPITAL and returns false for it.
            versorgungswegeTexte.add(new VersorgungswegProduktvarianteText(
                    Rententyp.KLASSISCHE_RENTE_KAPITAL,
                    false,
                    "private Rente",
                    "private Rente",
                    "private Rente",
                    "private Rente",
                    "private Rente",
                    "private Rente",
                    "private Rente",
                    "private Rente",
                    "private Rente",
                    "private Rente",
                    "Privat",
                    "Privat",
                    "Privat",
                    "Privat",
                    "Privat",
                    "private Rente",
                    "private Rente",
                    "private Rente",
                    "Privat"));

            // The three CL_ entries follow the Riester layout, with Direktversicherung plus a
            // suffix as the long text and DV as the short code. None of them has a case in
            // getSupported.
            versorgungswegeTexte.add(new VersorgungswegProduktvarianteText(
                    Rententyp.CL_NO_GTD_RP_ANNUAL,
                    false,
                    "Direktversicherung jährlich",
                    "Direktversicherung jährlich",
                    "Direktversicherung jährlich",
                    "Direktversicherung jährlich",
                    "Direktversicherung jährlich",
                    "Direktversicherung jährlich",
                    "Direktversicherung jährlich",
                    "Direktversicherung jährlich",
                    "Direktversicherung jährlich",
                    "Direktversicherung jährlich",
                    "DV",
                    "DV",
                    "DV",
                    "DV",
                    "DV",
                    "Direktversicherung jährlich",
                    "Direktversicherung jährlich",
                    "Direktversicherung jährlich",
                    "DV"));

            // Differs from the annual entry only in the suffix of the long texts. The short code
            // stays DV.
            versorgungswegeTexte.add(new VersorgungswegProduktvarianteText(
                    Rententyp.CL_NO_GTD_RP_MONTHLY,
                    false,
                    "Direktversicherung monatlich",
                    "Direktversicherung monatlich",
                    "Direktversicherung monatlich",
                    "Direktversicherung monatlich",
                    "Direktversicherung monatlich",
                    "Direktversicherung monatlich",
                    "Direktversicherung monatlich",
                    "Direktversicherung monatlich",
                    "Direktversicherung monatlich",
                    "Direktversicherung monatlich",
                    "DV",
                    "DV",
                    "DV",
                    "DV",
                    "DV",
                    "Direktversicherung monatlich",
                    "Direktversicherung monatlich",
                    "Direktversicherung monatlich",
                    "DV"));

            // The capital entry uses the same layout and short code as the two CL_ entries above
            // it.
            versorgungswegeTexte.add(new VersorgungswegProduktvarianteText(
                    Rententyp.CL_CAPITAL,
                    false,
                    "Direktversicherung Kapital",
                    "Direktversicherung Kapital",
                    "Direktversicherung Kapital",
                    "Direktversicherung Kapital",
                    "Direktversicherung Kapital",
                    "Direktversicherung Kapital",
                    "Direktversicherung Kapital",
                    "Direktversicherung Kapital",
                    "Direktversicherung Kapital",
                    "Direktversicherung Kapital",
                    "DV",
                    "DV",
                    "DV",
                    "DV",
                    "DV",
                    "Direktversicherung Kapital",
                    "Direktversicherung Kapital",
                    "Direktversicherung Kapital",
                    "DV"));

            // Unlike the other channels, these texts are not uniform: a few positions say
            // Kapitallebensversicherung or Lebensversicherung, and the rest say fondsgebundene
            // Lebensversicherung.
            versorgungswegeTexte.add(new VersorgungswegProduktvarianteText(
                    Rententyp.kapitallebensversicherung,
                    false,
                    "Kapitallebensversicherung",
                    "fondsgebundene Lebensversicherung",
                    "fondsgebundene Lebensversicherung",
                    "fondsgebundene Lebensversicherung",
                    "fondsgebundene Lebensversicherung",
                    "Kapitallebensversicherung",
                    "fondsgebundene Lebensversicherung",
                    "fondsgebundene Lebensversicherung",
                    "fondsgebundene Lebensversicherung",
                    "fondsgebundene Lebensversicherung",
                    "fondsgebundene Lebensversicherung",
                    "fondsgebundene Lebensversicherung",
                    "fondsgebundene Lebensversicherung",
                    "fondsgebundene Lebensversicherung",
                    "fondsgebundene Lebensversicherung",
                    "Lebensversicherung",
                    "Lebensversicherung",
                    "fondsgebundene Lebensversicherung",
                    "fondsgebundene Lebensversicherung"));
        }

        /// <summary>
        /// The getter casts to the concrete ListJN type. If the Java-style setter was given a
        /// different IListJN implementation, reading this property throws InvalidCastException.
        /// </summary>
        public ListJN<VersorgungswegProduktvarianteText> VersorgungswegeTexte
        {
            // The cast applies to whatever the Java-style setter stored last. A null list passes
            // the cast and comes back as null.
            get { return (ListJN<VersorgungswegProduktvarianteText>)getVersorgungswegeTexte(); }
            // This setter takes only ListJN, so a list assigned here always passes the getter's
            // cast. Only setVersorgungswegeTexte can store another IListJN implementation.
            set { setVersorgungswegeTexte(value); }
        }

        /// <summary>
        /// Starts true from the field initializer. getSupported(Rententyp.riester) returns the same
        /// value through the Java-style getter.
        /// </summary>
        public bool IsVersorgungswegRiesterSupported
        {
            get { return versorgungswegRiesterSupported; }
            set { versorgungswegRiesterSupported = value; }
        }

        /// <summary>
        /// Starts true. getSupported reads this field for Rententyp.basisrente.
        /// </summary>
        public bool IsVersorgungswegBasisrenteSupported
        {
            get { return versorgungswegBasisrenteSupported; }
            set { versorgungswegBasisrenteSupported = value; }
        }

        /// <summary>
        /// Starts true. getSupported reads it for klassischePrivatrente only, not for
        /// KLASSISCHE_RENTE_KAPITAL.
        /// </summary>
        public bool IsVersorgungswegKlassischeRenteSupported
        {
            get { return versorgungswegKlassischeRenteSupported; }
            set { versorgungswegKlassischeRenteSupported = value; }
        }


        /// <summary>
        /// Starts true and answers getSupported for Rententyp.direktversicherung.
        /// </summary>
        public bool IsVersorgungswegBAVDirektversicherungSupported
        {
            get {
                return versorgungswegBAVDirektversicherungSupported; }
            set {
                versorgungswegBAVDirektversicherungSupported = value; }
        }

        /// <summary>
        /// Starts false. Setting it to true makes getSupported(Rententyp.investmentfonds1) return
        /// true.
        /// </summary>
        public bool IsVersorgungswegInvestmentFonds1Supported
        {
            get {
                return versorgungswegInvestmentFonds1Supported; }
            set {
                versorgungswegInvestmentFonds1Supported = value; }
        }

        /// <summary>
        /// Starts false and backs getSupported(Rententyp.investmentfonds2).
        /// </summary>
        public bool IsVersorgungswegInvestmentFonds2Supported
        {
            get {
                return versorgungswegInvestmentFonds2Supported; }
            set {
                versorgungswegInvestmentFonds2Supported = value; }
        }

        /// <summary>
        /// Starts false and backs getSupported(Rententyp.investmentfonds3).
        /// </summary>
        public bool IsVersorgungswegInvestmentFonds3Supported
        {
            get {
                return versorgungswegInvestmentFonds3Supported; }
            set {
                versorgungswegInvestmentFonds3Supported = value; }
        }

        /// <summary>
        /// Starts false and backs getSupported(Rententyp.investmentfonds4).
        /// </summary>
        public bool IsVersorgungswegInvestmentFonds4Supported
        {
            get {
                return versorgungswegInvestmentFonds4Supported; }
            set {
                versorgungswegInvestmentFonds4Supported = value; }
        }

        /// <summary>
        /// Starts false and backs getSupported(Rententyp.bavpensionskasse).
        /// </summary>
        public bool IsVersorgungswegBAVPensionskasseSupported
        {
            get {
                return versorgungswegBAVPensionskasseSupported; }
            set {
                versorgungswegBAVPensionskasseSupported = value; }
        }

        /// <summary>
        /// Starts false and backs getSupported(Rententyp.bavpensionsfonds).
        /// </summary>
        public bool IsVersorgungswegBAVPensionsfondsSupported
        {
            get {
                return versorgungswegBAVPensionsfondsSupported; }
            set {
                versorgungswegBAVPensionsfondsSupported = value; }
        }

        /// <summary>
        /// Starts false and backs getSupported(Rententyp.bavunterstuetzungskasse).
        /// </summary>
        public bool IsVersorgungswegBAVUnterstuetzungskasseSupported
        {
            get {
                return versorgungswegBAVUnterstuetzungskasseSupported; }
            set {
                versorgungswegBAVUnterstuetzungskasseSupported = value; }
        }

        /// <summary>
        /// Starts false and backs getSupported(Rententyp.bavdirektzusage). The property keeps the
        /// Direktzusageg spelling of the field.
        /// </summary>
        public bool IsVersorgungswegBAVDirektzusagegSupported
        {
            get {
                return versorgungswegBAVDirektzusagegSupported; }
            set {
                versorgungswegBAVDirektzusagegSupported = value; }
        }

        /// <summary>
        /// Starts false and backs getSupported(Rententyp.kapitallebensversicherung).
        /// </summary>
        public bool IsVersorgungswegLebensversicherungSupported
        {
            get {
                return versorgungswegLebensversicherungSupported; }
            set {
                versorgungswegLebensversicherungSupported = value; }
        }
  

        /// <summary>
        /// Maps each Rententyp to its switch. A Rententyp without a case here counts as not
        /// supported. A new channel therefore needs a case here as well as a field and an entry in
        /// initVersorgungswegeTexte.
        /// </summary>
        public bool getSupported(Rententyp rententyp)
        {
            // Each case calls the Java-style getter, so a value set through either the property or
            // the method is returned. Thirteen Rententyp values have a case. The seventeen entries
            // from initVersorgungswegeTexte include four more (KLASSISCHE_RENTE_KAPITAL,
            // CL_NO_GTD_RP_ANNUAL, CL_NO_GTD_RP_MONTHLY and CL_CAPITAL) that fall through to
            // false.
            switch (rententyp)
            {
                case Rententyp.basisrente:
                    return isVersorgungswegBasisrenteSupported();
                case Rententyp.direktversicherung:
                    return isVersorgungswegBAVDirektversicherungSupported();
                case Rententyp.bavdirektzusage:
                    return isVersorgungswegBAVDirektzusagegSupported();
                case Rententyp.bavpensionsfonds:
                    return isVersorgungswegBAVPensionsfondsSupported();
                case Rententyp.bavpensionskasse:
                    return isVersorgungswegBAVPensionskasseSupported();
                case Rententyp.bavunterstuetzungskasse:
                    return isVersorgungswegBAVUnterstuetzungskasseSupported();
                case Rententyp.investmentfonds1:
                    return isVersorgungswegInvestmentFonds1Supported();
                case Rententyp.investmentfonds2:
                    return isVersorgungswegInvestmentFonds2Supported();
                case Rententyp.investmentfonds3:
                    return isVersorgungswegInvestmentFonds3Supported();
                case Rententyp.investmentfonds4:
                    return isVersorgungswegInvestmentFonds4Supported();
                case Rententyp.kapitallebensversicherung:
                    return isVersorgungswegLebensversicherungSupported();
                case Rententyp.klassischePrivatrente:
                    return isVersorgungswegKlassischeRenteSupported();
                case Rententyp.riester:
                    return isVersorgungswegRiesterSupported();
            }

            // Reached only for Rententyp values that have no case above.
            return false;
        }
    }
}
