/*
 * Collects a person's retirement income entries and sums them into income categories. It then runs
 * the health and long-term care contribution calculators twice: once for compulsory pensioner
 * insurance and once for voluntary insurance, each filling its own output object. The object
 * passes itself to the calculators as their input. The calculators read the summed fields, the
 * current status and the assessment values back through the interface getters, so new entries only
 * count after berechneAlles runs again. The calculation year from the application context decides
 * which calculator generation runs. Ceilings and reference values are rebuilt from user
 * configuration on every read.
 */
using System;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Sozialversicherung.Output;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model;
using Common_Core.Model.Adapter.Sozialversicherung;
using Common_Core.Model.Adapter.Sozialversicherung.Output;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Tool_Core.ALVOVIA.Model.SzenarioDaten;

using ZaldeNor.Sozialversicherung.SV2019;

namespace Tool_Core.ALVOVIA.Model.SzenarioDaten
{
    /// <summary>
    /// Scenario for the health and long-term care contribution calculator; it also serves as its
    /// own input to the contribution calculators.
    /// </summary>
    [Serializable()]
    public class ALVOVIASzenario : Szenario, IInputGKVPV
    {
        /// <summary>
        /// These category sums start at zero and are filled only by berechneAlles. The getters
        /// return them as they stand, so values typed into the entries later stay invisible until
        /// the next berechneAlles.
        /// </summary>
        private decimal arbeitseinkommen;
        private decimal rente;
        private decimal renteLAK;
        private decimal versorgungsbezuge_OhneBAV;
        private decimal versorgungsbezuge_NurBAV;
        private decimal sonstigeBezuege;
        /// <summary>
        /// With the default false, isPflegezuschlag reports the childless surcharge until
        /// setHatKinder(true) is called.
        /// </summary>
        private bool hatKinder = false;
        /// <summary>
        /// Overwritten from einnahmeArbeitsentgelt at the start of berechneAlles, so a value set
        /// through setSVBrutto lasts only until the next full calculation.
        /// </summary>
        private decimal svBrutto;
        private decimal einmalbeitragBavProMonat;

        /// <summary>
        /// Created once and reused. calc writes into these same objects through their setters, so
        /// references handed out by the output getters show the newest results.
        /// </summary>
        private CalcOutput outputPflichtversichert = new CalcOutput();
        private CalcOutput outputFreiwilligVersichert = new CalcOutput();

        private VersicherungsstatusGKVPV versicherungsstatusKunde = VersicherungsstatusGKVPV.GKV;
        /// <summary>
        /// Temporarily switched by calc for each status, because the calculators read the status
        /// back through getVersicherungsstatus.
        /// </summary>
        private VersicherungsstatusGKVPV versicherungsstatusFuerBerechunung = VersicherungsstatusGKVPV.GKV;

        /// <summary>
        /// Default additional contribution rate as a fraction, 1.1 percent.
        /// </summary>
        private decimal zusatzbeitrag = 0.011M;

        private Bundesland bundesland = Bundesland.NORDRHEIN_WESTFALEN;

        /// <summary>
        /// Each list holds labelled entries whose amounts are summed into one category. The getters
        /// hand out the lists themselves, so the form edits these entries in place.
        /// </summary>
        private ListJN<EinnahmeImAlter> einnahmenVBEZ_OhneBAV = new ListJN<EinnahmeImAlter>();
        private ListJN<EinnahmeImAlter> einnahmenVBEZ_NurBAV = new ListJN<EinnahmeImAlter>();
        private ListJN<EinnahmeImAlter> einnahmenArbeitseinkommen = new ListJN<EinnahmeImAlter>();
        private ListJN<EinnahmeImAlter> einnahmenSonstige = new ListJN<EinnahmeImAlter>();
        /// <summary>
        /// These single entries are read directly, one field each, rather than summed from a list.
        /// </summary>
        private EinnahmeImAlter einnahmeEinmalBav = new EinnahmeImAlter();
        private EinnahmeImAlter einnahmeArbeitsentgelt = new EinnahmeImAlter();
        private EinnahmeImAlter einnahmeLAK = new EinnahmeImAlter();
        private EinnahmeImAlter einnahmeGesetzlRente = new EinnahmeImAlter();

