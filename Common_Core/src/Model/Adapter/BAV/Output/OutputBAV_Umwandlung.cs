
/*
 * Holds the results of one calculation as plain decimal values behind paired get/set methods,
 * exposed through IOutputBAV_Umwandlung. Each setter stores its argument unchanged in one private
 * field, and the matching getter returns that field, with no validation, rounding or link between
 * fields. Totals, splits and rates are therefore only what a caller wrote. None is computed from
 * the others, so the code that fills an instance must keep related values consistent. A value that
 * was never set reads as 0, and a later write replaces the earlier one.
 */
namespace Common_Core.Model.Adapter.BAV.Output {
    /// <summary>OutputBAV_Umwandlung</summary>
    public class OutputBAV_Umwandlung : IOutputBAV_Umwandlung 
{

        /// <summary>
        /// Every field is a decimal that starts at 0, so any getter whose setter was never called
        /// returns 0 rather than failing; decimal stores cent amounts in base ten without binary
        /// rounding.
        /// </summary>
        private decimal agZuschuss;
        private decimal bavAGZuschuss;
        private decimal bavArbeitgeberbeitrag;
        private decimal bavArbeitnehmerbeitrag;
        private decimal bavBeitrag;
        /// <summary>
        /// The 363 and 100 contribution fields are independent, so writing one never changes
        /// another; a caller that splits one contribution across them must make the parts add up
        /// itself.
        /// </summary>
        private decimal bavBeitrag363AGNurSteuerFrei;
        private decimal bavBeitrag100AGSteuerFrei;
        private decimal bavBeitrag363AGSteuerFrei;
        private decimal bavBeitrag363AGSteuerPflicht;
        /// <summary>
        /// The FuerErsparnis variant is a separate field from bavBeitrag100AgsvFrei, so the two can
        /// hold different values for the same run.
        /// </summary>
        private decimal bavBeitrag100AgsvFrei;
        private decimal bavBeitrag100AgsvFreiFuerErsparnis;
        private decimal bavBeitrag363AgsvFrei;
        /// <summary>
        /// The OhneVL variant is its own field and is not derived from bavBeitrag363AgsvFrei, nor
        /// from vlzuschuss or vlGesamtBeitrag.
        /// </summary>
        private decimal bavBeitrag363AGSVFreiOhneVL;


        private decimal bavBeitrag363ANNurSteuerFrei;
        private decimal bavBeitrag363AnSteuerFrei;
        private decimal bavBeitrag363ANSteuerPflicht;
        private decimal bavBeitrag363AnsvFrei;
        private decimal bavBeitragAN;
        private decimal bavBeitragSteuer;

        /// <summary>
        /// The spelling differs from the other bav fields; this one backs setBAVBeitragSVFrei and
        /// getBAVBeitragSVFrei.
        /// </summary>
        private decimal bAVBeitragSV;
        private decimal bavBeitragUKDZAGSVFrei;
        private decimal bavBeitragUKDZAGSVFreiOhneVL;
        private decimal bavBeitragUKDZANNurSteuerFrei;
        private decimal bavBeitragUkdzansvFrei;
        /// <summary>
        /// The fields without a suffix (beitragAV, beitragKV, beitragPV, beitragRV) back the
        /// accessors that end in AN, while the _AG fields back those that end in AG.
        /// </summary>
        private decimal beitragAV;
        private decimal beitragAV_AG;
        private decimal beitragKV;
        private decimal beitragKV_AG;
        private decimal beitragPV;
        private decimal beitragPV_AG;
        /// <summary>
        /// beitragRV and its GesetzlicheRente and Versorgungswerk fields are three independent
        /// values. Setting 80 and 20 on the parts leaves beitragRV at whatever was last set, or 0.
        /// </summary>
        private decimal beitragRV;
        private decimal beitragRV_GesetzlicheRente;
        private decimal beitragRV_Versorgungswerk;
        private decimal beitragRV_AG;
        private decimal beitragRV_AG_GesetzlicheRente;
        private decimal beitragRV_AG_Versorgungswerk;
        /// <summary>
        /// Rates are stored only for the AG side. No scale is enforced, so whether a rate is held
        /// as a fraction or as a percentage depends entirely on the caller.
        /// </summary>
        private decimal beitragssatzAV_AG;
        private decimal beitragssatzKV_AG;
        private decimal beitragssatzPV_AG;
        private decimal beitragssatzRV_AG;
        private decimal bruttoAV_AN;
        private decimal bruttoKV_AN;
        private decimal bruttoPV_AN;
        private decimal bruttoRV_AN;
        private decimal bruttoAV_AG;
        private decimal bruttoKV_AG;
        private decimal bruttoPV_AG;
        private decimal bruttoRV_AG;
        /// <summary>
        /// Backs setGesamtBrutto and getGesamtBrutto; it is separate from steuerBrutto and from the
        /// per-branch brutto fields above.
        /// </summary>
        private decimal bruttoverdienst;
        private decimal gesamtAG;
        private decimal kirchensteuer;
        private decimal lohnsteuer;
        private decimal nettoauszahlung;
        private decimal nettoverdienst;
        private decimal pauschalsteuer;

