/*
 * Holds nine pension ways of a recommendation: Basisrente, classic private pension, the bAV
 * holder, four bAV routes, Riester and an investment fund. It wires each way's data-changed event
 * to doDataChangedEvent and passes the customer on to every way. Getters without the OhneCleanup
 * suffix first run cleanUp. When a customer is set, cleanup is enabled and the object is dirty,
 * cleanUp computes a needed saving rate for each way through a configured NoetigeSparrateUtil and
 * getNoetigeSparrate, and writes it into ways that are not ignored and not edited by the user. The
 * list methods build ranked product lists with suitability, and the net-pension method sums yearly
 * net pensions of implemented products. setKunde must come first, because cleanUp returns at once
 * without a customer.
 */
using System.Xml.Serialization;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Delegates;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using Common_Core.Basisklassen;
using Common_Core.Model.Adapter.BAV;
using Common_Core.Model.Adapter.BAV.Input;
using Common_Core.Model.Calc_Mapper;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten.Interfaces;
using Common_Core.Model.SzenarioDaten.Serializer;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
// ReSharper disable PossibleNullReferenceException

namespace Common_Core.Model.SzenarioDaten
{
    /// <summary>
    /// Serializable model object; the public properties at the end route through the get/set
    /// methods, so reading a property through them can trigger the recalculation in cleanUp.
    /// </summary>
    [System.Serializable]
    public class EmpfehlungRente : AbstractBaseObject
    {
        /// <summary>
        /// One-shot flag read by getRentenprodukteAsList: while true, the first ranked product with
        /// suitability EMPFOHLEN, GEEIGNET or UNKNOWN is marked for Umsetzung and the flag drops to
        /// false, so later calls mark nothing until it is set back to true.
        /// </summary>
        bool umsetzungSetzen = true;
        /// <summary>
        /// Product variant used in cleanUp for the Basisrente, the bAV ways and Riester, and for
        /// the investment fund's setValues, unless useVersorgungsluecke replaces it with the
        /// Versorgungslücke's variant.
        /// </summary>
        private Common_Base_Calc.Types.Enums.ProduktVariante defaultProduktVariante;
        /// <summary>
        /// Product variant used in cleanUp for the classic private pension and for computing (not
        /// storing) the investment fund's needed saving rate; the constructor fills it from the
        /// same config setting as defaultProduktVariante.
        /// </summary>
        private Common_Base_Calc.Types.Enums.ProduktVariante defaultProduktVariantePrivateRente;
        /// <summary>
        /// Selects the branch in getNoetigeSparrate; until set it holds the enum's default value,
        /// and any value other than BRUTTO or NETTO passes the needed saving rate through
        /// unchanged.
        /// </summary>
        private Common_Base_Calc.Types.Enums.ErmittlungsartNoetigeSparrate ermittlungsartNoetigeSparrate;
        /// <summary>
        /// Re-entry guard: true while the constructor runs and while cleanUp recalculates, so a
        /// cleanUp reached in that time skips the recalculation block and only clears the dirty
        /// flag.
        /// </summary>
        private bool inProgress;

        /// <summary>
        /// Master switch for cleanUp; when false, every cleanUp returns before any work and leaves
        /// the dirty flag as it is.
        /// </summary>
        private bool needCleanup = true;
        /// <summary>
        /// When true, getRentenProdukteAlle sorts its result with the list's own sort; the ordering
        /// comes from the list and its elements, not from this class.
        /// </summary>
        private bool rentenSorted = true;
        /// <summary>
        /// When true, cleanUp takes product variant and dynamisation from the scenario's
        /// Versorgungslücke instead of the two default variants and zero dynamisation.
        /// </summary>
        private bool useVersorgungsluecke;
        /// <summary>
        /// The nine ways below are created in the constructor and replaced by the setters; each
        /// setter re-registers doDataChangedEvent on the new object.
        /// </summary>
        private VersorgungsWegBasisrente versorgungsWegBasisrente;
        private VersorgungsWegBAVDirektzusage versorgungsWegBAVDirektzusage;
        private VersorgungsWegBAVPensionsfonds versorgungsWegBAVPensionsfonds;
        private VersorgungsWegBAVPensionskasse versorgungsWegBAVPensionskasse;
        private VersorgungsWegBAVUnterstuetzungskasse versorgungsWegBAVUnterstuetzungskasse;
        private VersorgungsWegBetrieblicheAltersVorsorge versorgungsWegBetrieblicheAltersVorsorge;
        /// <summary>
        /// Stored as the interface so initVersorgungswegInvestmentFonds can take any
        /// IVersorgungswegRente, but every getter and getRentenProdukteAlle cast it to
        /// VersorgungswegRente, so the object must also be of that type or the casts throw
        /// InvalidCastException.
        /// </summary>
        private IVersorgungswegRente versorgungswegInvestmentFonds;
        private VersorgungswegKlassischeRente versorgungswegKlassischeRente;
        private VersorgungsWegRiester versorgungsWegRiester;

        public EmpfehlungRente()
        {
            // Raised for the whole constructor so that any cleanUp reached while the ways are
            // being built and selected does not start a recalculation on a half-built object.
            inProgress = true;
            versorgungsWegBasisrente = new VersorgungsWegBasisrente();
            versorgungsWegBasisrente.registerDataChangedEvent(doDataChangedEvent);
            versorgungswegKlassischeRente = new VersorgungswegKlassischeRente();
            versorgungswegKlassischeRente.registerDataChangedEvent(doDataChangedEvent);
            versorgungsWegBetrieblicheAltersVorsorge = new VersorgungsWegBetrieblicheAltersVorsorge();
            versorgungsWegBetrieblicheAltersVorsorge.registerDataChangedEvent(doDataChangedEvent);
            versorgungsWegRiester = new VersorgungsWegRiester();
            versorgungsWegRiester.registerDataChangedEvent(doDataChangedEvent);
            versorgungsWegBAVPensionskasse = new VersorgungsWegBAVPensionskasse();
            versorgungsWegBAVPensionskasse.registerDataChangedEvent(doDataChangedEvent);
            versorgungsWegBAVPensionsfonds = new VersorgungsWegBAVPensionsfonds();
            versorgungsWegBAVPensionsfonds.registerDataChangedEvent(doDataChangedEvent);
            versorgungsWegBAVUnterstuetzungskasse = new VersorgungsWegBAVUnterstuetzungskasse();
            versorgungsWegBAVUnterstuetzungskasse.registerDataChangedEvent(doDataChangedEvent);
            versorgungsWegBAVDirektzusage = new VersorgungsWegBAVDirektzusage();
            versorgungsWegBAVDirektzusage.registerDataChangedEvent(doDataChangedEvent);
            // The investment fund goes through initVersorgungswegInvestmentFonds, which stores it
            // as the interface and subscribes doDataChangedEvent like the other ways.
            initVersorgungswegInvestmentFonds(new VersorgungswegInvestmendFonds());
            // Basisrente, Riester, classic pension, investment fund and the bAV holder start
            // selected; the Pensionskasse, Pensionsfonds, Unterstützungskasse and Direktzusage
            // ways are not selected here.
            versorgungsWegBasisrente.setSelektiert(true);
            versorgungsWegRiester.setSelektiert(true);
            versorgungswegKlassischeRente.setSelektiert(true);
            versorgungswegInvestmentFonds.setSelektiert(true);

            versorgungsWegBetrieblicheAltersVorsorge.setSelektiert(true);
            // Only the bAV holder is also marked as chosen; getAusgewaehltenBAVWegDVPKPF falls
            // back to Direktversicherung unless Pensionskasse or Pensionsfonds report
            // isAusgewaehlt.
            versorgungsWegBetrieblicheAltersVorsorge.setIstAusgewaehlt(true);
            // Both variants read the same config setting, so they start equal and only diverge
            // through their setters.
            defaultProduktVariante = ConfigManager.getInstance().getApplicationSettings().getDefaultProduktVariante_Enum();
            defaultProduktVariantePrivateRente = ConfigManager.getInstance().getApplicationSettings().getDefaultProduktVariante_Enum();
            useVersorgungsluecke = ConfigManager.getInstance().getApplicationSettings().isUseVersorgungsluecke();
            inProgress = false;
        }