        /// <summary>
        /// Results of berechneAlles. The compulsory sum leaves out other income. The voluntary sums
        /// split that total plus other income at the assessment ceiling.
        /// </summary>
        private decimal sumBeitragspflichtigeEinnPflicht;
        private decimal sumBeitragspflichtigeEinnFreiwillig;
        private decimal sumBeitragsfreieEinnFreiwillig;

        /// <summary>
        /// The labelled entries created here define the input rows; each list is summed into one
        /// income category in berechneAlles.
        /// </summary>
        public ALVOVIASzenario() 
        {
            this.einnahmeArbeitsentgelt.setText("Arbeitsentgelt");
            this.einnahmeEinmalBav.setText("Einmalzahlung aus bAV");
            this.einnahmeLAK.setText("landwirtschaftl. Altersrente");
            this.einnahmeGesetzlRente.setText("Gesetzliche Altersrente");

            // Two entries feed the category without company pension, one the company-pension
            // category, one self-employed income and four the other-income category.
            addEinnahmeImAlter("Rente aus berufsst. Versorgungswerk", this.einnahmenVBEZ_OhneBAV);
            addEinnahmeImAlter("Beamtenpension, Zusatzversorgung ÖD", this.einnahmenVBEZ_OhneBAV);
            addEinnahmeImAlter("Rente aus bAV", this.einnahmenVBEZ_NurBAV);
            addEinnahmeImAlter("Selbständiges, gewerbliches Einkommen", this.einnahmenArbeitseinkommen);
            addEinnahmeImAlter("Riester, Rürup", this.einnahmenSonstige);
            addEinnahmeImAlter("sonst. Priv. Rentenversicherung", this.einnahmenSonstige);
            addEinnahmeImAlter("Erträge Kapitalanlagen und Beteiligungen", this.einnahmenSonstige);
            addEinnahmeImAlter("Miet- und Pachteinnahmen", this.einnahmenSonstige);
        }

        /// <summary>
        /// Creates an entry with the given label and an empty amount, and appends it to the given
        /// list.
        /// </summary>
        private void addEinnahmeImAlter(string text, ListJN<EinnahmeImAlter> einnahmen)
        {
            EinnahmeImAlter einnahme = new EinnahmeImAlter();
            einnahme.setText(text);
            einnahmen.add(einnahme);
        }


        /// <summary>
        /// Returns the live list, not a copy; amounts changed through it enter the next
        /// berechneAlles.
        /// </summary>
        public ListJN<EinnahmeImAlter> getEinnahmenVBEZ_OhneBAV()
        {
            return this.einnahmenVBEZ_OhneBAV;
        }

        public ListJN<EinnahmeImAlter> getEinnahmenVBEZ_NurBAV()
        {
            return this.einnahmenVBEZ_NurBAV;
        }

        public ListJN<EinnahmeImAlter> getEinnahmenArbeitseinkommen()
        {
            return this.einnahmenArbeitseinkommen;
        }

        public ListJN<EinnahmeImAlter> getEinnahmenSonstige()
        {
            return this.einnahmenSonstige;
        }

        public EinnahmeImAlter getEinnahmeEinmalBav()
        {
            return this.einnahmeEinmalBav;
        }

        public EinnahmeImAlter getEinnahmeArbeitsentgelt()
        {
            return this.einnahmeArbeitsentgelt;
        }

        public EinnahmeImAlter getEinnahmeLAK()
        {
            return this.einnahmeLAK;
        }

        public EinnahmeImAlter getEinnahmeGesetzlRente()
        {
            return this.einnahmeGesetzlRente;
        }



        /// <summary>
        /// Holds the results of the last berechneAlles, or default values if it has never run.
        /// </summary>
        public CalcOutput getOutputGKVPVPflichtversichert()
        {
            return this.outputPflichtversichert;
        }

        public CalcOutput getOutputGKVPVFreiwilligVersichert()
        {
            return this.outputFreiwilligVersichert;
        }