        private decimal soli;
        private decimal steuerBrutto;
        private decimal steuerGesamt;
        /// <summary>
        /// Kept apart from svBruttoAN and svBruttoAG, so later writes to those two leave this value
        /// as it was last set.
        /// </summary>
        private decimal svBruttoInitial;


        private decimal svBruttoAN;


        private decimal svBruttoAG;

        private decimal svGesamtAG;
        private decimal svGesamtAN;
        private decimal vlGesamtBeitrag;
        /// <summary>
        /// Backs setVLBeitragAG and getVLBeitragAG; vlGesamtBeitrag is a separate field and is not
        /// updated when this one changes.
        /// </summary>
        private decimal vlzuschuss;
        private decimal zuschussPKV;
        private decimal zuschussPKVPPV;
        private decimal zuschussPPV;
        /// <summary>
        /// The three umlage fields each have their own accessor pair and are not included in
        /// gesamtAG or svGesamtAG by this class.
        /// </summary>
        private decimal umlage1;
        private decimal umlage2;
        private decimal umlage3;
        /// <summary>
        /// Returns the stored value even when svBruttoAN or svBruttoAG were set later, because
        /// nothing recomputes it.
        /// </summary>
        public decimal getSVBruttoInitial()
{
            return svBruttoInitial;
        }

        public void setSVBruttoInitial(decimal svBruttoInitial1)
{
            this.svBruttoInitial = svBruttoInitial1;
        }

        public decimal getSVBruttoAN()
{
            return svBruttoAN;
        }

        public void setSVBruttoAN(decimal svBruttoAN1)
{
            this.svBruttoAN = svBruttoAN1;
        }

        public decimal getSVBruttoAG()
{
            return svBruttoAG;
        }

        public void setSVBruttoAG(decimal svBruttoAG1)
{
            this.svBruttoAG = svBruttoAG1;
        }



        /// <summary>
        /// Stores the tax base as given; it has no link to bruttoverdienst, so both must be set if
        /// both are read.
        /// </summary>
        public void setSteuerBrutto(decimal brutto)
{
            this.steuerBrutto = brutto;
        }

        public decimal getSteuerBrutto()
{
            return steuerBrutto;
        }


        /// <summary>
        /// Writes beitragRV, the AN value, which is the field without a suffix.
        /// </summary>
        public void setRVBeitragAN(decimal beitrag)
{
            this.beitragRV = beitrag;
        }

        public decimal getRVBeitragAN()
{
            return beitragRV;
        }


        /// <summary>
        /// The part is stored alone and is not added into beitragRV, so getRVBeitragAN does not
        /// change when this setter is called.
        /// </summary>
        public void setRVBeitragGesetzlicheRenteAN(decimal beitrag)
{
            this.beitragRV_GesetzlicheRente = beitrag;
        }