        public void setUmsetzungSetzen(bool value)
        {
            umsetzungSetzen = value;
        }

        public bool isUmsetzungSetzen()
        {
            return umsetzungSetzen;
        }

        /// <summary>
        /// Sets the customer on the base object first and then on all nine ways; the single-way
        /// setters do not pass the customer on, so a way set after this call gets its customer only
        /// from a later setKunde.
        /// </summary>
        public override void setKunde(Kunde k)
        {
            base.setKunde(k);
            versorgungsWegBasisrente.setKunde(k);
            versorgungswegKlassischeRente.setKunde(k);
            versorgungsWegBetrieblicheAltersVorsorge.setKunde(k);
            versorgungsWegRiester.setKunde(k);
            versorgungswegInvestmentFonds.setKunde(k);
            versorgungsWegBAVPensionskasse.setKunde(k);
            versorgungsWegBAVPensionsfonds.setKunde(k);
            versorgungsWegBAVUnterstuetzungskasse.setKunde(k);
            versorgungsWegBAVDirektzusage.setKunde(k);
        }



        /// <summary>
        /// Replaces the way and subscribes doDataChangedEvent on the new object; no cleanUp runs
        /// here and the customer is not handed over.
        /// </summary>
        public void setVersorgungsWegBasisrente(VersorgungsWegBasisrente value)
        {
            versorgungsWegBasisrente = value;
            versorgungsWegBasisrente.registerDataChangedEvent(doDataChangedEvent);
        }


        /// <summary>
        /// Runs cleanUp before returning, so the returned way may carry freshly computed
        /// contributions; use the OhneCleanup variant where a recalculation must not be triggered.
        /// </summary>
        public VersorgungsWegBasisrente getVersorgungsWegBasisrente()
        {
            cleanUp();
            return versorgungsWegBasisrente;
        }

        /// <summary>
        /// Returns the stored way without calling cleanUp, so contributions may still be from
        /// before the last data change.
        /// </summary>
        public VersorgungsWegBasisrente getVersorgungsWegBasisrenteOhneCleanup()
        {
            return versorgungsWegBasisrente;
        }


        public void setVersorgungswegKlassischeRente(VersorgungswegKlassischeRente value)
        {
            versorgungswegKlassischeRente = value;
            versorgungswegKlassischeRente.registerDataChangedEvent(doDataChangedEvent);
        }

        public VersorgungswegKlassischeRente getVersorgungswegKlassischeRente()
        {
            cleanUp();
            return versorgungswegKlassischeRente;
        }

        public VersorgungswegKlassischeRente getVersorgungswegKlassischeRenteOhneCleanup()
        {
            return versorgungswegKlassischeRente;
        }


        public void setVersorgungsWegBetrieblicheAltersVorsorge(VersorgungsWegBetrieblicheAltersVorsorge value)
        {
            versorgungsWegBetrieblicheAltersVorsorge = value;
            versorgungsWegBetrieblicheAltersVorsorge.registerDataChangedEvent(doDataChangedEvent);
        }

        public VersorgungsWegBetrieblicheAltersVorsorge getVersorgungsWegBetrieblicheAltersVorsorge()
        {
            cleanUp();
            return versorgungsWegBetrieblicheAltersVorsorge;
        }

        public VersorgungsWegBetrieblicheAltersVorsorge getVersorgungsWegBetrieblicheAltersVorsorgeOhneCleanup()
        {
            return versorgungsWegBetrieblicheAltersVorsorge;
        }

        public void setVersorgungsWegRiester(VersorgungsWegRiester value)
        {
            versorgungsWegRiester = value;
            versorgungsWegRiester.registerDataChangedEvent(doDataChangedEvent);
        }

        public VersorgungsWegRiester getVersorgungsWegRiester()
        {
            cleanUp();
            return versorgungsWegRiester;
        }

        public VersorgungsWegRiester getVersorgungsWegRiesterOhneCleanup()
        {
            return versorgungsWegRiester;
        }


        public void setVersorgungsWegBAVPensionskasse(VersorgungsWegBAVPensionskasse value)
        {
            versorgungsWegBAVPensionskasse = value;
            versorgungsWegBAVPensionskasse.registerDataChangedEvent(doDataChangedEvent);
        }

        public VersorgungsWegBAVPensionskasse getVersorgungsWegBAVPensionskasse()
        {
            cleanUp();
            return versorgungsWegBAVPensionskasse;
        }

        public VersorgungsWegBAVPensionskasse getVersorgungsWegBAVPensionskasseOhneCleanup()
        {
            return versorgungsWegBAVPensionskasse;
        }


        public void setVersorgungsWegBAVPensionsfonds(VersorgungsWegBAVPensionsfonds value)
        {
            versorgungsWegBAVPensionsfonds = value;
            versorgungsWegBAVPensionsfonds.registerDataChangedEvent(doDataChangedEvent);
        }

        public VersorgungsWegBAVPensionsfonds getVersorgungsWegBAVPensionsfonds()
        {
            cleanUp();
            return versorgungsWegBAVPensionsfonds;
        }

        public VersorgungsWegBAVPensionsfonds getVersorgungsWegBAVPensionsfondsOhneCleanup()
        {
            return versorgungsWegBAVPensionsfonds;
        }

        public void setVersorgungsWegBAVUnterstuetzungskasse(VersorgungsWegBAVUnterstuetzungskasse value)
        {
            versorgungsWegBAVUnterstuetzungskasse = value;
            versorgungsWegBAVUnterstuetzungskasse.registerDataChangedEvent(doDataChangedEvent);
        }

        public VersorgungsWegBAVUnterstuetzungskasse getVersorgungsWegBAVUnterstuetzungskasse()
        {
            cleanUp();
            return versorgungsWegBAVUnterstuetzungskasse;
        }

        public VersorgungsWegBAVUnterstuetzungskasse getVersorgungsWegBAVUnterstuetzungskasseOhneCleanup()
        {
            return versorgungsWegBAVUnterstuetzungskasse;
        }

        public void setVersorgungsWegBAVDirektzusage(VersorgungsWegBAVDirektzusage value)
        {
            versorgungsWegBAVDirektzusage = value;
            versorgungsWegBAVDirektzusage.registerDataChangedEvent(doDataChangedEvent);
        }