        public bool isHatKinder()
        {
            return this.hatKinder;
        }

        public void setHatKinder(bool value)
        {
            this.hatKinder = value;
        }

		/// <summary>
		/// Only forwards to the base class; a customer change does not trigger berechneAlles here.
		/// </summary>
		override public void Kunde_DataChangedEvent()
        {
			base.Kunde_DataChangedEvent ();
		}
			
        /// <summary>
        /// Copies the form values into the calculator fields before running both calculations,
        /// since the calculators read these fields through the interface getters.
        /// </summary>
        public void berechneAlles()
        {

            this.rente = this.einnahmeGesetzlRente.getEinnahme();
            this.renteLAK = this.einnahmeLAK.getEinnahme();
            this.svBrutto = this.einnahmeArbeitsentgelt.getEinnahme();
            // The one-off company-pension payment is spread over 120 months, e.g. 24000 becomes
            // 200 per month, and added to the company-pension income.
            this.einmalbeitragBavProMonat = ermittleBavEinmal(this.einnahmeEinmalBav.getEinnahme());

            // Each sum is reset before its loop, so calling berechneAlles repeatedly does not
            // accumulate earlier totals.
            this.versorgungsbezuge_OhneBAV = 0.00M;
            foreach (var einnahme in this.einnahmenVBEZ_OhneBAV)
            {
                this.versorgungsbezuge_OhneBAV += einnahme.getEinnahme();
            }

            this.versorgungsbezuge_NurBAV = 0.00M;
            foreach (var einnahme in this.einnahmenVBEZ_NurBAV)
            {
                this.versorgungsbezuge_NurBAV += einnahme.getEinnahme();
            }

            // Must follow the reset and loop above, otherwise the reset would discard the monthly
            // share, e.g. 500 from the list plus 200 from a 24000 one-off gives 700.
            this.versorgungsbezuge_NurBAV += this.einmalbeitragBavProMonat;

            this.arbeitseinkommen = 0.00M;
            foreach (var einnahme in this.einnahmenArbeitseinkommen)
            {
                this.arbeitseinkommen += einnahme.getEinnahme();
            }

            this.sonstigeBezuege = 0.00M;
            foreach (var einnahme in this.einnahmenSonstige)
            {
                this.sonstigeBezuege += einnahme.getEinnahme();
            }


            // Compulsory insurance of pensioners (KVdR), then voluntary insurance. The shared
            // status field is overwritten, so after both calls it holds the voluntary status.
            calc(VersicherungsstatusGKVPV.KVDR, outputPflichtversichert);
            calc(VersicherungsstatusGKVPV.FREIWILLIG_VERSICHERT, outputFreiwilligVersichert);

            // Other income is excluded here, e.g. statutory pension 1200, company pension 300 and
            // earnings 0 give 1500.
            this.sumBeitragspflichtigeEinnPflicht = this.rente + this.renteLAK + this.svBrutto
                                                    + this.versorgungsbezuge_OhneBAV + this.versorgungsbezuge_NurBAV + this.arbeitseinkommen;
            // Voluntary members also pay on other income, but only up to the assessment ceiling;
            // the part above it is reported as contribution-free, e.g. with a ceiling of 4000 and
            // income of 5000 this gives 4000 and 1000.
            this.sumBeitragspflichtigeEinnFreiwillig = Math.Min(this.sumBeitragspflichtigeEinnPflicht + this.sonstigeBezuege, getBBGGKV());
            // Below the ceiling the result is zero, e.g. income 3000 with a ceiling of 4000 gives
            // 3000 liable and 0 free.
            this.sumBeitragsfreieEinnFreiwillig = Math.Max(this.sumBeitragspflichtigeEinnPflicht + this.sonstigeBezuege - getBBGGKV(), 0);
        }

        /// <summary>
        /// Decimal division keeps the fraction, e.g. 1000 becomes 8.3333… per month, and zero stays
        /// zero.
        /// </summary>
        private decimal ermittleBavEinmal(decimal einmalBav)
        {
            return einmalBav / 120.0M;
        }