        public decimal getRVBeitragGesetzlicheRenteAN()
{
            return beitragRV_GesetzlicheRente;
        }


        public void setRVBeitragVersorgungswerkAN(decimal beitrag)
{
            this.beitragRV_Versorgungswerk = beitrag;
        }


        public decimal getRVBeitragVersorgungswerkAN()
{
            return beitragRV_Versorgungswerk;
        }


        public void setAVBeitragAN(decimal beitrag)
{
            this.beitragAV = beitrag;
        }

        public decimal getAVBeitragAN()
{
            return beitragAV;
        }


        public void setKVBeitragAN(decimal beitrag)
{
            this.beitragKV = beitrag;
        }

        public decimal getKVBeitragAN()
{
            return beitragKV;
        }


        public void setPVBeitragAN(decimal beitrag)
{
            this.beitragPV = beitrag;
        }

        public decimal getPVBeitragAN()
{
            return beitragPV;
        }

        /// <summary>
        /// The tax accessors use short names: LST reads and writes lohnsteuer, KIST kirchensteuer
        /// and SOLZ soli. Setting them does not update steuerGesamt.
        /// </summary>
        public void setLST(decimal lohnsteuer1)
{
            this.lohnsteuer = lohnsteuer1;
        }

        public decimal getLST()
{
            return lohnsteuer;
        }


        public void setKIST(decimal kirchensteuer1)
{
            this.kirchensteuer = kirchensteuer1;
        }

        public decimal getKIST()
{
            return kirchensteuer;
        }


        public void setSOLZ(decimal soli1)
{
            this.soli = soli1;
        }

        public decimal getSOLZ()
{
            return soli;
        }


        /// <summary>
        /// The method name says VLBeitragAG but the field is vlzuschuss. It is independent of
        /// vlGesamtBeitrag.
        /// </summary>
        public void setVLBeitragAG(decimal vlzuschuss1)
{
            this.vlzuschuss = vlzuschuss1;
        }

        public decimal getVLBeitragAG()
{
            return vlzuschuss;
        }

        /// <summary>
        /// The getter name ends in SteuerFrei while the field is bavBeitragSteuer. The setter below
        /// writes the same field.
        /// </summary>
        public decimal getBAVBeitragSteuerFrei()
{
            return bavBeitragSteuer;
        }

        public void setBAVBeitragSteuerFrei(decimal beitrag)
{
            this.bavBeitragSteuer = beitrag;
        }

        public void setBAVBeitrag100AGSVFrei(decimal value)
{
            this.bavBeitrag100AgsvFrei = value;
        }

        public decimal getBAVBeitrag100AGSVFrei()
{
            return bavBeitrag100AgsvFrei;
        }

        /// <summary>
        /// Writes only the FuerErsparnis field; setBAVBeitrag100AGSVFrei leaves it unchanged, and
        /// the reverse also holds.
        /// </summary>
        public void setBAVBeitrag100AGSVFreiFuerErsparnis(decimal value)
{
            this.bavBeitrag100AgsvFreiFuerErsparnis = value;
        }

        public decimal getBAVBeitrag100AGSVFreiFuerErsparnis()
{
            return bavBeitrag100AgsvFreiFuerErsparnis;
        }

        public void setBAVBeitrag363AGSVFrei(decimal value)
{
            this.bavBeitrag363AgsvFrei = value;
        }

        public decimal getBAVBeitrag363AGSVFrei()
{
            return bavBeitrag363AgsvFrei;
        }


        public void setBAVBeitrag363ANSVFrei(decimal value)
{
            this.bavBeitrag363AnsvFrei = value;
        }


        public decimal getBAVBeitrag363ANSVFrei()
{
            return bavBeitrag363AnsvFrei;
        }