        public VersorgungsWegBAVDirektzusage getVersorgungsWegBAVDirektzusage()
        {
            cleanUp();
            return versorgungsWegBAVDirektzusage;
        }

        public VersorgungsWegBAVDirektzusage getVersorgungsWegBAVDirektzusageOhneCleanup()
        {
            return versorgungsWegBAVDirektzusage;
        }


        /// <summary>
        /// Chooses how getNoetigeSparrate post-processes the value from NoetigeSparrateUtil; takes
        /// effect on the next cleanUp run.
        /// </summary>
        public void setErmittlungsartNoetigeSparrate(ErmittlungsartNoetigeSparrate value)
        {
            ermittlungsartNoetigeSparrate = value;
        }

        public ErmittlungsartNoetigeSparrate getErmittlungsartNoetigeSparrate()
        {
            return ermittlungsartNoetigeSparrate;
        }

        /// <summary>
        /// Adjusts a needed saving rate for one way. With BRUTTO, Direktversicherung, Pensionsfonds
        /// and Pensionskasse are capped at the maximum subsidised bAV contribution, e.g. needed
        /// 4000 and cap 3000 gives 3000, needed 2000 gives 2000; all other types pass unchanged.
        /// With NETTO the passed rate is ignored: Basisrente gets its maximum deductible saving for
        /// the insurance start year, every other type gets the Basisrente net contribution for that
        /// same maximum.
        /// </summary>
        public virtual decimal getNoetigeSparrate(VersorgungswegRente weg, VIPA vipa, decimal noetigeSparrate)
        {
            switch (getErmittlungsartNoetigeSparrate())
            {
                case ErmittlungsartNoetigeSparrate.BRUTTO:
                    switch (weg.getRententyp())
                    {
                        case Rententyp.BASISRENTE:
                            return noetigeSparrate;
                        case Rententyp.BAV_DIREKTVERSICHERUNG:
                            // The cap is computed for the person in vipa and the way's insurance
                            // start, so in cleanUp a spouse's cap applies when VIPA.PERSON2 is
                            // passed.
                            return System.Math.Min(noetigeSparrate, getProduktbeitragMaximalFoerderbarBAV(weg.getVersicherungsbeginnVI(), vipa));
                        case Rententyp.BAV_DIREKTZUSAGE:
                            return noetigeSparrate;
                        case Rententyp.BAV_PENSIONSFONDS: 
                            return System.Math.Min(noetigeSparrate, getProduktbeitragMaximalFoerderbarBAV(weg.getVersicherungsbeginnVI(), vipa));
                        case Rententyp.BAV_UNTERSTUETZUNGSKASSE:
                            return noetigeSparrate;
                        case Rententyp.BAV_PENSIONSKASSE: 
                            return System.Math.Min(noetigeSparrate, getProduktbeitragMaximalFoerderbarBAV(weg.getVersicherungsbeginnVI(), vipa));
                        default:
                            return noetigeSparrate;
                    }
                case ErmittlungsartNoetigeSparrate.NETTO:
                    if (weg.getRententyp() == Rententyp.BASISRENTE)
                    {
                        // Depends only on the way's insurance start year and the customer; the
                        // needed saving rate argument has no influence here.
                        return getSparleistungMaximalFoerderbarBasisrente(weg.getVersicherungsbeginnVI());
                    }
                    else
                    {
                        // Uses the given way's insurance start to find the maximum, but
                        // getNettobeitragBasisrente then prices it with the settings of the
                        // Basisrente field, not of this way.
                        return getNettobeitragBasisrente(getSparleistungMaximalFoerderbarBasisrente(weg.getVersicherungsbeginnVI()));
                    }
                default:
                    return noetigeSparrate;
            }
        }


        /// <summary>
        /// Builds a fresh mapper per call, gives it the current customer and asks for the maximum
        /// deductible Basisrente saving for the year of the insurance start.
        /// </summary>
        private decimal getSparleistungMaximalFoerderbarBasisrente(DateTimeJN versicherungsbeginn)
        {
            Calc_VersorgungswegBasisrente_Mapper mapper = new Calc_VersorgungswegBasisrente_Mapper();
            mapper.setKunde(getKunde());
            return mapper.berechneSparleistungMaximalFoerderbar(versicherungsbeginn.getYear());
        }

        /// <summary>
        /// Always asks the BAV service with Rententyp.BAV_DIREKTVERSICHERUNG and
        /// Beitragsvorgabe.MAXIMAL_FOERDERBAR, whichever bAV route asked, with the four trailing
        /// numeric inputs set to zero; the service's value is multiplied by 12, so 250 becomes 3000
        /// before it is compared with the needed saving rate.
        /// </summary>
        private decimal getProduktbeitragMaximalFoerderbarBAV(DateTimeJN versicherungsbeginn, VIPA vipa)
        {
            IInputBAV bavInput = new InputBAV(getKunde(), vipa, versicherungsbeginn, Beitragsvorgabe.MAXIMAL_FOERDERBAR, Rententyp.BAV_DIREKTVERSICHERUNG, 0, 0, 0, 0);
            BAVService bavService = new BAVService(bavInput, true);
            return bavService.getSparleistungMaximalFoerderbar() * 12;
        }

        /// <summary>
        /// Wraps the saving amount in a Betrag running from the calculation date's year to the year
        /// before PERSON1's pension begins, e.g. calculation year Y and pension start year R give Y
        /// to R-1, and lets the mapper turn it into a net contribution using the Basisrente field's
        /// pension start, lump sum, contribution variant, insurance start and future-saving flag.
        /// </summary>
        private decimal getNettobeitragBasisrente(decimal sparleistung)
        {
            Calc_VersorgungswegBasisrente_Mapper mapper = new Calc_VersorgungswegBasisrente_Mapper();
            mapper.setKunde(getKunde());
            Betrag sparbetragBasisrente = new Betrag(sparleistung, 0.0m, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.PERSON1).getYear() -1);
            return mapper.berechneNettobeitrag(sparbetragBasisrente, versorgungsWegBasisrente.getRentenbeginnJahr(), versorgungsWegBasisrente.getEinmalBeitrag(), versorgungsWegBasisrente.getBeitragsvariante(), versorgungsWegBasisrente.getVersicherungsbeginnVI(), versorgungsWegBasisrente.isBerechneMitZukuenftigeErsparnisAltEinkG());
        }
        
        /// <summary>
        /// Stores the fund way as the interface and subscribes doDataChangedEvent; used both by the
        /// constructor and by setVersorgungswegInvestmentFonds.
        /// </summary>
        public void initVersorgungswegInvestmentFonds(IVersorgungswegRente versorgungswegRente)
        {
            versorgungswegInvestmentFonds = versorgungswegRente;
            versorgungswegInvestmentFonds.registerDataChangedEvent(doDataChangedEvent);
        }

        public void setVersorgungswegInvestmentFonds(VersorgungswegRente value)
        {
            initVersorgungswegInvestmentFonds(value);
        }


        public VersorgungswegRente getVersorgungswegInvestmentFonds()
        {
            cleanUp();
            return (VersorgungswegRente)versorgungswegInvestmentFonds;
        }