        /// <summary>
        /// Fresh intermediate outputs per call keep results of the other status from leaking in;
        /// only the three totals of the given output are overwritten.
        /// </summary>
        private void calc(VersicherungsstatusGKVPV status, CalcOutput output)
        {

            OutputGKVPV outputGKV = new OutputGKVPV();
            OutputGKVPV outputPV = new OutputGKVPV();

            // Must be set before the calculators run, because they ask for the status through
            // getVersicherungsstatus.
            this.versicherungsstatusFuerBerechunung = status;


            // The contribution rules depend on the calculation year: up to 2019 the older
            // calculators apply, later years use the newer ones.
            if (getYear() <= 2019)
            {
                // Each calculator receives this object as input and writes into the intermediate
                // output passed with it.
                var calculatorGKV = new CalculatorGKV(this, outputGKV);
                calculatorGKV.calculate();

                var calculatorPV = new CalculatorPV(this, outputPV);
                calculatorPV.calculate();
            }
            else
            {
                var calculatorGKV = new ZaldeNor.Sozialversicherung.SV2020.CalculatorGKV(this, outputGKV);
                calculatorGKV.calculate();

                var calculatorPV = new ZaldeNor.Sozialversicherung.SV2020.CalculatorPV(this, outputPV);
                calculatorPV.calculate();
            }

            // The total adds the member's contribution to the pension insurer's subsidy for both
            // health and long-term care.
            output.setGesamtbeitrag(
                    outputGKV.getBeitragGesamt()
                    + outputGKV.getZuschussRV()
                    + outputPV.getBeitragGesamt()
                    + outputPV.getZuschussRV()
                );

            // The subsidy part and the own part add up to the total, e.g. contributions 150 and 30
            // with subsidies 70 and 0 give total 250, subsidy 70 and own share 180.
            output.setAnteilRVTraeger( outputGKV.getZuschussRV() + outputPV.getZuschussRV() ) ;

            output.setEigenanteil( outputGKV.getBeitragGesamt() + outputPV.getBeitragGesamt() );
        }

        /// <summary>
        /// Read from the application-wide calculation date, so changing that date can switch the
        /// calculator generation and the ceilings without any scenario change.
        /// </summary>
        private int getYear()
        {
            return AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();
        }
        
        /// <summary>
        /// This getter and isIstBeitragsvorgabe, getBeitragVorgegeben, getBerufsgruppe,
        /// isIstExistenzgruender, isIstBerechnungTatsaechlicherBeitrag, getRenteAusland and
        /// isIstAzubi return constants, so those calculator inputs never vary with the form.
        /// </summary>
        public bool isIstAnspruchKrankengeld()
        {
            return false;
        }

        /// <summary>
        /// Returns the status last set by calc, not versicherungsstatusKunde. Before any
        /// calculation it is GKV; after berechneAlles it is the voluntary status.
        /// </summary>
        public VersicherungsstatusGKVPV getVersicherungsstatus()
        {
            return this.versicherungsstatusFuerBerechunung;
        }

        public bool isIstBeitragsvorgabe()
        {
            return false;
        }

        public decimal getBeitragVorgegeben()
        {
            return 0.00M;
        }

        public Berufsgruppe? getBerufsgruppe()
        {
            return Berufsgruppe.A9; ;
        }


        public bool isIstExistenzgruender()
        {
            return false;
        }

        public bool isIstBerechnungTatsaechlicherBeitrag()
        {
            return false;
        }

        public decimal getArbeitseinkommen()
        {
            return this.arbeitseinkommen;
        }

        public decimal getRente()
        {
            return this.rente;
        }

        public decimal getRenteAusland()
        {
            return 0.00M;
        }

        public decimal getLAK()
        {
            return this.renteLAK;
        }

        /// <summary>
        /// Includes the monthly share of the one-off company-pension payment, because berechneAlles
        /// adds it to the company-pension sum.
        /// </summary>
        public decimal getVBEZ()
        {
            return getVBEZ_OhneBAV() + getVBEZ_NurBAV();
        }

        public decimal getVBEZ_OhneBAV()
        {
            return this.versorgungsbezuge_OhneBAV;
        }