        /// <summary>
        /// The setter is named setBAVBeitragUKDZANSVFrei but its getter is
        /// getBeitragBAVUKDZANSVFrei, with the words in another order; both use
        /// bavBeitragUkdzansvFrei.
        /// </summary>
        public void setBAVBeitragUKDZANSVFrei(decimal value)
{
            this.bavBeitragUkdzansvFrei = value;

        }

        public decimal getBeitragBAVUKDZANSVFrei()
{
            return bavBeitragUkdzansvFrei;
        }


        public void setBAVBeitrag100AGSteuerFrei(decimal value)
{
            this.bavBeitrag100AGSteuerFrei = value;
        }

        public decimal getBAVBeitrag100AGSteuerFrei()
{
            return bavBeitrag100AGSteuerFrei;
        }


        public void setBAVBeitrag363AGSteuerFrei(decimal value)
{
            this.bavBeitrag363AGSteuerFrei = value;
        }

        public decimal getBAVBeitrag363AGSteuerFrei()
{
            return bavBeitrag363AGSteuerFrei;
        }


        public void setBAVBeitrag363ANSteuerFrei(decimal value)
{
            this.bavBeitrag363AnSteuerFrei = value;
        }

        public decimal getBAVBeitrag363ANSteuerFrei()
{
            return bavBeitrag363AnSteuerFrei;
        }


        /// <summary>
        /// NurSteuerFrei, SteuerFrei and SteuerPflicht are three separate AG fields, and writing
        /// one never adjusts the others.
        /// </summary>
        public void setBAVBeitrag363AGNurSteuerFrei(decimal value)
{
            this.bavBeitrag363AGNurSteuerFrei = value;
        }

        public decimal getBAVBeitrag363AGNurSteuerFrei()
{
            return bavBeitrag363AGNurSteuerFrei;
        }


        public void setBAVBeitrag363AGSteuerPflicht(decimal value)
{
            this.bavBeitrag363AGSteuerPflicht = value;
        }

        public decimal getBAVBeitrag363AGSteuerPflicht()
{
            return bavBeitrag363AGSteuerPflicht;
        }


        public void setBAVBeitrag363ANNurSteuerFrei(decimal value)
{
            this.bavBeitrag363ANNurSteuerFrei = value;
        }

        public decimal getBAVBeitrag363ANNurSteuerFrei()
{
            return bavBeitrag363ANNurSteuerFrei;
        }


        public void setBAVBeitrag363ANSteuerPflicht(decimal value)
{
            this.bavBeitrag363ANSteuerPflicht = value;
        }

        public decimal getBAVBeitrag363ANSteuerPflicht()
{
            return bavBeitrag363ANSteuerPflicht;
        }


        public void setBAVBeitragUKDZANNurSteuerFrei(decimal value)
{
            this.bavBeitragUKDZANNurSteuerFrei = value;
        }

        /// <summary>
        /// As with the SVFrei pair, the getter starts with getBeitragBAV while its setter starts
        /// with setBAV.
        /// </summary>
        public decimal getBeitragBAVUKDZANNurSteuerFrei()
{
            return bavBeitragUKDZANNurSteuerFrei;
        }


        public void setBAVBeitragUKDZAGSVFrei(decimal value)
{
            this.bavBeitragUKDZAGSVFrei = value;
        }

        public decimal getBAVBeitragUKDZAGSVFrei()
{
            return bavBeitragUKDZAGSVFrei;
        }


        /// <summary>
        /// Writes bavAGZuschuss, not bavArbeitgeberbeitrag, which is set only through
        /// setBAVBeitragAGMitBestand.
        /// </summary>
        public void setBAVBeitragAG(decimal bavzuschuss1)
{
            this.bavAGZuschuss = bavzuschuss1;
        }

        public decimal getBAVBeitragAG()
{
            return bavAGZuschuss;
        }


        /// <summary>
        /// The MitBestand total lives in bavBeitrag and is not the sum of the AG and AN MitBestand
        /// fields.
        /// </summary>
        public void setBAVBeitragMitBestand(decimal bavBeitrag1)
{
            this.bavBeitrag = bavBeitrag1;
        }
        public decimal getBAVBeitragMitBestand()
{
            return bavBeitrag;
        }