        public VersorgungswegRente getVersorgungswegInvestmentFondsOhneCleanup()
        {
            return (VersorgungswegRente)versorgungswegInvestmentFonds;
        }


        /// <summary>
        /// Copies the suitability the scenario holds for the product's Rententyp onto the product;
        /// it needs a customer with a scenario, since it reads getKunde().getSzenario().
        /// </summary>
        public void setEignungProdukt(VersorgungswegRente rente)
        {
            rente.setEignung(getKunde().getSzenario().getEignungProdukt(rente.getRententyp()));
        }

        /// <summary>
        /// Runs cleanUp, takes all supported products (already rated and possibly sorted), drops
        /// the ignored ones and numbers the rest 1..n in list order. If umsetzungSetzen is still
        /// true, the first product rated EMPFOHLEN, GEEIGNET or UNKNOWN is marked for Umsetzung;
        /// e.g. ranks 1-3 with only rank 2 GEEIGNET mark rank 2 and clear the flag. Earlier
        /// Umsetzung marks are never reset here.
        /// </summary>
        public virtual IListJN<VersorgungswegRente> getRentenprodukteAsList()
        {
            IListJN<VersorgungswegRente> templisteKleiner = new ListJN<VersorgungswegRente>();
            cleanUp();
            IListJN<VersorgungswegRente> templisteGroesser = getRentenProdukteAlle();
            for (int i = 0; i < templisteGroesser.size(); i++)
            {
                if (!templisteGroesser.get(i).isIgnore())
                {
                    templisteKleiner.add(templisteGroesser.get(i));
                }
            }

            // Ranks and Umsetzung are written straight onto the shared way objects, so every
            // caller of this method, including the BAV lookup methods, changes them as a side
            // effect.
            for (int r = 0; r < templisteKleiner.size(); r++)
            {
                templisteKleiner.get(r).setRang(r + 1);
                if (umsetzungSetzen)
                {
                    if (templisteKleiner.get(r).getEignung() == Common_Base_Calc.Types.Enums.Eignung.EMPFOHLEN ||
                        templisteKleiner.get(r).getEignung() == Common_Base_Calc.Types.Enums.Eignung.GEEIGNET ||
                        templisteKleiner.get(r).getEignung() == Common_Base_Calc.Types.Enums.Eignung.UNKNOWN)
                    {
                        templisteKleiner.get(r).setUmsetzung(true);
                        umsetzungSetzen = false;
                    }
                }
            }
            return templisteKleiner;
        }

        /// <summary>
        /// True as soon as any of the nine ways is not ignored; it reads the fields directly, so no
        /// cleanUp runs and support status is not checked.
        /// </summary>
        public bool isEinRentenProduktSelektiert()
        {
            if (!versorgungsWegBasisrente.isIgnore())
            {
                return true;
            }
            if (!versorgungsWegBetrieblicheAltersVorsorge.isIgnore())
            {
                return true;
            }
            if (!versorgungsWegBAVPensionskasse.isIgnore())
            {
                return true;
            }
            if (!versorgungsWegBAVPensionsfonds.isIgnore())
            {
                return true;
            }
            if (!versorgungsWegBAVUnterstuetzungskasse.isIgnore())
            {
                return true;
            }
            if (!versorgungsWegBAVDirektzusage.isIgnore())
            {
                return true;
            }
            if (!versorgungsWegRiester.isIgnore())
            {
                return true;
            }
            if (!versorgungswegKlassischeRente.isIgnore())
            {
                return true;
            }
            if (!versorgungswegInvestmentFonds.isIgnore())
            {
                return true;
            }
            return false;
        }

        public void setRentenSorted(bool value)
        {
            rentenSorted = value;
        }

        public bool isRentenSorted()
        {
            return rentenSorted;
        }

        /// <summary>
        /// Collects the supported ways in the fixed order Basisrente, bAV holder, Pensionskasse,
        /// Pensionsfonds, Unterstützungskasse, Direktzusage, Riester, classic pension, investment
        /// fund, and refreshes each one's suitability on the way. Ignored ways stay in, and no
        /// cleanUp runs here; callers wanting fresh contributions go through
        /// getRentenprodukteAsList.
        /// </summary>
        public virtual IListJN<VersorgungswegRente> getRentenProdukteAlle()
        {
            IListJN<VersorgungswegRente> templisteKleiner = new ListJN<VersorgungswegRente>();

            if (versorgungsWegBasisrente.isSupported())
            {
                setEignungProdukt(versorgungsWegBasisrente);
                templisteKleiner.add(versorgungsWegBasisrente);
            }

            if (versorgungsWegBetrieblicheAltersVorsorge.isSupported())
            {
                setEignungProdukt(versorgungsWegBetrieblicheAltersVorsorge);
                templisteKleiner.add(versorgungsWegBetrieblicheAltersVorsorge);
            }
            if (versorgungsWegBAVPensionskasse.isSupported())
            {
                setEignungProdukt(versorgungsWegBAVPensionskasse);
                templisteKleiner.add(versorgungsWegBAVPensionskasse);
            }
            if (versorgungsWegBAVPensionsfonds.isSupported())
            {
                setEignungProdukt(versorgungsWegBAVPensionsfonds);
                templisteKleiner.add(versorgungsWegBAVPensionsfonds);
            }
            if (versorgungsWegBAVUnterstuetzungskasse.isSupported())
            {
                setEignungProdukt(versorgungsWegBAVUnterstuetzungskasse);
                templisteKleiner.add(versorgungsWegBAVUnterstuetzungskasse);
            }
            if (versorgungsWegBAVDirektzusage.isSupported())
            {
                setEignungProdukt(versorgungsWegBAVDirektzusage);
                templisteKleiner.add(versorgungsWegBAVDirektzusage);
            }
            if (versorgungsWegRiester.isSupported())
            {
                setEignungProdukt(versorgungsWegRiester);
                templisteKleiner.add(versorgungsWegRiester);
            }
            if (versorgungswegKlassischeRente.isSupported())
            {
                setEignungProdukt(versorgungswegKlassischeRente);
                templisteKleiner.add(versorgungswegKlassischeRente);
            }
            if (versorgungswegInvestmentFonds.isSupported())
            {
                setEignungProdukt((VersorgungswegRente)versorgungswegInvestmentFonds);
                templisteKleiner.add((VersorgungswegRente)versorgungswegInvestmentFonds);
            }


            // Without sorting, the result keeps the fixed insertion order, which then also decides
            // ranks and which product gets the Umsetzung mark.
            if (isRentenSorted())
                templisteKleiner.sort();
            return templisteKleiner;
        }


        /// <summary>
        /// Turning this off makes every cleanUp-running getter behave like its OhneCleanup twin.
        /// </summary>
        public void setNeedCleanup(bool value)
        {
            needCleanup = value;
        }

        public bool isNeedCleanup()
        {
            return needCleanup;
        }