        public decimal getVBEZ_NurBAV()
        {
            return this.versorgungsbezuge_NurBAV;
        }

        public decimal getSonstige()
        {
            return this.sonstigeBezuege;
        }


        /// <summary>
        /// Useful only until berechneAlles, which replaces it with the earnings entry.
        /// </summary>
        public void setSVBrutto(decimal brutto)
        {
            this.svBrutto = brutto;
        }

        /// <summary>
        /// The surcharge for childless members applies exactly when no children are recorded.
        /// </summary>
        public bool isPflegezuschlag()
        {
            return !this.hatKinder;
        }

        /// <summary>
        /// A fraction, e.g. 0.011 for 1.1 percent. setZusatzBeitrag stores a new value without
        /// recalculating; it takes effect on the next berechneAlles.
        /// </summary>
        public decimal getZusatzBeitrag()
        {
            return this.zusatzbeitrag;
        }

        public void setZusatzBeitrag(decimal value)
        {
            this.zusatzbeitrag = value;
        }

        public decimal getEinmalbeitragBavProMonat()
        {
            return this.einmalbeitragBavProMonat;
        }

        public decimal getSumBeitragspflichtigeEinnPflicht()
        {
            return this.sumBeitragspflichtigeEinnPflicht;
        }

        public decimal getSumBeitragspflichtigeEinnFreiwillig()
        {
            return this.sumBeitragspflichtigeEinnFreiwillig;
        }

        public decimal getSumBeitragsfreieEinnFreiwillig()
        {
            return this.sumBeitragsfreieEinnFreiwillig;
        }

        public decimal getSVBrutto()
        {
            return this.svBrutto;
        }

        public bool isIstAzubi()
        {
            return false;
        }

        /// <summary>
        /// Taken from the assigned customer, not from the bundesland field. A customer must
        /// therefore be set before the reference-value getters below run, since they pass this
        /// value on.
        /// </summary>
        public Bundesland? getBundesland()
        {
            return this.getKunde().getBundesland();
        }

        /// <summary>
        /// Each assessment value rebuilds its parameters from the calculation year and the
        /// configured growth rates, so configuration changes take effect on the next call.
        /// </summary>
        public decimal getBBGGKV()
        {
            // The three growth rates come from the default settings for new customers, not from
            // this scenario's customer.
            KernparameterSVUtil kpsv = new KernparameterSVUtil(getYear(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
                                                                                        UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
                                                                                        UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            return kpsv.getBBGGKV();
        }

        /// <summary>
        /// Unlike the health ceiling, this value depends on the state passed in.
        /// </summary>
        public decimal getBezugsgroesseAVRV()
        {
            KernparameterSVUtil kpsv = new KernparameterSVUtil(getYear(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
                                                                                        UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
                                                                                        UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            return kpsv.getBezugsgroesseAVRV(this.getBundesland());
        }

        public decimal getBezugsgroesseGKVPV()
        {
            KernparameterSVUtil kpsv = new KernparameterSVUtil(getYear(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
                                                                                        UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
                                                                                        UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            return kpsv.getBezugsgroesseKVPV(this.getBundesland());
        }

        /// <summary>
        /// As Common_Core InputGKVPV: the monthly income plus the given pension against one seventh of the
        /// monthly reference value, the limit inclusive.
        /// </summary>
        public bool isEinnahmenUnterhalbBezugsgroesse(decimal rente)
        {
            // For example, a reference value of 3000 gives a limit of 428.57; income 400 plus
            // pension 20 equals 420, which counts as below.
            return this.sumBeitragspflichtigeEinnPflicht + this.sonstigeBezuege + rente <= getBezugsgroesseGKVPV() / 7;
        }

        /// <summary>
        /// Like getBezugsgroesseAVRV, the pension ceiling depends on the customer's state.
        /// </summary>
        public decimal getBBGGRV()
        {
            KernparameterSVUtil kpsv = new KernparameterSVUtil(getYear(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
                                                                                        UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
                                                                                        UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            return kpsv.getBBGGRV(this.getBundesland());
        }

    }
}