        public void setVlGesamtBeitrag(decimal beitrag)
{
            this.vlGesamtBeitrag = beitrag;
        }

        public decimal getVlGesamtBeitrag()
{
            return vlGesamtBeitrag;
        }

        /// <summary>
        /// nettoauszahlung is separate from nettoverdienst, so setting one leaves the other at its
        /// last value.
        /// </summary>
        public void setNettoauszahlung(decimal netto)
{
            this.nettoauszahlung = netto;
        }

        public decimal getNettoauszahlung()
{
            return nettoauszahlung;
        }

        /// <summary>
        /// Writes beitragRV_AG, the AG total, which is independent of the GesetzlicheRente and
        /// Versorgungswerk AG parts.
        /// </summary>
        public void setRVBeitragAG(decimal beitrag)
{
            this.beitragRV_AG = beitrag;
        }

        public decimal getRVBeitragAG()
{
            return beitragRV_AG;
        }


        public void setRVBeitragGesetzlicheRenteAG(decimal beitrag)
{
            this.beitragRV_AG_GesetzlicheRente = beitrag;
        }


        public decimal getRVBeitragGesetzlicheRenteAG()
{
            return beitragRV_AG_GesetzlicheRente;
        }


        public void setRVBeitragVersorgungswerkAG(decimal beitrag)
{
            this.beitragRV_AG_Versorgungswerk = beitrag;
        }


        public decimal getRVBeitragVersorgungswerkAG()
{
            return beitragRV_AG_Versorgungswerk;
        }


        public void setAVBeitragAG(decimal beitrag)
{
            this.beitragAV_AG = beitrag;
        }

        public decimal getAVBeitragAG()
{
            return beitragAV_AG;
        }


        public void setKVBeitragAG(decimal beitrag)
{
            this.beitragKV_AG = beitrag;
        }

        public decimal getKVBeitragAG()
{
            return beitragKV_AG;
        }


        public void setPVBeitragAG(decimal beitrag)
{
            this.beitragPV_AG = beitrag;
        }

        public decimal getPVBeitragAG()
{
            return beitragPV_AG;
        }

        /// <summary>
        /// The total is stored as given. After setting KV 100 and PV 20, getSVGesamtAN still
        /// returns 0 until this setter is called.
        /// </summary>
        public void setSVGesamtAN(decimal svGesamt1)
{
            this.svGesamtAN = svGesamt1;
        }

        public decimal getSVGesamtAN()
{
            return svGesamtAN;
        }


        /// <summary>
        /// svGesamtAG and gesamtAG are different fields; writing this one does not change
        /// getGesamtAG.
        /// </summary>
        public void setSVGesamtAG(decimal svGesamtAg)
{
            this.svGesamtAG = svGesamtAg;
        }

        public decimal getSVGesamtAG()
{
            return svGesamtAG;
        }


        /// <summary>
        /// Holds whatever AG total the caller supplies. Neither the branch contributions nor the
        /// umlage fields feed into it here.
        /// </summary>
        public void setGesamtAG(decimal gesamtAG1)
{
            this.gesamtAG = gesamtAG1;
        }

        public decimal getGesamtAG()
{
            return gesamtAG;
        }

        public void setPauschalsteuer(decimal pauschalsteuer1)
{
            this.pauschalsteuer = pauschalsteuer1;
        }

        public decimal getPauschalsteuer()
{
            return pauschalsteuer;
        }

        /// <summary>
        /// Stored as given. Setting lohnsteuer, kirchensteuer, soli or pauschalsteuer afterwards
        /// leaves this value unchanged.
        /// </summary>
        public void setSteuerGesamt(decimal steuerGesamt1)
{
            this.steuerGesamt = steuerGesamt1;
        }

        public decimal getSteuerGesamt()
{
            return steuerGesamt;
        }