        /// <summary>
        /// Pensionskasse wins over Pensionsfonds when both report isAusgewaehlt; if neither does,
        /// Direktversicherung is returned. Both checks go through the cleanUp-running getters.
        /// </summary>
        public virtual Rententyp getAusgewaehltenBAVWegDVPKPF()
        {
            if (getVersorgungsWegBAVPensionskasse().isAusgewaehlt())
            {
                return Rententyp.BAV_PENSIONSKASSE;
            }
            if (getVersorgungsWegBAVPensionsfonds().isAusgewaehlt())
            {
                return Rententyp.BAV_PENSIONSFONDS;
            }
            return Rententyp.BAV_DIREKTVERSICHERUNG;
        }

        /// <summary>
        /// Unterstützungskasse if it reports isAusgewaehlt, otherwise Direktzusage; the check runs
        /// cleanUp through the getter.
        /// </summary>
        public virtual Rententyp getAusgewaehltenBAVWegUKDZ()
        {
            if (getVersorgungsWegBAVUnterstuetzungskasse().isAusgewaehlt())
            {
                return Rententyp.BAV_UNTERSTUETZUNGSKASSE;
            }
            return Rententyp.BAV_DIREKTZUSAGE;
        }


        /// <summary>
        /// Looks the chosen type up among the ranked, non-ignored products; if it is ignored or
        /// unsupported, the bAV holder is returned instead, even when the chosen type was
        /// Pensionskasse or Pensionsfonds. Going through getRentenprodukteAsList also re-ranks
        /// products and may set an Umsetzung mark.
        /// </summary>
        public VersorgungswegRente getAusgewaehltenBAVVersorgungsWegDVPKPF()
        {
            Rententyp weg = getAusgewaehltenBAVWegDVPKPF();
            foreach (VersorgungswegRente rente in getRentenprodukteAsList())
            {
                if (rente.getRententyp() == weg)
                {
                    return rente;
                }
            }
            return getVersorgungsWegBetrieblicheAltersVorsorge();
        }


        /// <summary>
        /// Same lookup for the Unterstützungskasse/Direktzusage pair; when no match is in the
        /// ranked list, the Unterstützungskasse way is returned, also when Direktzusage was the
        /// chosen type.
        /// </summary>
        public VersorgungswegRente getAusgewaehltenBAVVersorgungsWegUKDZ()
        {
            Rententyp weg = getAusgewaehltenBAVWegUKDZ();
            foreach (VersorgungswegRente rente in getRentenprodukteAsList())
            {
                if (rente.getRententyp() == weg)
                {
                    return rente;
                }
            }
            return getVersorgungsWegBAVUnterstuetzungskasse();
        }


        /// <summary>
        /// Builds on getRentenprodukteAsList, so it runs cleanUp and the one-time Umsetzung marking
        /// first, then keeps only the entries that are not ignored and flagged for Umsetzung, in
        /// rank order.
        /// </summary>
        public virtual IListJN<VersorgungswegRente> getUmgesetzteRentenprodukteAsList()
        {
            IListJN<VersorgungswegRente> templisteKleiner = getRentenprodukteAsList();
            IListJN<VersorgungswegRente> templisteGroesser = new ListJN<VersorgungswegRente>();

            for (int i = 0; i < templisteKleiner.size(); i++)
            {
                if (!templisteKleiner.get(i).isIgnore() && templisteKleiner.get(i).isUmsetzung())
                {
                    templisteGroesser.add(templisteKleiner.get(i));
                }
            }
            return templisteGroesser;
        }

        /// <summary>
        /// Zu jedem Jahr werden hier die Rentenleistungen aller ausgewählten Produkt rausgesucht 
        /// und in einer Liste aufsummiert
        /// </summary>
        /// <returns>Liste wo alle Rentenleistungen aller ausgewählten Produkte zu jedem Jahr enthalten sind</returns>

        public IListJN<BetragDatum> getIstNettoRenteUmgesetzteRentenProdukte()
        {
            // Result stays empty when every way is ignored or the longest benefit phase has no
            // entries.
            IListJN<BetragDatum> gesamtversorgung = new ListJN<BetragDatum>(); //Liste

            // The longest VersorgungVI benefit phase among non-ignored ways sets the number of
            // years. The comparison is strict, so on a tie the earlier way in this order keeps the
            // lead, and a non-ignored Basisrente is taken first even with zero entries.
            int max = 0;
            VersorgungswegRente produkt = null;

            if (!versorgungsWegBasisrente.isIgnore())
            {
                max = versorgungsWegBasisrente.getVersorgungsweg().getVersorgungVI().getLeistungsphase().size();
                produkt = versorgungsWegBasisrente;
            }


            if (!versorgungswegKlassischeRente.isIgnore() && max < versorgungswegKlassischeRente.getVersorgungsweg().getVersorgungVI().getLeistungsphase().size())
            {
                max = versorgungswegKlassischeRente.getVersorgungsweg().getVersorgungVI().getLeistungsphase().size();
                produkt = versorgungswegKlassischeRente;
            }


            if (!versorgungsWegBetrieblicheAltersVorsorge.isIgnore() && max < versorgungsWegBetrieblicheAltersVorsorge.getVersorgungsweg().getVersorgungVI().getLeistungsphase().size())
            {
                max = versorgungsWegBetrieblicheAltersVorsorge.getVersorgungsweg().getVersorgungVI().getLeistungsphase().size();
                produkt = versorgungsWegBetrieblicheAltersVorsorge;
            }

            if (!versorgungsWegBAVPensionskasse.isIgnore() && max < versorgungsWegBAVPensionskasse.getVersorgungsweg().getVersorgungVI().getLeistungsphase().size())
            {
                max = versorgungsWegBAVPensionskasse.getVersorgungsweg().getVersorgungVI().getLeistungsphase().size();
                produkt = versorgungsWegBAVPensionskasse;
            }


            if (!versorgungsWegBAVPensionsfonds.isIgnore() && max < versorgungsWegBAVPensionsfonds.getVersorgungsweg().getVersorgungVI().getLeistungsphase().size())
            {
                max = versorgungsWegBAVPensionsfonds.getVersorgungsweg().getVersorgungVI().getLeistungsphase().size();
                produkt = versorgungsWegBAVPensionsfonds;
            }

            if (!versorgungsWegBAVUnterstuetzungskasse.isIgnore() && max < versorgungsWegBAVUnterstuetzungskasse.getVersorgungsweg().getVersorgungVI().getLeistungsphase().size())
            {
                max = versorgungsWegBAVUnterstuetzungskasse.getVersorgungsweg().getVersorgungVI().getLeistungsphase().size();
                produkt = versorgungsWegBAVUnterstuetzungskasse;
            }

            if (!versorgungsWegBAVDirektzusage.isIgnore() && max < versorgungsWegBAVDirektzusage.getVersorgungsweg().getVersorgungVI().getLeistungsphase().size())
            {
                max = versorgungsWegBAVDirektzusage.getVersorgungsweg().getVersorgungVI().getLeistungsphase().size();
                produkt = versorgungsWegBAVDirektzusage;
            }


            if (!versorgungsWegRiester.isIgnore() && max < versorgungsWegRiester.getVersorgungsweg().getVersorgungVI().getLeistungsphase().size())
            {
                max = versorgungsWegRiester.getVersorgungsweg().getVersorgungVI().getLeistungsphase().size();
                produkt = versorgungsWegRiester;
            }

            if (!versorgungswegInvestmentFonds.isIgnore() && max < versorgungswegInvestmentFonds.getVersorgungsweg().getVersorgungVI().getLeistungsphase().size())
            {
                max = versorgungswegInvestmentFonds.getVersorgungsweg().getVersorgungVI().getLeistungsphase().size();
                produkt = (VersorgungswegRente)versorgungswegInvestmentFonds;
            }

            // Year values come from the chosen product's VersorgungGesamt benefit phase, while max
            // was measured on VersorgungVI, so the Gesamt list must hold at least max entries for
            // the index lookup to succeed.
            if (produkt != null)
            {
                // For each year, every way that is both marked for Umsetzung and not ignored adds
                // the net pension of its matching year entry. The product that set the length may
                // itself add nothing; e.g. Basisrente 20 years and Riester 25 years give 25 rows.
                for (int jahr = 0; jahr < max; jahr++)
                {
                    BetragDatum betragJahr = new BetragDatum();
                    betragJahr.setJahr(produkt.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase().get(jahr).getAuszahlungsjahr());

                    if (versorgungsWegBasisrente.isUmsetzung() && !versorgungsWegBasisrente.isIgnore())
                    {
                        // ListHelper finds the entry for the year of this row, so products whose
                        // benefit phases start in different years are still summed per calendar
                        // year.
                        var leistungsphase = ListHelper.getJahresItemLeistungsphase(versorgungsWegBasisrente.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase(), betragJahr.getJahr());
                        betragJahr.setBetragswert(betragJahr.getBetragswert() + leistungsphase.getNettorente());
                    }
                    if (versorgungsWegBetrieblicheAltersVorsorge.isUmsetzung() && !versorgungsWegBetrieblicheAltersVorsorge.isIgnore())
                    {
                        var leistungsphase = ListHelper.getJahresItemLeistungsphase(versorgungsWegBetrieblicheAltersVorsorge.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase(), betragJahr.getJahr());
                        betragJahr.setBetragswert(betragJahr.getBetragswert() + leistungsphase.getNettorente());
                    }
                    if (versorgungsWegBAVPensionskasse.isUmsetzung() && !versorgungsWegBAVPensionskasse.isIgnore())
                    {
                        var leistungsphase = ListHelper.getJahresItemLeistungsphase(versorgungsWegBAVPensionskasse.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase(), betragJahr.getJahr());
                        betragJahr.setBetragswert(betragJahr.getBetragswert() + leistungsphase.getNettorente());
                    }
                    if (versorgungsWegBAVPensionsfonds.isUmsetzung() && !versorgungsWegBAVPensionsfonds.isIgnore())
                    {
                        var leistungsphase = ListHelper.getJahresItemLeistungsphase(versorgungsWegBAVPensionsfonds.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase(), betragJahr.getJahr());
                        betragJahr.setBetragswert(betragJahr.getBetragswert() + leistungsphase.getNettorente());
                    }
                    if (versorgungsWegBAVUnterstuetzungskasse.isUmsetzung() && !versorgungsWegBAVUnterstuetzungskasse.isIgnore())
                    {
                        var leistungsphase = ListHelper.getJahresItemLeistungsphase(versorgungsWegBAVUnterstuetzungskasse.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase(), betragJahr.getJahr());
                        betragJahr.setBetragswert(betragJahr.getBetragswert() + leistungsphase.getNettorente());
                    }
                    if (versorgungsWegBAVDirektzusage.isUmsetzung() && !versorgungsWegBAVDirektzusage.isIgnore())
                    {
                        var leistungsphase = ListHelper.getJahresItemLeistungsphase(versorgungsWegBAVDirektzusage.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase(), betragJahr.getJahr());
                        betragJahr.setBetragswert(betragJahr.getBetragswert() + leistungsphase.getNettorente());
                    }
                    if (versorgungswegKlassischeRente.isUmsetzung() && !versorgungswegKlassischeRente.isIgnore())
                    {
                        var leistungsphase = ListHelper.getJahresItemLeistungsphase(versorgungswegKlassischeRente.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase(), betragJahr.getJahr());
                        betragJahr.setBetragswert(betragJahr.getBetragswert() + leistungsphase.getNettorente());
                    }
                    if (versorgungsWegRiester.isUmsetzung() && !versorgungsWegRiester.isIgnore())
                    {
                        var leistungsphase = ListHelper.getJahresItemLeistungsphase(versorgungsWegRiester.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase(), betragJahr.getJahr());
                        betragJahr.setBetragswert(betragJahr.getBetragswert() + leistungsphase.getNettorente());
                    }
                    if (versorgungswegInvestmentFonds.isUmsetzung() && !versorgungswegInvestmentFonds.isIgnore())
                    {
                        var leistungsphase = ListHelper.getJahresItemLeistungsphase(versorgungswegInvestmentFonds.getVersorgungsweg().getVersorgungGesamt().getLeistungsphase(), betragJahr.getJahr());
                        betragJahr.setBetragswert(betragJahr.getBetragswert() + leistungsphase.getNettorente());
                    }

                    // Each year gets its own BetragDatum starting from the new object's value
                    // before the additions above.
                    gesamtversorgung.add(betragJahr);
                }
            }
            return gesamtversorgung;
        }

        /// <summary>
        /// Used by the next cleanUp run unless useVersorgungsluecke is set, in which case the
        /// Versorgungslücke's variant replaces it.
        /// </summary>
        public void setDefaultProduktVariante(Common_Base_Calc.Types.Enums.ProduktVariante value)
        {
            defaultProduktVariante = value;
        }

        public Common_Base_Calc.Types.Enums.ProduktVariante getDefaultProduktVariante()
        {
            return defaultProduktVariante;
        }


        /// <summary>
        /// Feeds the classic pension and the fund's needed-saving calculation in cleanUp; ignored
        /// there too when useVersorgungsluecke is set.
        /// </summary>
        public void setDefaultProduktVariantePrivateRente(Common_Base_Calc.Types.Enums.ProduktVariante value)
        {
            defaultProduktVariantePrivateRente = value;
        }

        public Common_Base_Calc.Types.Enums.ProduktVariante getDefaultProduktVariantePrivateRente()
        {
            return defaultProduktVariantePrivateRente;
        }


        /// <summary>
        /// Decides whether cleanUp reads variant and dynamisation from the scenario's
        /// Versorgungslücke; the constructor takes the initial value from the application settings.
        /// </summary>
        public void setUseVersorgungsluecke(bool value)
        {
            useVersorgungsluecke = value;
        }

        public bool isUseVersorgungsluecke()
        {
            return useVersorgungsluecke;
        }