        /// <summary>
        /// agZuschuss is separate from zuschussPKV, zuschussPPV and zuschussPKVPPV.
        /// </summary>
        public void setAGZuschuss(decimal zuschuss)
{
            this.agZuschuss = zuschuss;
        }

        public decimal getAGZuschuss()
{
            return agZuschuss;
        }


        /// <summary>
        /// Any decimal is accepted, including zero or a negative rate. No range is checked.
        /// </summary>
        public void setSatzRV_AG(decimal beitragssatz)
{
            this.beitragssatzRV_AG = beitragssatz;
        }

        public decimal getSatzRV_AG()
{
            return beitragssatzRV_AG;
        }


        public void setSatzAV_AG(decimal beitragssatz)
{
            this.beitragssatzAV_AG = beitragssatz;
        }

        public decimal getSatzAV_AG()
{
            return beitragssatzAV_AG;
        }


        public void setSatzKV_AG(decimal beitragssatz)
{
            this.beitragssatzKV_AG = beitragssatz;
        }

        public decimal getSatzKV_AG()
{
            return beitragssatzKV_AG;
        }


        public void setSatzPV_AG(decimal beitragssatz)
{
            this.beitragssatzPV_AG = beitragssatz;
        }

        public decimal getSatzPV_AG()
{
            return beitragssatzPV_AG;
        }

        /// <summary>
        /// The method name says GesamtBrutto but the field is bruttoverdienst.
        /// </summary>
        public void setGesamtBrutto(decimal value)
{
            this.bruttoverdienst = value;
        }

        public decimal getGesamtBrutto()
{
            return bruttoverdienst;
        }

        public void setNettoverdienst(decimal value)
{
            this.nettoverdienst = value;
        }

        public decimal getNettoverdienst()
{
            return nettoverdienst;
        }

        /// <summary>
        /// The per-branch AN bases are stored independently of svBruttoAN and of one another.
        /// </summary>
        public void setRVBruttoAN(decimal value)
{
            this.bruttoRV_AN = value;
        }

        public decimal getRVBruttoAN()
{
            return bruttoRV_AN;
        }

        public void setAVBruttoAN(decimal value)
{
            this.bruttoAV_AN = value;
        }

        public decimal getAVBruttoAN()
{
            return bruttoAV_AN;
        }

        public void setKVBruttoAN(decimal value)
{
            this.bruttoKV_AN = value;
        }

        public decimal getKVBruttoAN()
{
            return bruttoKV_AN;
        }

        public void setPVBruttoAN(decimal value)
{
            this.bruttoPV_AN = value;
        }

        public decimal getPVBruttoAN()
{
            return bruttoPV_AN;
        }

        /// <summary>
        /// The AG-side bases are separate fields from the AN-side ones, so the two sides can differ
        /// for the same branch.
        /// </summary>
        public void setRVBruttoAG(decimal value)
{
            this.bruttoRV_AG = value;
        }

        public decimal getRVBruttoAG()
{
            return bruttoRV_AG;
        }

        public void setAVBruttoAG(decimal value)
{
            this.bruttoAV_AG = value;
        }

        public decimal getAVBruttoAG()
{
            return bruttoAV_AG;
        }

        public void setKVBruttoAG(decimal value)
{
            this.bruttoKV_AG = value;
        }

        public decimal getKVBruttoAG()
{
            return bruttoKV_AG;
        }

        public void setPVBruttoAG(decimal value)
{
            this.bruttoPV_AG = value;
        }

        public decimal getPVBruttoAG()
{
            return bruttoPV_AG;
        }

        /// <summary>
        /// Writes bavArbeitgeberbeitrag, which differs from the field behind setBAVBeitragAG.
        /// </summary>
        public void setBAVBeitragAGMitBestand(decimal beitrag)
{
            this.bavArbeitgeberbeitrag = beitrag;
        }

        public decimal getBAVBeitragAGMitBestand()
{
            return bavArbeitgeberbeitrag;
        }