        /// <summary>
        /// Recalculates contributions only when a customer exists, cleanup is enabled and the
        /// object is dirty; any of these missing returns at once and leaves the dirty flag
        /// untouched. Each non-ignored way without a user-changed contribution gets a needed saving
        /// rate from NoetigeSparrateUtil, adjusted by getNoetigeSparrate. Afterwards the dirty flag
        /// is cleared even if inProgress caused the block to be skipped.
        /// </summary>
        protected override void cleanUp()
        {
            if (getKunde() == null)
                return;

            if (!isNeedCleanup())
                return;

            if (!isDirty())
                return;

            if (!inProgress)
            {
                inProgress = true;
                Common_Base_Calc.Types.Enums.ProduktVariante noetigeSparrateVariante = getDefaultProduktVariante();
                Common_Base_Calc.Types.Enums.ProduktVariante privateRenteVariante = getDefaultProduktVariantePrivateRente();
                // Stays zero unless the Versorgungslücke supplies a value; it is passed to
                // NoetigeSparrateUtil and into the classic pension and fund setValues.
                decimal dynamisierung = 0;

                if (isUseVersorgungsluecke())
                {
                    noetigeSparrateVariante = getKunde().getSzenario().getVersorgungsluecke().getProduktVariante();
                    privateRenteVariante = getKunde().getSzenario().getVersorgungsluecke().getProduktVariante();
                    dynamisierung = getKunde().getSzenario().getVersorgungsluecke().getDynamisierung();
                }
                // The util class is named in the application definition and created by reflection,
                // so its concrete calculation can differ per configuration; the cast requires it
                // to be a NoetigeSparrateUtil.
                NoetigeSparrateUtil nsUtil = (NoetigeSparrateUtil)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getNoetigeSparrateUtil());

                if (!versorgungsWegBasisrente.isIgnore() && !versorgungsWegBasisrente.isBeitragDurchUserGeaendert())
                {
                    decimal nseBasis = nsUtil.getNoetigeSparrate(Rententyp.BASISRENTE, getKunde(), dynamisierung, noetigeSparrateVariante);
                    // Only the Basisrente gets its product variant set separately before
                    // setValues; the other ways receive the variant only through setValues.
                    versorgungsWegBasisrente.setProduktVariante(noetigeSparrateVariante);
                    versorgungsWegBasisrente.setValues(getNoetigeSparrate(versorgungsWegBasisrente, VIPA.PERSON1, nseBasis), noetigeSparrateVariante, false);
                }
                if (!versorgungswegKlassischeRente.isIgnore() && !versorgungswegKlassischeRente.isBeitragDurchUserGeaendert())
                {
                    decimal nseKlassRente = nsUtil.getNoetigeSparrate(Rententyp.KLASSISCHE_RENTE, getKunde(), dynamisierung, privateRenteVariante);
                    // The classic pension is filled with Beitragsvorgabe.NOETIG and uses the
                    // private-pension variant both for the needed saving rate and for storing.
                    versorgungswegKlassischeRente.setValues(false, Beitragsvorgabe.NOETIG, getNoetigeSparrate(versorgungswegKlassischeRente, VIPA.PERSON1, nseKlassRente), dynamisierung, privateRenteVariante, false);
                }
                // For the bAV ways, a married customer gets the amount on PERSON1 with zero for
                // PERSON2 if the prospect can do bAV, otherwise on PERSON2 with zero for PERSON1
                // if the spouse can. The PERSON2 cap in BRUTTO mode is then computed for the
                // spouse. If neither can, or a single prospect cannot, nothing is written.
                if (!versorgungsWegBetrieblicheAltersVorsorge.isIgnore() && !versorgungsWegBetrieblicheAltersVorsorge.isBeitragDurchUserGeaendert())
                {
                    decimal nse = nsUtil.getNoetigeSparrate(Rententyp.BAV_DIREKTVERSICHERUNG, getKunde(), dynamisierung, noetigeSparrateVariante);
                    if (getKunde().isVerheiratet())
                    {
                        if (getKunde().getInteressent().isBAVfaehig())
                        {
                            versorgungsWegBetrieblicheAltersVorsorge.setValues(getNoetigeSparrate(versorgungsWegBetrieblicheAltersVorsorge, VIPA.PERSON1, nse), 0, noetigeSparrateVariante, false);
                        }
                        else if (getKunde().getEhegatte().isBAVfaehig())
                        {
                            versorgungsWegBetrieblicheAltersVorsorge.setValues(0, getNoetigeSparrate(versorgungsWegBetrieblicheAltersVorsorge, VIPA.PERSON2, nse), noetigeSparrateVariante, false);
                        }
                    }
                    else
                    {
                        // A single customer uses the shorter setValues overload, which takes only
                        // the prospect's amount.
                        if (getKunde().getInteressent().isBAVfaehig())
                        {
                            versorgungsWegBetrieblicheAltersVorsorge.setValues(getNoetigeSparrate(versorgungsWegBetrieblicheAltersVorsorge, VIPA.PERSON1, nse), noetigeSparrateVariante, false);
                        }
                    }
                }
                if (!versorgungsWegBAVPensionskasse.isIgnore() && !versorgungsWegBAVPensionskasse.isBeitragDurchUserGeaendert())
                {
                    decimal nse = nsUtil.getNoetigeSparrate(Rententyp.BAV_PENSIONSKASSE, getKunde(), dynamisierung, noetigeSparrateVariante);
                    if (getKunde().isVerheiratet())
                    {
                        if (getKunde().getInteressent().isBAVfaehig())
                        {
                            versorgungsWegBAVPensionskasse.setValues(getNoetigeSparrate(versorgungsWegBAVPensionskasse, VIPA.PERSON1, nse), 0, noetigeSparrateVariante, false);
                        }
                        else if (getKunde().getEhegatte().isBAVfaehig())
                        {
                            versorgungsWegBAVPensionskasse.setValues(0, getNoetigeSparrate(versorgungsWegBAVPensionskasse, VIPA.PERSON2, nse), noetigeSparrateVariante, false);
                        }
                    }
                    else
                    {
                        if (getKunde().getInteressent().isBAVfaehig())
                        {
                            versorgungsWegBAVPensionskasse.setValues(getNoetigeSparrate(versorgungsWegBAVPensionskasse, VIPA.PERSON1, nse), noetigeSparrateVariante, false);
                        }
                    }
                }
                // Unlike the other bAV ways, the needed saving rate is computed before the
                // user-change check, so the util runs even when the stored contribution is then
                // left alone; the result written is the same.
                if (!versorgungsWegBAVPensionsfonds.isIgnore())
                {
                    decimal nse = nsUtil.getNoetigeSparrate(Rententyp.BAV_PENSIONSFONDS, getKunde(), dynamisierung, noetigeSparrateVariante);
                    if (!versorgungsWegBAVPensionsfonds.isBeitragDurchUserGeaendert())
                    {
                        if (getKunde().isVerheiratet())
                        {
                            if (getKunde().getInteressent().isBAVfaehig())
                            {
                                versorgungsWegBAVPensionsfonds.setValues(getNoetigeSparrate(versorgungsWegBAVPensionsfonds, VIPA.PERSON1, nse), 0, noetigeSparrateVariante, false);
                            }
                            else if (getKunde().getEhegatte().isBAVfaehig())
                            {
                                versorgungsWegBAVPensionsfonds.setValues(0, getNoetigeSparrate(versorgungsWegBAVPensionsfonds, VIPA.PERSON2, nse), noetigeSparrateVariante, false);
                            }
                        }
                        else
                        {
                            if (getKunde().getInteressent().isBAVfaehig())
                            {
                                versorgungsWegBAVPensionsfonds.setValues(getNoetigeSparrate(versorgungsWegBAVPensionsfonds, VIPA.PERSON1, nse), noetigeSparrateVariante, false);
                            }
                        }
                    }
                }
                if (!versorgungsWegBAVUnterstuetzungskasse.isIgnore() && !versorgungsWegBAVUnterstuetzungskasse.isBeitragDurchUserGeaendert())
                {
                    decimal nse = nsUtil.getNoetigeSparrate(Rententyp.BAV_UNTERSTUETZUNGSKASSE, getKunde(), dynamisierung, noetigeSparrateVariante);
                    if (getKunde().isVerheiratet())
                    {
                        if (getKunde().getInteressent().isBAVfaehig())
                        {
                            versorgungsWegBAVUnterstuetzungskasse.setValues(getNoetigeSparrate(versorgungsWegBAVUnterstuetzungskasse, VIPA.PERSON1, nse), 0, noetigeSparrateVariante, false);
                        }
                        else if (getKunde().getEhegatte().isBAVfaehig())
                        {
                            versorgungsWegBAVUnterstuetzungskasse.setValues(0, getNoetigeSparrate(versorgungsWegBAVUnterstuetzungskasse, VIPA.PERSON2, nse), noetigeSparrateVariante, false);
                        }
                    }
                    else
                    {
                        if (getKunde().getInteressent().isBAVfaehig())
                        {
                            versorgungsWegBAVUnterstuetzungskasse.setValues(getNoetigeSparrate(versorgungsWegBAVUnterstuetzungskasse, VIPA.PERSON1, nse), noetigeSparrateVariante, false);
                        }
                    }
                }
                if (!versorgungsWegBAVDirektzusage.isIgnore() && !versorgungsWegBAVDirektzusage.isBeitragDurchUserGeaendert())
                {
                    decimal nse = nsUtil.getNoetigeSparrate(Rententyp.BAV_DIREKTZUSAGE, getKunde(), dynamisierung, noetigeSparrateVariante);
                    if (getKunde().isVerheiratet())
                    {
                        if (getKunde().getInteressent().isBAVfaehig())
                        {
                            versorgungsWegBAVDirektzusage.setValues(getNoetigeSparrate(versorgungsWegBAVDirektzusage, VIPA.PERSON1, nse), 0, noetigeSparrateVariante, false);
                        }
                        else if (getKunde().getEhegatte().isBAVfaehig())
                        {
                            versorgungsWegBAVDirektzusage.setValues(0, getNoetigeSparrate(versorgungsWegBAVDirektzusage, VIPA.PERSON2, nse), noetigeSparrateVariante, false);
                        }
                    }
                    else
                    {
                        if (getKunde().getInteressent().isBAVfaehig())
                        {
                            versorgungsWegBAVDirektzusage.setValues(getNoetigeSparrate(versorgungsWegBAVDirektzusage, VIPA.PERSON1, nse), noetigeSparrateVariante, false);
                        }
                    }
                }

                // Riester is only touched when the prospect is förderfähig, and then it is given
                // the value 0 rather than a computed needed saving rate.
                if (!versorgungsWegRiester.isIgnore() && getKunde().getInteressent().isFoerderfaehig() && !versorgungsWegRiester.isBeitragDurchUserGeaendert())
                {
                    versorgungsWegRiester.setValues(0, noetigeSparrateVariante, false);
                }

                if (!versorgungswegInvestmentFonds.isIgnore() && !versorgungswegInvestmentFonds.isBeitragDurchUserGeaendert())
                {
                    // The fund's rate is calculated as for a classic pension with the
                    // private-pension variant, but stored with noetigeSparrateVariante.
                    decimal nseKlassRente = nsUtil.getNoetigeSparrate(Rententyp.KLASSISCHE_RENTE, getKunde(), dynamisierung, privateRenteVariante);
                    versorgungswegInvestmentFonds.setValues(false, Beitragsvorgabe.NOETIG, getNoetigeSparrate((VersorgungswegRente)versorgungswegInvestmentFonds, VIPA.PERSON1, nseKlassRente), dynamisierung, noetigeSparrateVariante, false);
                }
                inProgress = false;
            }
            // Runs after an actual recalculation and also after a skipped one, so a cleanUp
            // reached during inProgress still marks the object clean.
            setDirty(false);
        }

        /// <summary>
        /// Property form of the Umsetzung flag, mapped onto the get/set methods.
        /// </summary>
        public bool UmsetzungSetzen
        {
            get { return isUmsetzungSetzen(); }
            set { setUmsetzungSetzen(value); }
        }

        /// <summary>
        /// Property wrappers over the cleanUp-running getters and the registering setters; setting
        /// a property swaps the way object and subscribes doDataChangedEvent, without passing on
        /// the customer.
        /// </summary>
        public VersorgungsWegBasisrente VersorgungsWegBasisrente
        {
            get { return getVersorgungsWegBasisrente(); }
            set { setVersorgungsWegBasisrente(value); }
        }


        public VersorgungswegKlassischeRente VersorgungswegKlassischeRente
        {
            get { return getVersorgungswegKlassischeRente(); }
            set { setVersorgungswegKlassischeRente(value); }
        }


        public VersorgungsWegBetrieblicheAltersVorsorge VersorgungsWegBetrieblicheAltersVorsorge
        {
            get { return getVersorgungsWegBetrieblicheAltersVorsorge(); }
            set { setVersorgungsWegBetrieblicheAltersVorsorge(value); }
        }

        public VersorgungsWegRiester VersorgungsWegRiester
        {
            get { return getVersorgungsWegRiester(); }
            set { setVersorgungsWegRiester(value); }
        }


        public VersorgungsWegBAVPensionskasse VersorgungsWegBAVPensionskasse
        {
            get { return getVersorgungsWegBAVPensionskasse(); }
            set { setVersorgungsWegBAVPensionskasse(value); }
        }


        public VersorgungsWegBAVPensionsfonds VersorgungsWegBAVPensionsfonds
        {
            get { return getVersorgungsWegBAVPensionsfonds(); }
            set { setVersorgungsWegBAVPensionsfonds(value); }
        }


        public VersorgungsWegBAVUnterstuetzungskasse VersorgungsWegBAVUnterstuetzungskasse
        {
            get { return getVersorgungsWegBAVUnterstuetzungskasse(); }
            set { setVersorgungsWegBAVUnterstuetzungskasse(value); }
        }


        public VersorgungsWegBAVDirektzusage VersorgungsWegBAVDirektzusage
        {
            get { return getVersorgungsWegBAVDirektzusage(); }
            set { setVersorgungsWegBAVDirektzusage(value); }
        }

        /// <summary>
        /// The XmlElement attribute routes this property through
        /// DerivedClassSerializer&lt;VersorgungswegRente&gt;; the constructor's default is a
        /// VersorgungswegInvestmendFonds, so the runtime type can differ from the declared one, and
        /// the setter stores it through initVersorgungswegInvestmentFonds.
        /// </summary>
        [XmlElement(Type = typeof(DerivedClassSerializer<VersorgungswegRente>))]
        public VersorgungswegRente VersorgungswegInvestmentFonds
        {
            get { return getVersorgungswegInvestmentFonds(); }
            set { setVersorgungswegInvestmentFonds(value); }
        }
    }
}