        public void setBAVBeitragANMitBestand(decimal beitrag)
{
            this.bavArbeitnehmerbeitrag = beitrag;
        }

        public decimal getBAVBeitragANMitBestand()
{
            return bavArbeitnehmerbeitrag;
        }


        /// <summary>
        /// Writes bAVBeitragSV, a single value that is independent of every 100, 363 and UKDZ
        /// SVFrei field.
        /// </summary>
        public void setBAVBeitragSVFrei(decimal bAvBeitragSv)
{
            this.bAVBeitragSV = bAvBeitragSv;
        }

        public decimal getBAVBeitragSVFrei()
{
            return bAVBeitragSV;
        }

        /// <summary>
        /// The combined PKVPPV field is not derived from the separate PKV and PPV fields set
        /// further below.
        /// </summary>
        public void setAGZuschussPKVPPV(decimal zuschuss)
{
            this.zuschussPKVPPV = zuschuss;
        }

        public decimal getAGZuschussPKVPPV()
{
            return zuschussPKVPPV;
        }


        /// <summary>
        /// bavBeitragAN is distinct from bavArbeitnehmerbeitrag, which backs the MitBestand AN
        /// accessors.
        /// </summary>
        public void setBAVBeitragAN(decimal value)
        {
            this.bavBeitragAN = value;
        }

        public decimal getBAVBeitragAN()
        {
            return bavBeitragAN;
        }

        /// <summary>
        /// Stores the OhneVL variant without reference to the VL fields or to
        /// bavBeitrag363AgsvFrei.
        /// </summary>
        public void setBAVBeitrag363AGSVFreiOhneVL(decimal bavBeitrag363AGSVFreiOhneVL1)
        {
            this.bavBeitrag363AGSVFreiOhneVL = bavBeitrag363AGSVFreiOhneVL1;
        }

        public decimal getBAVBeitrag363AGSVFreiOhneVL()
        {
            return bavBeitrag363AGSVFreiOhneVL;
        }


        /// <summary>
        /// The parameter p is assigned as is to bavBeitragUKDZAGSVFreiOhneVL.
        /// </summary>
        public void setBAVBeitragUKDZAGSVFreiOhneVL(decimal p)
        {
            bavBeitragUKDZAGSVFreiOhneVL = p;
        }

        public decimal getBAVBeitragUKDZAGSVFreiOhneVL()
        {
            return bavBeitragUKDZAGSVFreiOhneVL;
        }


        /// <summary>
        /// Independent of zuschussPKVPPV. Setting PKV 50 and PPV 10 still leaves
        /// getAGZuschussPKVPPV at its own stored value.
        /// </summary>
        public void setAGZuschussPKV(decimal zuschuss)
        {
            this.zuschussPKV = zuschuss;
        }


        public decimal getAGZuschussPKV()
        {
            return zuschussPKV;
        }


        public void setAGZuschussPPV(decimal zuschuss)
        {
            this.zuschussPPV = zuschuss;
        }


        public decimal getAGZuschussPPV()
        {
            return zuschussPPV;
        }


        /// <summary>
        /// Each umlage setter overwrites its own field only, and the three values are never
        /// combined here.
        /// </summary>
        public void setUmlage1(decimal beitrag)
        {
            this.umlage1 = beitrag;
        }


        public decimal getUmlage1()
        {
            return umlage1;
        }


        public void setUmlage2(decimal beitrag)
        {
            this.umlage2 = beitrag;
        }


        public decimal getUmlage2()
        {
            return umlage2;
        }


        /// <summary>
        /// As with umlage1 and umlage2, the stored value is not validated or rounded.
        /// </summary>
        public void setUmlage3(decimal beitrag)
        {
            this.umlage3 = beitrag;
        }


        /// <summary>
        /// Returns 0 if setUmlage3 was never called on this instance.
        /// </summary>
        public decimal getUmlage3()
        {
            return umlage3;
        }
}
}
